' Stand-in for the program's sign-in: checks UserName and Password against Web.config's Forms credentials.
Public Class LoginHandler
    Inherits Web.UI.Page

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Dim userName As String = Request.QueryString("UserName")
        If Web.Security.FormsAuthentication.Authenticate(userName, Request.QueryString("Password")) Then
            Web.Security.FormsAuthentication.RedirectFromLoginPage(userName, False)
        Else
            Response.StatusCode = 401
        End If
    End Sub
End Class
