Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Helpers the pages share: the session check, client scripts, the log file and date parsing.
    ''' </summary>
    Public Class GenFunction
        ' Every script gets a key of its own, so none replaces another registered in the same request.
        Private Shared _ScriptCount As Integer

        ''' <summary>
        ''' Sends a request without a signed-in user to the sign-in page named by the LoginUrl
        ''' setting, and ends the request there.
        ''' </summary>
        Public Sub CheckSession()
            Dim _Context As HttpContext = HttpContext.Current
            If _Context.Session("UserCode") Is Nothing Then
                _Context.Response.Redirect(ConfigurationManager.AppSettings("LoginUrl"), True)
            End If
        End Sub

        ''' <summary>
        ''' Registers a script through the page's ScriptManager, so that it runs after full and
        ''' partial postbacks: as a startup script when StartUp is True, else as a client script block.
        ''' </summary>
        Public Sub RunScript(ByVal _Page As Page, ByVal Script As String, ByVal StartUp As Boolean)
            Dim _Key As String = "GenScript" & Threading.Interlocked.Increment(_ScriptCount)
            If StartUp Then
                ScriptManager.RegisterStartupScript(_Page, _Page.GetType(), _Key, Script, True)
            Else
                ScriptManager.RegisterClientScriptBlock(_Page, _Page.GetType(), _Key, Script, True)
            End If
        End Sub

        ''' <summary>
        ''' Appends a dated entry to the log file named by the LogFile setting, relative to the
        ''' application's folder.
        ''' </summary>
        Public Sub AddToLogFile(ByVal Message As String, ByVal ex As Exception, ByVal UserCode As String, ByVal Remarks As String)
            Dim _Path As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFile"))
            Directory.CreateDirectory(Path.GetDirectoryName(_Path))
            SyncLock GetType(GenFunction)
                File.AppendAllText(_Path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & Message &
                                   " " & UserCode & " " & Remarks & Environment.NewLine & If(ex Is Nothing, "", ex.ToString() & Environment.NewLine))
            End SyncLock
        End Sub

        ''' <summary>
        ''' Parses Text in exactly the given format (invariant culture) into Result; False when it
        ''' doesn't fit.
        ''' </summary>
        Public Function ConvertToDate(ByVal Text As String, ByRef Result As DateTime, ByVal Format As String) As Boolean
            Return DateTime.TryParseExact(Text, Format, CultureInfo.InvariantCulture, DateTimeStyles.None, Result)
        End Function
    End Class
End Namespace
