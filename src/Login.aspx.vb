Imports System.Web.Security

''' <summary>
''' Stand-in for the site's sign-in service: signs in a user named in web.config's credentials, whose
''' name is then the DinerId of their UserProfile row.
''' </summary>
Public Class Login
    Inherits System.Web.UI.Page

    Protected Sub btn_Login_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Login.Click
        If FormsAuthentication.Authenticate(tb_UserName.Text, tb_Password.Text) Then
            ' Mono's RedirectFromLoginPage ignores defaultUrl, so the redirect is made here.
            FormsAuthentication.SetAuthCookie(tb_UserName.Text, False)
            Response.Redirect(If(Request.QueryString("ReturnUrl"), FormsAuthentication.DefaultUrl))
        Else
            lbl_Message.Text = "Wrong user name or password."
        End If
    End Sub
End Class
