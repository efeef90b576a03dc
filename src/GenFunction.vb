''' <summary>
''' Sends any request whose session holds no UserID to the login page.
''' </summary>
Public Class GenFunction
    Public Sub CheckSession()
        If HttpContext.Current.Session("UserID") Is Nothing Then
            HttpContext.Current.Response.Redirect("~/Login.aspx")
        End If
    End Sub
End Class
