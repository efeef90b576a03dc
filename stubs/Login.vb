' Stand-in for the hospital program's sign-in page, which this module does not hold:
' Login.aspx?user=NAME signs NAME in without a password and opens the dashboard.
Public Class Login
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable() As Boolean Implements IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Session("UserID") = context.Request.QueryString("user")
        context.Response.Redirect("~/Quality/QADashBoard.aspx")
    End Sub
End Class
