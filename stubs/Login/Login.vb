' Stand-in for the EMR's sign-in, which is not part of this project: a form for user, doctor and
' hospital code that stores them in the session and sends the browser back where it came from.
Public Class Login
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal Context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim ReturnUrl As String = If(Context.Request("ReturnUrl"), "")
        If Context.Request.HttpMethod = "POST" Then
            Context.Session("UserCode") = Context.Request.Form("UserCode")
            Context.Session("DoCode") = Context.Request.Form("DoCode")
            Context.Session("HoCode") = Context.Request.Form("HoCode")
            Context.Response.Redirect(If(ReturnUrl.StartsWith("/"), ReturnUrl, "~/"), False)
            Return
        End If
        Context.Response.ContentType = "text/html"
        Context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h1>Sign in</h1>" &
            "<form method=""post""><input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(ReturnUrl) & """>" &
            "<p><label>User code <input name=""UserCode""></label></p><p><label>Doctor code <input name=""DoCode""></label></p>" &
            "<p><label>Hospital code <input name=""HoCode""></label></p><p><button type=""submit"">Sign in</button></p></form></body></html>")
    End Sub

End Class
