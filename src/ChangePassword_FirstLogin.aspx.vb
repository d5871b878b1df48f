' Runs a first-login password change in two steps: the user first enters new passwords, then
' confirms them with a one-time code. On load the page decides from session flags which password
' blocks to show: sign-in only, sign-in plus transaction, or all three including profile.
' uxSubmit_Click validates the entries locally and through the authentication service, sends an
' OTP, locks the fields and stores the entered passwords in session. uxSave_Click checks the OTP
' and resubmits those stored values to the same service, then shows Row3 on success.
' uxSendOtp_Click resends the code, and uxCancel_Click returns the form to the first step.
Imports System.Configuration
Imports System.Data
Imports MelleLio.WsHelpDesk.Proxy
Imports Pelravia.Bank
Imports Pelravia.WebLibrary
Imports Pelravia.UserControls

Partial Class ChangePassword_FirstLogin
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region " Page Events "
    ' <summary>
    ' Handles the Load event of the Page control.
    ' </summary>
    ' <param name="sender">The source of the event.</param>
    ' <param name="e">The <see cref="EventArgs" /> instance containing the event data.</param>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The layout and validator setup below happens only on the first GET; on postbacks the
        ' page keeps the state set here and by the button handlers.
        If Not IsPostBack Then
            ' Row3 is the completion view; it stays hidden until uxSave_Click succeeds and hides
            ' Row1 and Row2.
            Row3.Visible = False
            uxPasswordPolicySign.IsLoginNameDiv = False
            uxPasswordPolicySign.IsPasswordDiv = True
            If ConfigurationManager.AppSettings("CompanyName") IsNot Nothing Then
                uxCompanyName.Text = " " + ConfigurationManager.AppSettings("CompanyName").ToString()
            Else
                uxCompanyName.Text = " Internet Banking"
            End If
            ' The proxy is opened only to read the "powered by" text and is closed straight after.
            Dim AppGlobal As MelleLio.WsHelpDesk.Proxy.AppGlobalClient
            AppGlobal = New MelleLio.WsHelpDesk.Proxy.AppGlobalClient
            lblPoweredBy.Text = AppGlobal.GetPoweredBy()
            AppGlobal.Close()
            Me.Title = uxCompanyName.Text
            uxMessageBoardDiv.Visible = False
            Heading.InnerText = "Change Sign in Password"

            If Session("HelpDesk_LoginPolicyFailed") = True Then
                uxOldPasswordReqFieldValidator.ValidationGroup = "SignIn"
                uxNewPasswordReqFieldValidator.ValidationGroup = "SignIn"
                uxConfirmPasswordReqFieldValidator.ValidationGroup = "SignIn"
                ' The session value is compared to 0 after ToString, so a stored "0" gives False
                ' and any other numeric value such as "1" gives True. The same expression is
                ' repeated in ValidatePasswords, uxSubmit_Click and uxSave_Click.
                Dim IsTrEnabled As Boolean = IIf(Session("IS_TRANPASSWORD_REQUIRED").ToString() = 0, False, True)
                ' The profile check is tested first, so when a profile password is required the
                ' transaction block is shown too, even if IsTrEnabled is False.
                If SessionHelper.IsProfilePasswordRequired Then
                    Heading.InnerText = "Change Sign in/ Transaction Password"
                    trPassRow.Visible = True
                    ' trkeyRow gets col-lg-6 when the transaction block is displayed and col-lg-9
                    ' when only sign-in fields are shown; Remove runs first so only one class
                    ' value remains.
                    trkeyRow.Attributes.Remove("class")
                    trkeyRow.Attributes.Add("class", "col-lg-6")
                    ' Only the validators of the blocks made visible here are moved into the
                    ' "SignIn" group; hidden blocks keep whatever group their markup gives them.
                    uxOldTRPasswordReqFieldValidator.ValidationGroup = "SignIn"
                    uxNewTrPasswordReqFieldValidator.ValidationGroup = "SignIn"
                    uxConfirmTrPasswordReqFieldValidator.ValidationGroup = "SignIn"

                    prfPassRow.Visible = True

                    uxOldPrfPasswordReqValidator.ValidationGroup = "SignIn"
                    uxNewPrfPasswordReqValidator.ValidationGroup = "SignIn"
                    uxConfirmPrfPasswordReqValidator.ValidationGroup = "SignIn"

                ElseIf IsTrEnabled Then
                    Heading.InnerText = "Change Sign in/ Transaction Password"
                    trPassRow.Visible = True
                    trkeyRow.Attributes.Remove("class")
                    trkeyRow.Attributes.Add("class", "col-lg-6")
                    uxOldTRPasswordReqFieldValidator.ValidationGroup = "SignIn"
                    uxNewTrPasswordReqFieldValidator.ValidationGroup = "SignIn"
                    uxConfirmTrPasswordReqFieldValidator.ValidationGroup = "SignIn"
                Else
                    trkeyRow.Attributes.Remove("class")
                    trkeyRow.Attributes.Add("class", "col-lg-9")
                End If
            Else
                PageHelper.ResetControls(eControlState.Disable, Me.uxCancel, Me.uxSubmit)
            End If
        End If
        ' This runs on every request while the flag is True, postbacks included, so the status
        ' message from ValidateDetails is shown again after each button click.
        If Session("HelpDesk_LoginPolicyFailed") = True Then ValidateDetails()
    End Sub

#End Region


#Region " Private Methods "
    ' <summary>
    ' Validate Sign in Details
    ' </summary>
    ' <remarks></remarks>
    Private Sub ValidateDetails()
        ' The service returns a DataSet whose first row carries SignIn and TrPass columns. A
        ' non-empty value in a column means that password must be changed. DBNull counts as empty,
        ' and no tables, no rows or two empty values produce no message.
        uxMessageBoardDiv.Visible = False
        Dim client As AuthenticationClient = New AuthenticationClient
        Dim ds As DataSet = client.CheckForFirstLogin(SessionHelper.User.UserId)
        If ds.Tables.Count <> 0 Then
            If ds.Tables(0).Rows.Count > 0 Then
                Dim SignIn As String
                If IsDBNull(ds.Tables(0).Rows(0).Item("SignIn")) Then
                    SignIn = ""
                Else
                    SignIn = CType(ds.Tables(0).Rows(0).Item("SignIn"), String)
                End If
                Dim TrPass As String
                If IsDBNull(ds.Tables(0).Rows(0).Item("TrPass")) Then
                    TrPass = ""
                Else
                    TrPass = CType(ds.Tables(0).Rows(0).Item("TrPass"), String)
                End If
                ' For example, SignIn "Y" with TrPass empty shows the sign-in-only message.
                If SignIn <> "" And TrPass <> "" Then
                    MessageBox.Show("Need to change Sign In and Transaction Password for login.", True, MessageBox.eMessageType.Information)
                ElseIf (SignIn <> "" And TrPass = "") Then
                    MessageBox.Show("Need to change Sign In Password for login.", True, MessageBox.eMessageType.Information)
                ElseIf (SignIn = "" And TrPass <> "") Then
                    ' When only TrPass is set, the first load still shows the combined sign-in and
                    ' transaction message. Later postbacks show the transaction-only text.
                    If Not IsPostBack Then
                        MessageBox.Show("Need to change Sign In and Transaction Password for login.", True, MessageBox.eMessageType.Information)
                    Else
                        MessageBox.Show("Need to change Transaction Password for login.", True, MessageBox.eMessageType.Information)
                    End If
                End If
            End If
        End If
    End Sub

    ' <summary>
    ' Clears the pin.
    ' </summary>
    ' <remarks></remarks>
    Private Sub ClearPin()
        ' This puts the form back to the first step. Fields are cleared and re-enabled, the OTP
        ' controls are hidden, and the stored passwords are dropped.
        PageHelper.ResetControls(eControlState.Clear, Me.uxOTP, Me.uxOldPassword, Me.uxNewPassword, Me.uxConfirmPassword, Me.uxOldTRPassword, Me.uxNewTrPassword, Me.uxConfirmTrPassword, uxOldPrfPassword, uxNewPrfPassword, uxConfirmPrfPassword)
        PageHelper.ResetControls(eControlState.Display, Me.uxOldPassword, Me.uxNewPassword, Me.uxConfirmPassword, Me.uxOldTRPassword, Me.uxNewTrPassword, Me.uxConfirmTrPassword, uxOldPrfPassword, uxNewPrfPassword, uxConfirmPrfPassword)
        Me.uxOTPView.Visible = False
        uxSubmit.Visible = True
        uxSendOTP.Visible = False
        uxSave.Visible = False
        ClearPendingPasswords()
    End Sub

    ''' <summary>
    ''' Drops every session copy written by uxSubmit_Click. It is called from ClearPin on cancel and
    ''' from uxSave_Click after a successful save.
    ''' </summary>
    Private Sub ClearPendingPasswords()
        Session.Remove("HelpDesk_FirstLogin_OldPassword")
        Session.Remove("HelpDesk_FirstLogin_NewPassword")
        Session.Remove("HelpDesk_FirstLogin_ConfirmPassword")
        Session.Remove("HelpDesk_FirstLogin_OldTRPassword")
        Session.Remove("HelpDesk_FirstLogin_NewTrPassword")
        Session.Remove("HelpDesk_FirstLogin_ConfirmTrPassword")
        Session.Remove("HelpDesk_FirstLogin_OldPrfPassword")
        Session.Remove("HelpDesk_FirstLogin_NewPrfPassword")
        Session.Remove("HelpDesk_FirstLogin_ConfirmPrfPassword")
    End Sub

#End Region

    Protected Sub uxSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSave.Click
        Try
            ' An empty code stops the save before any service call, leaving the stored passwords
            ' and the OTP step in place.
            If uxOTP.Text = "" Then
                MessageBox.Show("Enter OTP.", True, MessageBox.eMessageType.Information)
                Exit Sub
            End If
            ' The same 8 is passed to BizGlobalModule.SendOTP in uxSubmit_Click and
            ' uxSendOtp_Click, so the code is checked against the kind of OTP this page sends.
            If (BizGlobalModule.ValidateOTP(Pelravia.Bank.SessionHelper.LoggedInClientId, uxOTP.Text, 8, "", "", Request, "", "")) Then
                Dim IsTrEnabled As Boolean = IIf(Session("IS_TRANPASSWORD_REQUIRED").ToString() = 0, False, True)
                Dim msg As String = ""
                Dim allSave As Boolean = False
                Dim msgType As Short = 0
                Dim authenticationClient As AuthenticationClient = New AuthenticationClient
                ' Both branches read the copies stored in session by uxSubmit_Click: the text
                ' boxes are locked (disabled) at the OTP step, so their values are not posted.
                If (IsTrEnabled Or SessionHelper.IsProfilePasswordRequired) Then
                    ' Used when a transaction or profile password is required. The last argument
                    ' is False here but True in uxSubmit_Click, which otherwise makes the same
                    ' call with the same arguments. msg and msgType come back from the call and
                    ' drive the error text below.
                    allSave = authenticationClient.ValidateLoginAndPwdUpdateBoth(CStr(SessionHelper.User.UserId), CStr(Session("HelpDesk_FirstLogin_OldPassword")), _
                                        CStr(Session("HelpDesk_FirstLogin_NewPassword")), CStr(Session("HelpDesk_FirstLogin_ConfirmPassword")), _
                                        CStr(Session("HelpDesk_FirstLogin_OldTRPassword")), CStr(Session("HelpDesk_FirstLogin_NewTrPassword")), CStr(Session("HelpDesk_FirstLogin_ConfirmTrPassword")), _
                                        CStr(Session("HelpDesk_FirstLogin_OldPrfPassword")), CStr(Session("HelpDesk_FirstLogin_NewPrfPassword")), CStr(Session("HelpDesk_FirstLogin_ConfirmPrfPassword")), _
                                        msg, msgType, IsTrEnabled, SessionHelper.IsProfilePasswordRequired, False)

                Else

                    ' This branch runs only when IsTrEnabled is False, so the IsTrEnabled argument
                    ' here is always False, matching the literal False passed in uxSubmit_Click.
                    allSave = authenticationClient.ValidateAndUpdatePassword(False, False, CStr(SessionHelper.User.UserId), CStr(Session("HelpDesk_FirstLogin_OldPassword")), _
                                                                             CStr(Session("HelpDesk_FirstLogin_NewPassword")), CStr(Session("HelpDesk_FirstLogin_ConfirmPassword")), msg, IsTrEnabled, False, False)
                End If
                ' Success needs both an empty msg and a True result. A True result carrying a
                ' message is still shown as an error, and the passwords stay stored.
                If String.IsNullOrEmpty(msg) And allSave Then
                    ClearPendingPasswords()
                    Me.Row1.Visible = False
                    Me.Row2.Visible = False
                    Me.Row3.Visible = True
                    uxMessageBoardDiv.Visible = False
                Else
                    ' This one service code gets a fixed sentence instead of the prefixed text.
                    If (msg = "BothPasswordShouldNotBeSame") Then
                        MessageBox.Show("Sign-In Password can not be same as Transaction Password.", True, MessageBox.eMessageType.Information)
                    Else
                        ' msgType names the block that failed: 1 sign-in, 2 transaction, 3
                        ' profile. For example, msgType 2 with msg "too short" shows "Transaction
                        ' Password : too short". Any other msgType leaves msg unchanged.
                        If (msgType = 1) Then
                            msg = "Sign In Password : " & msg
                        ElseIf (msgType = 2) Then
                            msg = "Transaction Password : " & msg
                        ElseIf (msgType = 3) Then
                            msg = "Profile Password : " & msg
                        End If
                        MessageBox.Show(msg, True, MessageBox.eMessageType.Information)
                    End If
                End If
                ' Close is reached only after a valid OTP and no exception; the invalid-OTP path
                ' never creates the client.
                authenticationClient.Close()
            Else
                MessageBox.Show("The OTP that you submitted is not valid. Please submit a valid OTP.", True, MessageBox.eMessageType.Information)

            End If

        Catch ex As Exception
            ' On any exception its message is shown. The form stays on the OTP step with the
            ' session copies intact, so the user can retry Save.
            MessageBox.Show(ex.Message, True, MessageBox.eMessageType.Information)
        End Try
    End Sub

    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxCancel.Click
        ' ClearPin takes the form back to the password entry step.
        ClearPin()
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows one message and returns False, so
    ''' only one problem is reported per click. Sign-in fields are always checked; transaction
    ''' fields only when the session flag is not 0; profile fields only when
    ''' SessionHelper.IsProfilePasswordRequired is True.
    ''' </summary>
    Private Function ValidatePasswords() As Boolean
        If (uxOldPassword.Text = String.Empty) Then
            MessageBox.Show("Please enter old Sign In password", True, MessageBox.eMessageType.Information)
            Return False
        ElseIf (uxNewPassword.Text = String.Empty) Then
            MessageBox.Show("Please enter New Sign In password", True, MessageBox.eMessageType.Information)
            Return False
        ElseIf (uxConfirmPassword.Text = String.Empty) Then
            MessageBox.Show("Please enter Confirm Sign In password", True, MessageBox.eMessageType.Information)
            Return False
        ElseIf uxConfirmPassword.Text <> uxNewPassword.Text Then
            MessageBox.Show("New Sign In And Confirm Sign In password should be same", True, MessageBox.eMessageType.Information)
            Return False
        End If
        ' Besides required and matching fields, the new transaction password must differ from the
        ' new sign-in password. For example, "Abc123" for both stops here.
        If IIf(Session("IS_TRANPASSWORD_REQUIRED").ToString() = 0, False, True) Then

            If (uxOldTRPassword.Text = String.Empty) Then
                MessageBox.Show("Please enter old Transaction password", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf (uxNewTrPassword.Text = String.Empty) Then
                MessageBox.Show("Please enter New Transaction password", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf (uxConfirmTrPassword.Text = String.Empty) Then
                MessageBox.Show("Please enter Confirm Transaction password", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf uxConfirmTrPassword.Text <> uxNewTrPassword.Text Then
                MessageBox.Show("New Transaction And Confirm Transaction password should be same", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf (uxNewPassword.Text = uxNewTrPassword.Text) Then
                MessageBox.Show("New Sign In And New Transaction password should not be same", True, MessageBox.eMessageType.Information)
                Return False
            End If
        End If
        ' Within the profile block, all three new passwords must be pairwise different.
        If SessionHelper.IsProfilePasswordRequired Then
            If (uxOldPrfPassword.Text = String.Empty) Then
                MessageBox.Show("Please enter old Profile password", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf (uxNewPrfPassword.Text = String.Empty) Then
                MessageBox.Show("Please enter New Profile password", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf (uxConfirmPrfPassword.Text = String.Empty) Then
                MessageBox.Show("Please enter Confirm Profile password", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf uxConfirmPrfPassword.Text <> uxNewPrfPassword.Text Then
                MessageBox.Show("New Profile And Confirm Profile password should be same", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf (uxNewPassword.Text = uxNewTrPassword.Text) Then
                MessageBox.Show("New Sign In And New Transaction password should not be same", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf (uxNewPassword.Text = uxNewPrfPassword.Text) Then
                MessageBox.Show("New Sign In And New Profile password should not be same", True, MessageBox.eMessageType.Information)
                Return False
            ElseIf (uxNewPrfPassword.Text = uxNewTrPassword.Text) Then
                MessageBox.Show("New Transaction password And New Profile password should not be same", True, MessageBox.eMessageType.Information)
                Return False
            End If
        End If

        ' Reaching here means every required block passed; the service call in uxSubmit_Click
        ' still performs its own checks.
        Return True
    End Function
    Private Sub uxBackLogin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxbacklogin.Click
        Response.Redirect("Login.aspx")
    End Sub

    Private Sub uxSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSubmit.Click
        Try
            ' The local checks must pass before the service is called, so empty or mismatched
            ' fields never reach it.
            If ValidatePasswords() = False Then
                Exit Sub
            End If

            Dim IsTrEnabled As Boolean = IIf(Session("IS_TRANPASSWORD_REQUIRED").ToString() = 0, False, True)
            Dim msg As String = ""
            Dim allSave As Boolean = False
            Dim msgType As Short = 0
            Dim authenticationClient As AuthenticationClient = New AuthenticationClient
            If (IsTrEnabled Or SessionHelper.IsProfilePasswordRequired) Then
                ' The same service call as uxSave_Click, but with the live text box values and
                ' True as the last argument. Here the call decides whether an OTP is sent at all.
                allSave = authenticationClient.ValidateLoginAndPwdUpdateBoth(CStr(SessionHelper.User.UserId), uxOldPassword.Text, _
                                    uxNewPassword.Text, uxConfirmPassword.Text, uxOldTRPassword.Text, uxNewTrPassword.Text, uxConfirmTrPassword.Text, uxOldPrfPassword.Text, uxNewPrfPassword.Text, uxConfirmPrfPassword.Text, _
                                    msg, msgType, IsTrEnabled, SessionHelper.IsProfilePasswordRequired, True)

            Else

                allSave = authenticationClient.ValidateAndUpdatePassword(False, False, CStr(SessionHelper.User.UserId), uxOldPassword.Text, _
                                                                         uxNewPassword.Text, uxConfirmPassword.Text, msg, False, False, True)
            End If
            ' The client is closed before the OTP is sent; the OTP call goes through
            ' BizGlobalModule, not this client.
            authenticationClient.Close()
            If String.IsNullOrEmpty(msg) And allSave Then
                ' The returned message is always shown as a Success box. The switch to the OTP
                ' step depends only on that text containing "OTP" in any letter case; otherwise
                ' the form stays on the first step.
                Dim message As String = BizGlobalModule.SendOTP(SessionHelper.LoggedInClientId, 8, 0)
                MessageBox.Show(message, True, MessageBox.eMessageType.Success)
                ' At the OTP step Submit is hidden and Save and Resend are shown. The password
                ' boxes are disabled, which is why uxSave_Click must read the session copies
                ' instead.
                If (message.ToUpper().Contains("OTP")) Then
                    uxSendOTP.Text = "ReSend OTP"
                    uxSave.Visible = True
                    uxSave.Text = "Submit"
                    uxSubmit.Visible = False
                    uxSendOTP.Visible = True
                    uxOTPView.Visible = True
                    uxOldPassword.Enabled = False
                    uxNewPassword.Enabled = False
                    uxConfirmPassword.Enabled = False
                    uxOldTRPassword.Enabled = False
                    uxNewTrPassword.Enabled = False
                    uxConfirmTrPassword.Enabled = False
                    uxNewPrfPassword.Enabled = False
                    uxOldPrfPassword.Enabled = False
                    uxConfirmPrfPassword.Enabled = False
                    ' The passwords are kept in session for uxSave_Click. ClearPendingPasswords
                    ' removes them on cancel and after a successful save.
                    Session("HelpDesk_FirstLogin_OldPassword") = uxOldPassword.Text
                    Session("HelpDesk_FirstLogin_NewPassword") = uxNewPassword.Text
                    Session("HelpDesk_FirstLogin_ConfirmPassword") = uxConfirmPassword.Text
                    Session("HelpDesk_FirstLogin_OldTRPassword") = uxOldTRPassword.Text
                    Session("HelpDesk_FirstLogin_NewTrPassword") = uxNewTrPassword.Text
                    Session("HelpDesk_FirstLogin_ConfirmTrPassword") = uxConfirmTrPassword.Text
                    Session("HelpDesk_FirstLogin_OldPrfPassword") = uxOldPrfPassword.Text
                    Session("HelpDesk_FirstLogin_NewPrfPassword") = uxNewPrfPassword.Text
                    Session("HelpDesk_FirstLogin_ConfirmPrfPassword") = uxConfirmPrfPassword.Text
                End If
            Else
                ' On failure no OTP is sent and the form stays editable; the prefix rules match
                ' those in uxSave_Click.
                If (msg = "BothPasswordShouldNotBeSame") Then
                    MessageBox.Show("Sign-In Password can not be same as Transaction Password.", True, MessageBox.eMessageType.Information)
                    Exit Sub
                Else
                    If (msgType = 1) Then
                        msg = "Sign In Password : " & msg
                    ElseIf (msgType = 2) Then
                        msg = "Transaction Password : " & msg
                    ElseIf (msgType = 3) Then
                        msg = "Profile Password : " & msg
                    End If
                    MessageBox.Show(msg, True, MessageBox.eMessageType.Information)
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' Exceptions from validation, the service or SendOTP are shown as an information box,
            ' leaving the page in the step it was in.
            MessageBox.Show(ex.Message, True, MessageBox.eMessageType.Information)
        End Try
    End Sub

#Region "SendOTP"
    Private Sub uxSendOtp_Click(ByVal sender As Object, _
                                      ByVal e As EventArgs) Handles uxSendOTP.Click
        Try
            ' The old code is cleared before a new one is requested. The stored passwords are
            ' untouched, so Save still uses the values from the first step.
            uxOTP.Text = String.Empty
            Dim message As String = BizGlobalModule.SendOTP(SessionHelper.LoggedInClientId, 8, 0)
            MessageBox.Show(message, True, MessageBox.eMessageType.Success)
        Catch ex As Exception
            MessageBox.Show(ex.Message, True, MessageBox.eMessageType.Information)
        End Try
    End Sub
#End Region

End Class
