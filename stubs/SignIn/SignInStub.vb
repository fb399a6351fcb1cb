' Stand-in for the clinic system's sign-in, which this project doesn't have. It takes a user
' code and a HoCode (from its form, or the query string), puts them into the session as the
' real sign-in does, and goes on to the TV messages page.
Imports System.Web
Imports System.Web.SessionState

Public Class SignInStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim _UserCode As String = context.Request("UserCode")
        Dim _HoCode As String = context.Request("HoCode")
        If String.IsNullOrEmpty(_UserCode) OrElse String.IsNullOrEmpty(_HoCode) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h1>Sign in</h1>" &
                "<form method=""post"">User code <input name=""UserCode"" /> HoCode <input name=""HoCode"" /> " &
                "<input type=""submit"" value=""Sign in"" /></form></body></html>")
            Return
        End If
        context.Session("UserCode") = _UserCode
        context.Session("HoCode") = _HoCode
        context.Response.Redirect("~/TV/TVMessages.aspx", False)
    End Sub
End Class
