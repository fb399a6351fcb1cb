Imports System.Configuration
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' The app as tests/run serves it: TV_BASE_URL, and the database in TV_WEB_ROOT's App_Data, which
''' the app's own TVDisplay connection string then opens in the tests too.
''' </summary>
Public Module Site
    Public ReadOnly BaseUrl As String = Environment.GetEnvironmentVariable("TV_BASE_URL")
    Public ReadOnly WebRoot As String = Environment.GetEnvironmentVariable("TV_WEB_ROOT")

    Sub New()
        AppDomain.CurrentDomain.SetData("DataDirectory", WebRoot & "/App_Data/")
    End Sub

    ' A HoCode of its own for each test, so that lists and rows don't mix.
    Public Function NewHoCode() As String
        Return "H" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ''' <summary>
    ''' Rows of the served database; the values go in as @p0, @p1, ...
    ''' </summary>
    Public Function Query(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
        Dim _DT As New DataTable
        Using _Con As New SqliteConnection(ConfigurationManager.ConnectionStrings("TVDisplay").ConnectionString), _Cmd As New SqliteCommand(Sql, _Con)
            For i As Integer = 0 To Values.Length - 1
                _Cmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            Call New SqliteDataAdapter(_Cmd).Fill(_DT)
        End Using
        Return _DT
    End Function
End Module

''' <summary>
''' A browser without scripts: it keeps the session cookie and posts the page's form back.
''' </summary>
Public Class Browser
    Private ReadOnly _Cookies As New CookieContainer
    Public Html As String
    Public Url As String

    ' A text message shown daily in all clinics; Save's values go on top of these.
    Private Shared ReadOnly TextMessage() As String = {"cmbMsgType", "TT", "txtMsg", "Message text", "chkMsgActive", "on", "cmbScheduleType", "T",
        "txtDailyDisplayFrom", "09:00", "txtDailyDisplayTo", "10:00", "CmbDisplayedIn", "AC"}

    Public Shared Function SignIn(ByVal UserCode As String, ByVal HoCode As String) As Browser
        Dim _Browser As New Browser
        _Browser.Open("/Login.aspx?UserCode=" & UserCode & "&HoCode=" & HoCode)
        Return _Browser
    End Function

    Public Function Open(ByVal Path As String, Optional ByVal Body As String = Nothing) As String
        Dim _Request As HttpWebRequest = WebRequest.Create(BaseUrl & Path)
        _Request.CookieContainer = _Cookies
        If Body IsNot Nothing Then
            _Request.Method = "POST"
            _Request.ContentType = "application/x-www-form-urlencoded"
            Dim _Bytes = Encoding.UTF8.GetBytes(Body)
            _Request.GetRequestStream().Write(_Bytes, 0, _Bytes.Length)
        End If
        Using _Response = _Request.GetResponse(), _Reader As New IO.StreamReader(_Response.GetResponseStream())
            Url = _Response.ResponseUri.AbsolutePath
            Html = _Reader.ReadToEnd()
        End Using
        Return Html
    End Function

    Private Shared Function Attr(ByVal Tag As String, ByVal Name As String) As String
        Dim _Match = Regex.Match(Tag, "\s" & Name & "=""([^""]*)""")
        Return If(_Match.Success, WebUtility.HtmlDecode(_Match.Groups(1).Value), Nothing)
    End Function

    Private Function Inputs() As IEnumerable(Of String)
        Return Regex.Matches(Html, "<input\b[^>]*>").Cast(Of Match).Select(Function(m) m.Value)
    End Function

    ''' <summary>
    ''' The form's fields as a browser posts them: hidden and text inputs, ticked boxes, the
    ''' selected (or first) option of each list, text areas.
    ''' </summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim _Fields As New Dictionary(Of String, String)
        For Each _Tag In Inputs()
            Dim _Type = If(Attr(_Tag, "type"), "text")
            If Attr(_Tag, "name") Is Nothing OrElse {"submit", "image", "button", "file"}.Contains(_Type) OrElse
                (_Type = "checkbox" AndAlso Not _Tag.Contains(" checked")) Then Continue For
            _Fields(Attr(_Tag, "name")) = If(Attr(_Tag, "value"), If(_Type = "checkbox", "on", ""))
        Next
        For Each _Select As Match In Regex.Matches(Html, "<select\b[^>]*>.*?</select>", RegexOptions.Singleline)
            Dim _Options = Regex.Matches(_Select.Value, "<option\b[^>]*>").Cast(Of Match).Select(Function(m) m.Value).ToList()
            Dim _Chosen = If(_Options.FirstOrDefault(Function(o) o.Contains(" selected")), _Options.FirstOrDefault())
            _Fields(Attr(_Select.Value, "name")) = If(_Chosen Is Nothing, "", Attr(_Chosen, "value"))
        Next
        For Each _Area As Match In Regex.Matches(Html, "<textarea\b[^>]*name=""([^""]*)""[^>]*>\r?\n?(.*?)</textarea>", RegexOptions.Singleline)
            _Fields(_Area.Groups(1).Value) = WebUtility.HtmlDecode(_Area.Groups(2).Value)
        Next
        Return _Fields
    End Function

    ''' <summary>
    ''' The name of the box in a CheckBoxList whose value is Value.
    ''' </summary>
    Public Function Box(ByVal List As String, ByVal Value As String) As String
        Return Attr(Inputs().First(Function(t) Attr(t, "name").StartsWith(List & "$") AndAlso Attr(t, "value") = Value), "name")
    End Function

    ''' <summary>
    ''' Posts the form back as a click on Target: an image or submit button by its name, any other
    ''' control through __EVENTTARGET. Values come in name, value pairs; Nothing leaves a field out.
    ''' </summary>
    Public Function Post(ByVal Target As String, ByVal ParamArray Values() As String) As String
        Dim _Fields = Fields()
        _Fields("__EVENTTARGET") = ""
        Dim _Button = Inputs().FirstOrDefault(Function(t) Attr(t, "name") = Target)
        Select Case If(_Button Is Nothing, "", Attr(_Button, "type"))
            Case "image"
                _Fields(Target & ".x") = "1"
                _Fields(Target & ".y") = "1"
            Case "submit"
                _Fields(Target) = Attr(_Button, "value")
            Case Else
                _Fields("__EVENTTARGET") = Target
        End Select
        For i As Integer = 0 To Values.Length - 2 Step 2
            If Values(i + 1) Is Nothing Then _Fields.Remove(Values(i)) Else _Fields(Values(i)) = Values(i + 1)
        Next
        Return Open("/TV/TVMessages.aspx", String.Join("&", _Fields.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value))))
    End Function

    ''' <summary>
    ''' Save on the open panel: a daily text message for all clinics, changed by Values.
    ''' </summary>
    Public Function Save(ByVal ParamArray Values() As String) As String
        Return Post("btSave", TextMessage.Concat(Values).ToArray())
    End Function

    ''' <summary>
    ''' The name of the first input whose name ends in Suffix, such as the list's first "$btnedit".
    ''' </summary>
    Public Function Named(ByVal Suffix As String) As String
        Return Inputs().Select(Function(t) Attr(t, "name")).First(Function(n) n IsNot Nothing AndAlso n.EndsWith(Suffix))
    End Function

    Public Function Saved() As Boolean
        Return Html.Contains("ShowError('Info','Data saved successfully')")
    End Function
End Class
