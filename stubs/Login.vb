' STAND-IN for the larger program's sign-in: it checks no password. It asks for the user code, the store
' (StoreCounter) and the HO code, puts them in the session as that sign-in does, and opens the Return Statement screen.
Public Class Login
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Request.HttpMethod = "POST" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("StoreCounter") = context.Request.Form("StoreCounter")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Response.Redirect("~/PharmacyStore/ReturnStatement.aspx")
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body><h3>Sign in (stand-in)</h3>" &
                               "<form method=""post"" action=""Login.aspx"">" &
                               "<p><label>User code <input name=""UserCode"" /></label></p>" &
                               "<p><label>Store <input name=""StoreCounter"" /></label></p>" &
                               "<p><label>HO code <input name=""HoCode"" /></label></p>" &
                               "<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
    End Sub

End Class
