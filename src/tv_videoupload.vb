Imports System.Configuration
Imports System.IO
Imports System.Web

''' <summary>
''' Receives a video file for the TV messages page: its uplFile() shows this form in frame1. The
''' file is kept in the VideoFolder setting's folder as "unique number_original name", and the
''' answer hands that stored name back to the page's fields.
''' </summary>
Public Class TV_VideoUpload
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim _File As HttpPostedFile = context.Request.Files("file")
        context.Response.ContentType = "text/html"
        If context.Request.HttpMethod = "POST" AndAlso _File IsNot Nothing AndAlso _File.ContentLength > 0 Then
            Dim _Name As String = Path.GetFileName(_File.FileName)
            Dim _Stored As String = DateTime.Now.Ticks & "_" & _Name
            Dim _Folder As String = context.Server.MapPath(ConfigurationManager.AppSettings("VideoFolder"))
            Directory.CreateDirectory(_Folder)
            _File.SaveAs(Path.Combine(_Folder, _Stored))
            context.Response.Write("<!DOCTYPE html><html><body>Uploaded <span id=""storedname"">" & HttpUtility.HtmlEncode(_Stored) & "</span><script>" &
                "var d = parent.document;" &
                "d.getElementById('hifilepath').value = d.getElementById('hdnfilename').value = '" & HttpUtility.JavaScriptStringEncode(_Stored) & "';" &
                "d.getElementById('lblfilename').value = '" & HttpUtility.JavaScriptStringEncode(_Name) & "';" &
                "parent.$('#frame1').hide(); parent.$('#divMsgsEntry').show();</script></body></html>")
        Else
            context.Response.Write("<!DOCTYPE html><html><body>" & If(context.Request.HttpMethod = "POST", "<p>Please choose a file</p>", "") &
                "<form method=""post"" enctype=""multipart/form-data""><input type=""file"" name=""file"" /> " &
                "<input type=""submit"" value=""Upload"" /></form></body></html>")
        End If
    End Sub
End Class
