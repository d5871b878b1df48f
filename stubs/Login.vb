' Stand-in for the bank's sign-in page, served at Login.aspx through web.config. Sign-in is not
' rebuilt: it checks a login name and sign-in password against the help desk stand-in's users and sets
' the session values that ChangePassword_FirstLogin.aspx reads.
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports MelleLio.WsHelpDesk.Proxy
Imports Pelravia.Bank

Public Class LoginStandIn
    Inherits Page
    Implements IRequiresSessionState

    Private ReadOnly uxLoginName As New TextBox With {.ID = "uxLoginName"}
    Private ReadOnly uxPassword As New TextBox With {.ID = "uxPassword", .TextMode = TextBoxMode.Password}
    Private ReadOnly uxMessage As New Label With {.ID = "uxMessage"}

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Dim signIn As New Button With {.ID = "uxSignIn", .Text = "Sign in"}
        AddHandler signIn.Click, AddressOf SignIn_Click
        Dim form As New HtmlForm With {.ID = "form1"}
        For Each ctrl As Control In New Control() {New LiteralControl("<h3>Sign in</h3><p>Login name: "), uxLoginName,
                                                   New LiteralControl("</p><p>Password: "), uxPassword,
                                                   New LiteralControl("</p>"), signIn, New LiteralControl("<p>"), uxMessage, New LiteralControl("</p>")}
            form.Controls.Add(ctrl)
        Next
        Controls.Add(New LiteralControl("<!DOCTYPE html>" & vbCrLf & "<html><head><title>Sign in</title></head><body>"))
        Controls.Add(form)
        Controls.Add(New LiteralControl("</body></html>"))
    End Sub

    Private Sub SignIn_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim user As DataRow = HelpDeskData.FindUser("LoginName", uxLoginName.Text)
        If user Is Nothing OrElse user("SignInPassword").ToString() <> uxPassword.Text Then
            uxMessage.Text = "Sign in failed."
            Return
        End If
        SessionHelper.User = New SessionUser With {.UserId = user("UserId").ToString()}
        SessionHelper.LoggedInClientId = user("ClientId").ToString()
        SessionHelper.IsProfilePasswordRequired = user("ProfileRequired").ToString() = "1"
        Session("IS_TRANPASSWORD_REQUIRED") = CInt(user("TrPassRequired"))
        Dim pending As DataRow = New AuthenticationClient().CheckForFirstLogin(SessionHelper.User.UserId).Tables(0).Rows(0)
        Session("HelpDesk_LoginPolicyFailed") = Not (IsDBNull(pending("SignIn")) AndAlso IsDBNull(pending("TrPass")))
        If Session("HelpDesk_LoginPolicyFailed") Then Response.Redirect("ChangePassword_FirstLogin.aspx")
        uxMessage.Text = "Signed in as " & uxLoginName.Text & ". No password change is due."
    End Sub

End Class
