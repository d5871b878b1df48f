Imports Xunit

''' <summary>
''' The tests share one running site through the class fixture, but each opens its own Browser, so
''' each has its own cookies and session. A password change that succeeds is written into the site's
''' shared data for the rest of the run. For that reason each test that completes a change uses a
''' user no other test touches (asha, farid, gita), while bala and chitra only ever fail or cancel.
''' </summary>
Public Class ChangePasswordTests
    Implements IClassFixture(Of SiteFixture)

    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    ''' <summary>A set of password boxes ("", "Tr" or "Prf") as name, value pairs; the old transaction box is uxOldTRPassword.</summary>
    Private Shared Function Boxes(ByVal prefix As String, ByVal old As String, ByVal [new] As String, Optional ByVal confirm As String = Nothing) As String()
        ' Example: Boxes("Tr", "a", "b") gives uxOldTRPassword=a, uxNewTrPassword=b and
        ' uxConfirmTrPassword=b, and prefix "" gives uxOldPassword and so on. Only Nothing falls
        ' back to the new value, so a confirm of "" is posted empty.
        Return {"uxOld" & If(prefix = "Tr", "TR", prefix) & "Password", old, "uxNew" & prefix & "Password", [new], "uxConfirm" & prefix & "Password", If(confirm, [new])}
    End Function

    Private Function SignedIn(ByVal loginName As String, ByVal password As String) As Browser
        ' Signing in posts to Login.aspx. For a user with a pending change the redirect is
        ' followed, so the Browser ends on ChangePassword_FirstLogin.aspx; otherwise it stays on
        ' Login.aspx.
        SignedIn = New Browser(site)
        SignedIn.SignIn(loginName, password)
    End Function

    ''' <summary>Signs in and presses Confirm with the password boxes given as name, value pairs.</summary>
    Private Function Confirm(ByVal loginName As String, ByVal password As String, ByVal ParamArray boxes()() As String) As Browser
        Dim browser As Browser = SignedIn(loginName, password)
        ' Hidden fields are read first and these pairs overwrite them. Naming uxSubmit with its
        ' text is what makes ASP.NET raise that button's click.
        browser.Post(boxes.SelectMany(Function(b) b).Concat({"uxSubmit", "Confirm"}).ToArray())
        Return browser
    End Function

    ''' <summary>Presses Submit with the OTP given, posting the boxes again as the page's script does.</summary>
    Private Shared Sub Submit(ByVal browser As Browser, ByVal otp As String, ByVal ParamArray boxes()() As String)
        ' Posting uxSave with its text makes the page treat this as a press of Submit, with the
        ' code in uxOTP.
        browser.Post(boxes.SelectMany(Function(b) b).Concat({"uxOTP", otp, "uxSave", "Submit"}).ToArray())
    End Sub

    <Fact>
    Public Sub FirstLoad_ShowsTheChangeFormWithEverySliceInPlace()
        Dim browser As Browser = SignedIn("bala", "Bala2024")
        Assert.Equal("/ChangePassword_FirstLogin.aspx", browser.Url.AbsolutePath)
        Assert.Matches("<title>\s*Sample Co-operative Bank\s*</title>", browser.Html)
        Assert.Contains("<span id=""uxCompanyName""> Sample Co-operative Bank</span>", browser.Html)
        Assert.Matches("Powered by\s*<span id=""lblPoweredBy"">Sample Help Desk Service</span>", browser.Html)
        ' (?s) lets the dot cross lines, so this one pattern checks the order of the parts: the
        ' scripts inside the head, the heading, the policy, the sign-in boxes, the transaction
        ' boxes, the keypad and Confirm.
        Assert.Matches("(?s)function validatenumerics.*function onlyNumbers.*</head>.*<h3>\s*<label id=""Heading"" [^>]*>Change Sign in/ Transaction Password<" &
                       ".*Password Policy.*Sign In Password.*id=""uxOldPassword"".*id=""uxNewPassword"".*id=""uxConfirmPassword""" &
                       ".*Transaction Password.*id=""uxOldTRPassword"".*class=""keypad"".*value=""\u2190"".*id=""uxSubmit""", browser.Html)
        Assert.Contains("type=""password""", browser.Tag("uxOldPassword"))
        Assert.Contains("8 to 15 characters", browser.Html)
        ' The login name half of the policy control is hidden here, and a hidden control renders
        ' nothing at all.
        Assert.DoesNotContain("Login Name Policy", browser.Html)
        Assert.Equal("Need to change Sign In and Transaction Password for login.", browser.Board)
    End Sub

    <Fact>
    Public Sub PendingTransactionPasswordAlone_IsNamedOnPostbackOnly()
        Dim browser As Browser = SignedIn("devi", "Devi2024")
        ' On the first load the board names both passwords, although only devi's transaction
        ' password is pending. The postback from Cancel shows the narrower message.
        Assert.Equal("Need to change Sign In and Transaction Password for login.", browser.Board)
        browser.Post("uxCancel", "Cancel")
        Assert.Equal("Need to change Transaction Password for login.", browser.Board)
    End Sub

    <Fact>
    Public Sub LocalChecks_ShowTheirMessageAndSendNoOtp()
        Dim browser As Browser = SignedIn("bala", "Bala2024")
        Dim transaction As String() = Boxes("Tr", "BalaTr2024", "balatr999")
        ' Each pair holds the sign-in old, new and confirm values and the message expected. All of
        ' them are posted in turn to the same page, together with valid transaction boxes. No OTP
        ' box after any of them shows that the page stopped before sending a code. The last case
        ' reuses the new transaction password as the new sign-in one.
        For Each check In {({"", "bala5678", "bala5678"}, "Please enter old Sign In password"),
                           ({"Bala2024", "", "bala5678"}, "Please enter New Sign In password"),
                           ({"Bala2024", "bala5678", ""}, "Please enter Confirm Sign In password"),
                           ({"Bala2024", "bala5678", "bala9999"}, "New Sign In And Confirm Sign In password should be same"),
                           ({"Bala2024", "balatr999", "balatr999"}, "New Sign In And New Transaction password should not be same")}
            browser.Post(Boxes("", check.Item1(0), check.Item1(1), check.Item1(2)).Concat(transaction).Concat({"uxSubmit", "Confirm"}).ToArray())
            Assert.Equal(check.Item2, browser.Board)
            Assert.Null(browser.Tag("uxOTP"))
        Next
    End Sub

    <Fact>
    Public Sub ServiceMessages_NameThePasswordTheyAreAbout()
        ' Each Confirm starts a fresh Browser and session. The board prefixes the name of the
        ' password whose old value is wrong. Because chitra also has a profile password, her calls
        ' post a third set of boxes.
        Dim browser As Browser = Confirm("bala", "Bala2024", Boxes("", "Wrong2024", "bala5678"), Boxes("Tr", "BalaTr2024", "balatr999"))
        Assert.Equal("Sign In Password : Old password is incorrect.", browser.Board)
        browser = Confirm("bala", "Bala2024", Boxes("", "Bala2024", "bala5678"), Boxes("Tr", "Wrong2024", "balatr999"))
        Assert.Equal("Transaction Password : Old password is incorrect.", browser.Board)
        browser = Confirm("chitra", "Chitra2024", Boxes("", "Chitra2024", "chitra567"), Boxes("Tr", "ChitraTr2024", "chitr9999"), Boxes("Prf", "Wrong2024", "chitp9999"))
        Assert.Equal("Profile Password : Old password is incorrect.", browser.Board)
        ' The new sign-in password equals chitra's current transaction password, not the new one.
        ' So the check on new values at 551 does not catch it, yet the page still refuses it and
        ' no OTP box appears.
        browser = Confirm("chitra", "Chitra2024", Boxes("", "Chitra2024", "ChitraTr2024"), Boxes("Tr", "ChitraTr2024", "chitr9999"), Boxes("Prf", "ChitraPf2024", "chitp9999"))
        Assert.Equal("Sign-In Password can not be same as Transaction Password.", browser.Board)
        Assert.Null(browser.Tag("uxOTP"))
    End Sub

    <Fact>
    Public Sub OtpStep_RefusesEmptyAndWrongOtp_AndCancelGivesBackTheEmptyForm()
        Dim signIn As String() = Boxes("", "Bala2024", "bala5678")
        Dim transaction As String() = Boxes("Tr", "BalaTr2024", "balatr999")
        Dim browser As Browser = Confirm("bala", "Bala2024", signIn, transaction)
        Assert.Contains("OTP", browser.Board)
        Assert.Matches("(?s)Enter OTP:</label>\s*<table[^>]*>\s*<tr>\s*<td[^>]*>\s*<input [^>]*id=""uxOTP""", browser.Html)
        Submit(browser, "", signIn, transaction)
        Assert.Equal("Enter OTP.", browser.Board)
        ' The codes sent are six digits, so a five-digit value can never match whatever code was
        ' sent.
        Submit(browser, "12345", signIn, transaction)
        Assert.Equal("The OTP that you submitted is not valid. Please submit a valid OTP.", browser.Board)
        ' Cancel gets the boxes posted again, yet the form comes back enabled and empty. Confirm
        ' is back in place and the OTP controls are gone.
        browser.Post(signIn.Concat(transaction).Concat({"uxCancel", "Cancel"}).ToArray())
        For Each id In {"uxOldPassword", "uxNewPassword", "uxConfirmPassword", "uxOldTRPassword", "uxNewTrPassword", "uxConfirmTrPassword"}
            Assert.DoesNotContain("disabled", browser.Tag(id))
            Assert.DoesNotContain("value=", browser.Tag(id))
        Next
        Assert.NotNull(browser.Tag("uxSubmit"))
        Assert.Null(browser.Tag("uxSave"))
        Assert.Null(browser.Tag("uxSendOTP"))
        Assert.Null(browser.Tag("uxOTP"))
    End Sub

    <Fact>
    Public Sub SignInPasswordAlone_ChangesThroughTheOtp()
        Dim signIn As String() = Boxes("", "Asha2024", "asha5678")
        Dim browser As Browser = Confirm("asha", "Asha2024", signIn)
        ' asha has only the sign-in password pending, so no transaction boxes are rendered. At the
        ' OTP step the boxes are disabled, and Confirm gives way to Submit and ReSend OTP.
        Assert.Contains("disabled", browser.Tag("uxNewPassword"))
        Assert.Contains("value=""ReSend OTP""", browser.Tag("uxSendOTP"))
        Assert.Contains("value=""Submit""", browser.Tag("uxSave"))
        Assert.Null(browser.Tag("uxSubmit"))
        Assert.Null(browser.Tag("uxOldTRPassword"))
        Submit(browser, site.LatestOtp("5001"), signIn)
        Assert.Null(browser.Tag("Row1"))
        Assert.Null(browser.Tag("Row2"))
        Assert.Contains("Your passwords have been changed.", browser.Html)
        ' The old password now fails, and the new one signs in without a redirect. This shows that
        ' the change was stored and nothing is left pending.
        browser.SignIn("asha", "Asha2024")
        Assert.Contains("Sign in failed.", browser.Html)
        browser.SignIn("asha", "asha5678")
        Assert.Equal("/Login.aspx", browser.Url.AbsolutePath)
        Assert.Contains("No password change is due.", browser.Html)
    End Sub

    <Fact>
    Public Sub SignInAndTransactionPasswords_ChangeWithTheLatestOtpOnly()
        Dim signIn As String() = Boxes("", "Farid2024", "farid5678")
        Dim transaction As String() = Boxes("Tr", "FaridTr2024", "faridtr99")
        Dim browser As Browser = Confirm("farid", "Farid2024", signIn, transaction)
        Dim first As String = site.LatestOtp("5006")
        ' ReSend OTP issues a new code that replaces the first, so the first is refused and only
        ' the latest is accepted.
        browser.Post(signIn.Concat(transaction).Concat({"uxSendOTP", "ReSend OTP"}).ToArray())
        Assert.NotEqual(first, site.LatestOtp("5006"))
        Submit(browser, first, signIn, transaction)
        Assert.Equal("The OTP that you submitted is not valid. Please submit a valid OTP.", browser.Board)
        Submit(browser, site.LatestOtp("5006"), signIn, transaction)
        Assert.Contains("Your passwords have been changed.", browser.Html)
        browser.SignIn("farid", "farid5678")
        Assert.Contains("No password change is due.", browser.Html)
    End Sub

    <Fact>
    Public Sub ProfileUser_ChangesAllThreeSets()
        Dim browser As Browser = SignedIn("gita", "Gita2024")
        Assert.Contains(">Change Sign in/ Transaction Password</label>", browser.Html)
        ' gita needs all three sets, so the transaction and profile rows both render under the
        ' same heading before this single Confirm.
        Assert.NotNull(browser.Tag("trPassRow"))
        Assert.NotNull(browser.Tag("prfPassRow"))
        Dim sets As String()() = {Boxes("", "Gita2024", "gita5678"), Boxes("Tr", "GitaTr2024", "gitatr999"), Boxes("Prf", "GitaPf2024", "gitapf999")}
        browser.Post(sets.SelectMany(Function(b) b).Concat({"uxSubmit", "Confirm"}).ToArray())
        ' The boxes are locked (disabled) at the OTP step, so a browser posts the OTP alone.
        Submit(browser, site.LatestOtp("5007"))
        Assert.Contains("Your passwords have been changed.", browser.Html)
        browser.SignIn("gita", "gita5678")
        Assert.Contains("No password change is due.", browser.Html)
    End Sub

    <Fact>
    Public Sub SignIn_SendsOnlyPendingUsersToTheChangePage()
        ' A wrong password stays on Login.aspx. The right one also stays there, because esha has
        ' nothing pending.
        Dim browser As Browser = SignedIn("esha", "Wrong2024")
        Assert.Contains("Sign in failed.", browser.Html)
        browser.SignIn("esha", "Esha2024")
        Assert.Equal("/Login.aspx", browser.Url.AbsolutePath)
        Assert.Contains("No password change is due.", browser.Html)
        ' Without a failed login policy check the page's Confirm and Cancel are disabled.
        browser.Open("ChangePassword_FirstLogin.aspx")
        Assert.Contains("disabled", browser.Tag("uxSubmit"))
        Assert.Contains("disabled", browser.Tag("uxCancel"))
        ' __EVENTTARGET is the field that ASP.NET's postback script fills with the control raising
        ' the event. Naming uxbacklogin is taken as its click, which leads back to Login.aspx.
        browser.Post("__EVENTTARGET", "uxbacklogin")
        Assert.Equal("/Login.aspx", browser.Url.AbsolutePath)
    End Sub

End Class
