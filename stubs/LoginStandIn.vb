' Stand-in for the site's login page, which is not part of this project. Web.config registers it at
' /mobile/cydetec/Login.aspx: it signs in, with Forms authentication and no password, the user that
' ?user= names, then sends the visitor to the receipt page.
Public Class LoginStandIn
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        FormsAuthentication.SetAuthCookie(context.Request.QueryString("user"), False)
        context.Response.Redirect("~/mailfaxreceipt.aspx")
    End Sub
End Class
