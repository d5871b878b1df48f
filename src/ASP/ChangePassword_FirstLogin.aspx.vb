' Builds the server-side control tree for a password-change page: three sign-in password boxes, a
' hidden OTP section, two hidden groups of old/new/confirm password boxes, action buttons and
' required-field validators, all inside a fixed head, navigation bar and footer. The constructor
' fills the shared static fields once per AppDomain. FrameworkInitialize then points the page at
' the shared string resource and calls __BuildControlTree, which nests calls to the __BuildControl
' functions; each creates a control, stores it in the matching member inherited from
' ChangePassword_FirstLogin and returns it so its parent can attach it with AddParsedSubObject.
' The order of those AddParsedSubObject calls is the render order, and static markup comes either
' from inline literals or from slices of the string resource.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page class instantiated for ~/ChangePassword_FirstLogin.aspx; it attaches no event handlers and
''' only lays out and configures controls, so every other behaviour is inherited from
''' ChangePassword_FirstLogin.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class changepassword_firstlogin_aspx
    Inherits Global.ChangePassword_FirstLogin

    ''' <summary>
    ''' Shared by every instance; set to True after the first constructor run so the string resource
    ''' and dependency list are read only once.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's static markup text from ReadStringResource; FrameworkInitialize hands it to
    ''' SetStringResourcePointer so CreateResourceBasedLiteralControl can cut slices from it by
    ''' offset and length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the four dependency paths, built once and registered again on each new
    ''' instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Runs once per request because a new page instance serves each request; only the first run in
    ''' an AppDomain fills the shared fields, later runs reuse them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' An instance property, so it is assigned on every construction rather than kept in the
        ' shared state.
        Me.AppRelativeVirtualPath = "~/ChangePassword_FirstLogin.aspx"
        ' Guards the one-time work; later instances skip straight to the timeout line with
        ' __stringResource and __fileDependencies already set.
        If Not __initialized Then
            ' Loads the page's static markup text once; the same object is then shared by all
            ' instances.
            __stringResource = Me.ReadStringResource()
            ' An upper bound of 3 gives four slots, indices 0 to 3: the page markup, its code
            ' file, and the password policy user control's markup and code, whose class is
            ' instantiated in __BuildControluxPasswordPolicySign.
            Dim dependencies(3) As String
            dependencies(0) = "~/ChangePassword_FirstLogin.aspx"
            dependencies(1) = "~/ChangePassword_FirstLogin.aspx.vb"
            dependencies(2) = "~/UserControls/PasswordPolicy.ascx"
            dependencies(3) = "~/UserControls/PasswordPolicy.ascx.vb"
            ' Converts the path array into the form that AddWrappedFileDependencies accepts in
            ' FrameworkInitialize.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Set last, so a later instance that sees True finds both shared fields already
            ' assigned.
            __initialized = True
        End If
        ' Sits outside the guard, so every request handled by this page sets the same timeout
        ' value.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of Page_Load-style methods by name; any page
    ''' event handler has to be attached explicitly, for example with a Handles clause.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Meta tag carrying a charset attribute; built and added first in Head1, which keeps it at the
    ''' top of the head as the comment literal there asks.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlMeta
        Dim ctrl As New HtmlMeta()
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("charset", "utf-8")
        Return ctrl
    End Function

    ''' <summary>
    ''' Second of the three leading meta tags; Content uses the typed property, while http-equiv
    ''' goes through IAttributeAccessor, which writes the attribute out verbatim.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlMeta
        Dim ctrl As New HtmlMeta()
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("http-equiv", "X-UA-Compatible")
        ctrl.Content = "IE=edge"
        Return ctrl
    End Function

    ''' <summary>
    ''' Third leading meta tag; the viewport setting lets the grid classes used later, such as row,
    ''' col-lg-3 and col-lg-12, scale to the device width.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlMeta
        Dim ctrl As New HtmlMeta()
        ctrl.Name = "viewport"
        ctrl.Content = "width=device-width, initial-scale=1"
        Return ctrl
    End Function

    ''' <summary>
    ''' The title text is added as a parsed literal child, so HtmlTitle renders it as element
    ''' content.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlTitle
        Dim ctrl As New HtmlTitle()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("SAMPLE CO-OPERATIVE BANK"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shared stylesheet link, added before dynamicStyleSheet so the page stylesheet loads later
    ''' and its rules win over equal-specificity rules from this one.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "css/bootstrap.min.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return ctrl
    End Function

    ''' <summary>
    ''' Built like the shared link but given an ID and stored in dynamicStyleSheet, so server code
    ''' can reach it, for example to change Href at run time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldynamicStyleSheet() As HtmlLink
        Dim ctrl As New HtmlLink()
        dynamicStyleSheet = ctrl
        ctrl.Href = "css/StyleSheet_changepassword_firstlogin.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        ctrl.ID = "dynamicStyleSheet"
        Return ctrl
    End Function

    ''' <summary>
    ''' Assembles the head in a fixed order: the three meta tags, an HTML comment, the title, the
    ''' two stylesheets, then the first resource slice. A server-side HtmlHead is required for the
    ''' page's Theme to attach its stylesheets, and the control is stored in Head1 for server code.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        Dim ctrl As New HtmlHead("head")
        Head1 = ctrl
        ctrl.ID = "Head1"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.__BuildControl__control2())
        parser.AddParsedSubObject(Me.__BuildControl__control3())
        parser.AddParsedSubObject(Me.__BuildControl__control4())
        ' Plain output text; it reaches the browser as an HTML comment and has no effect on the
        ' server.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!-- The above 3 meta tags *must* come first in the head; any other head content must come *after* these tags -->" & vbCrLf & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControl__control5())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!-- Bootstrap -->" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControl__control6())
        parser.AddParsedSubObject(Me.__BuildControldynamicStyleSheet())
        ' CreateResourceBasedLiteralControl takes an offset, a length and an ASCII-only flag; this
        ' slice covers characters 0 to 3777. The slices used across the page are adjacent: 0+3778
        ' gives the next offset 3778, 3778+266 gives 4044, and so on up to 11503+258. Changing one
        ' length therefore means shifting every later offset.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 3778, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Logo image inside the navbar anchor; the ~ in ImageUrl is resolved against the application
    ''' root when the image renders.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlImage2() As Image
        Dim ctrl As New Image()
        Image2 = ctrl
        ' Applying the skin before setting ID and the other properties lets the explicit values
        ' set afterwards take precedence over skin defaults; every Web control builder below
        ' follows the same order.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image2"
        ctrl.ImageUrl = "~/images/Logo.png"
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts empty; the ID exposes it as uxCompanyName so server code can fill in the text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxCompanyName() As Label
        Dim ctrl As New Label()
        uxCompanyName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxCompanyName"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Rendered as a label element with class black and stored in Heading for server code; the
    ''' caption is carried as a text attribute set through IAttributeAccessor.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlHeading() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Heading = ctrl
        ctrl.ID = "Heading"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "black")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("text", "Change Sign in Password")
        Return ctrl
    End Function

    ''' <summary>
    ''' Embeds the password policy user control. Its class is created directly rather than through
    ''' LoadControl, so InitializeAsUserControl is what ties it to this page and lets it build its
    ''' own children once it joins the tree.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxPasswordPolicySign() As usercontrols_passwordpolicy_ascx
        Dim ctrl As New usercontrols_passwordpolicy_ascx()
        uxPasswordPolicySign = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "uxPasswordPolicySign"
        ctrl.Visible = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Bold label placed between the policy panel and the message board; no text is set here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxSignMessage() As Label
        Dim ctrl As New Label()
        uxSignMessage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxSignMessage"
        ctrl.Font.Bold = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Message text shown inside an h4 within uxMessageBoardDiv; empty until server code sets it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxMessageBoard() As Label
        Dim ctrl As New Label()
        uxMessageBoard = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxMessageBoard"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' The wrapper div has an ID, so the whole message area, h4 tags included, can be shown or
    ''' hidden as one control.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxMessageBoardDiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        uxMessageBoardDiv = ctrl
        ctrl.ID = "uxMessageBoardDiv"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <h4>"))
        parser.AddParsedSubObject(Me.__BuildControluxMessageBoard())
        parser.AddParsedSubObject(New LiteralControl("</h4>" & vbCrLf & "                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Star marker for the old password box. ControlToValidate names the TextBox by ID and is
    ''' resolved within the same naming container, so this validator must stay in the same container
    ''' as uxOldPassword. Being in the SignIn group, it is fired only by buttons in that group,
    ''' which here are uxSendOTP and uxSave.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxOldPasswordReqFieldValidator() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxOldPasswordReqFieldValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(2.0, UnitType.Pixel)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        ctrl.ID = "uxOldPasswordReqFieldValidator"
        ctrl.ControlToValidate = "uxOldPassword"
        ctrl.ValidationGroup = "SignIn"
        ctrl.ErrorMessage = "*"
        Return ctrl
    End Function

    ''' <summary>
    ''' Password box capped at 15 characters by MaxLength, which Password mode renders as the
    ''' maxlength attribute. The keypress handler's return value decides whether each keystroke is
    ''' kept, because returning false from onkeypress cancels the key.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxOldPassword() As TextBox
        Dim ctrl As New TextBox()
        uxOldPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxOldPassword"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-control")
        ' isedit and iden are custom attributes written verbatim to the input element; nothing in
        ' this class reads them.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("isedit", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("iden", "s")
        ctrl.MaxLength = 15
        ' In Password mode the box does not write its value back into the rendered input after a
        ' postback, so the user sees it empty each time the page comes back.
        ctrl.TextMode = TextBoxMode.Password
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden input placed right after uxOldPassword in the same form-group; no value is set here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxhdOldPassword() As HiddenField
        Dim ctrl As New HiddenField()
        uxhdOldPassword = ctrl
        ctrl.ID = "uxhdOldPassword"
        Return ctrl
    End Function

    ''' <summary>
    ''' Form-group div holding, in order, the old password label, its star validator, the box and
    ''' its hidden field; the ID lets the whole group be hidden at once.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxoldSignInview() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        uxoldSignInview = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-group")
        ctrl.ID = "uxoldSignInview"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <label for=""login"" class=""black"">Old Password:</label>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxOldPasswordReqFieldValidator())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxOldPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxhdOldPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Star validator for uxNewPassword; uxvNewPassword in Row2 checks the same box again, so this
    ''' one supplies the inline star while that one supplies the text message.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxNewPasswordReqFieldValidator() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxNewPasswordReqFieldValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(2.0, UnitType.Pixel)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        ctrl.ID = "uxNewPasswordReqFieldValidator"
        ctrl.ControlToValidate = "uxNewPassword"
        ctrl.ValidationGroup = "SignIn"
        ctrl.ErrorMessage = "*"
        Return ctrl
    End Function

    ''' <summary>
    ''' Same settings as uxOldPassword: a 15-character limit, password mode, the isedit and iden
    ''' attributes and the validatenumerics keypress filter.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxNewPassword() As TextBox
        Dim ctrl As New TextBox()
        uxNewPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxNewPassword"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-control")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("isedit", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("iden", "s")
        ctrl.MaxLength = 15
        ctrl.TextMode = TextBoxMode.Password
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxhdNewPassword() As HiddenField
        Dim ctrl As New HiddenField()
        uxhdNewPassword = ctrl
        ctrl.ID = "uxhdNewPassword"
        Return ctrl
    End Function

    ''' <summary>
    ''' Second form-group in Row1, with the same child order as uxoldSignInview, for the new
    ''' password.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxNewSignInview() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        uxNewSignInview = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-group")
        ctrl.ID = "uxNewSignInview"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <label for=""password"" class=""black"">New Password:</label>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxNewPasswordReqFieldValidator())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxNewPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxhdNewPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Star validator for the confirm box; it only checks that a value is present, and no control
    ''' in this class compares the confirm box with the new password.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxConfirmPasswordReqFieldValidator() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxConfirmPasswordReqFieldValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(2.0, UnitType.Pixel)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        ctrl.ID = "uxConfirmPasswordReqFieldValidator"
        ctrl.ControlToValidate = "uxConfirmPassword"
        ctrl.ValidationGroup = "SignIn"
        ctrl.ErrorMessage = "*"
        Return ctrl
    End Function

    ''' <summary>
    ''' Unlike the other password boxes, it carries no isedit or iden attribute, so client script
    ''' that selects on those attributes will not pick this box up.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxConfirmPassword() As TextBox
        Dim ctrl As New TextBox()
        uxConfirmPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxConfirmPassword"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-control")
        ctrl.MaxLength = 15
        ctrl.TextMode = TextBoxMode.Password
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxhdConfirmPassword() As HiddenField
        Dim ctrl As New HiddenField()
        uxhdConfirmPassword = ctrl
        ctrl.ID = "uxhdConfirmPassword"
        Return ctrl
    End Function

    ''' <summary>
    ''' Third form-group in Row1, for the confirm password; uxvConfirmPassword in Row2 checks the
    ''' same box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxConfirmSignInview() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        uxConfirmSignInview = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-group")
        ctrl.ID = "uxConfirmSignInview"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <label for=""password"" class=""black"">Confirm Password:</label>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxConfirmPasswordReqFieldValidator())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxConfirmPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxhdConfirmPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Plain label for the OTP box with no ID and no member reference, so server code cannot reach
    ''' it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("for", "password")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "black")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Enter OTP:"))
        Return ctrl
    End Function

    ''' <summary>
    ''' OTP box in plain text mode, 100 pixels wide and capped at 10 characters, using onlyNumbers
    ''' rather than validatenumerics on keypress. No validator in this class targets it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxOTP() As TextBox
        Dim ctrl As New TextBox()
        uxOTP = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxOTP"
        ctrl.ForeColor = System.Drawing.Color.Black
        ctrl.CssClass = "form-control"
        ctrl.MaxLength = 10
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return onlyNumbers(event);")
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        ctrl.Width = New Unit(100.0, UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Labelled ReSend OTP and placed in the SignIn group, so clicking it validates every SignIn
    ''' validator before the postback is treated as valid.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxSendOTP() As Button
        Dim ctrl As New Button()
        uxSendOTP = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxSendOTP"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "btn btn-default")
        ctrl.ValidationGroup = "SignIn"
        ctrl.Visible = True
        ctrl.Text = "ReSend OTP"
        Return ctrl
    End Function

    ''' <summary>
    ''' The whole OTP section starts hidden; while Visible is False, neither the div nor uxOTP and
    ''' uxSendOTP are rendered, so they appear only after server code sets it to True.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxOTPView() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        uxOTPView = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-group")
        ctrl.ID = "uxOTPView"
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControl__control8())
        ' This slice sits between the OTP label and the box and opens the table layout that the
        ' following literals close.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3778, 266, True))
        parser.AddParsedSubObject(Me.__BuildControluxOTP())
        ' Closes the cell holding uxOTP and opens a borderless cell for uxSendOTP.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""border: 0px"">" & vbCrLf & "                                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxSendOTP())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Star validator for uxOldTRPassword; it lives inside trPassRow, so it is not rendered while
    ''' that div is hidden.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxOldTRPasswordReqFieldValidator() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxOldTRPasswordReqFieldValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(2.0, UnitType.Pixel)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        ctrl.ID = "uxOldTRPasswordReqFieldValidator"
        ctrl.ControlToValidate = "uxOldTRPassword"
        ctrl.ValidationGroup = "SignIn"
        ctrl.ErrorMessage = "*"
        Return ctrl
    End Function

    ''' <summary>
    ''' Configured like the sign-in password boxes; the three boxes in trPassRow mirror
    ''' uxOldPassword, uxNewPassword and uxConfirmPassword, and here the confirm box also carries
    ''' isedit and iden.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxOldTRPassword() As TextBox
        Dim ctrl As New TextBox()
        uxOldTRPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxOldTRPassword"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-control")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("isedit", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("iden", "s")
        ctrl.MaxLength = 15
        ctrl.TextMode = TextBoxMode.Password
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxhdOldTRPassword() As HiddenField
        Dim ctrl As New HiddenField()
        uxhdOldTRPassword = ctrl
        ctrl.ID = "uxhdOldTRPassword"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxNewTrPasswordReqFieldValidator() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxNewTrPasswordReqFieldValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(2.0, UnitType.Pixel)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        ctrl.ID = "uxNewTrPasswordReqFieldValidator"
        ctrl.ControlToValidate = "uxNewTrPassword"
        ctrl.ValidationGroup = "SignIn"
        ctrl.ErrorMessage = "*"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxNewTrPassword() As TextBox
        Dim ctrl As New TextBox()
        uxNewTrPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxNewTrPassword"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-control")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("isedit", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("iden", "s")
        ctrl.MaxLength = 15
        ctrl.TextMode = TextBoxMode.Password
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxhdNewTrPassword() As HiddenField
        Dim ctrl As New HiddenField()
        uxhdNewTrPassword = ctrl
        ctrl.ID = "uxhdNewTrPassword"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxConfirmTrPasswordReqFieldValidator() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxConfirmTrPasswordReqFieldValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(2.0, UnitType.Pixel)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        ctrl.ID = "uxConfirmTrPasswordReqFieldValidator"
        ctrl.ControlToValidate = "uxConfirmTrPassword"
        ctrl.ValidationGroup = "SignIn"
        ctrl.ErrorMessage = "*"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxConfirmTrPassword() As TextBox
        Dim ctrl As New TextBox()
        uxConfirmTrPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxConfirmTrPassword"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-control")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("isedit", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("iden", "s")
        ctrl.MaxLength = 15
        ctrl.TextMode = TextBoxMode.Password
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxhdConfirmTrPassword() As HiddenField
        Dim ctrl As New HiddenField()
        uxhdConfirmTrPassword = ctrl
        ctrl.ID = "uxhdConfirmTrPassword"
        Return ctrl
    End Function

    ''' <summary>
    ''' Second password group, hidden at start and laid out as a col-lg-3 column. Its first
    ''' form-group opens inside the resource slice at 4044, and the literals between the boxes close
    ''' one form-group div and open the next, so the nesting depends on both the resource text and
    ''' these literals.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltrPassRow() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        trPassRow = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "col-lg-3")
        ctrl.ID = "trPassRow"
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4044, 380, True))
        parser.AddParsedSubObject(Me.__BuildControluxOldTRPasswordReqFieldValidator())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxOldTRPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxhdOldTRPassword())
        ' Closes the old password group and opens the new password group with its label.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                    <div class=""form-group"">" & vbCrLf & "                                        <label for=""password"" class=""black"">New Password:</label>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxNewTrPasswordReqFieldValidator())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxNewTrPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxhdNewTrPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                    <div class=""form-group"">" & vbCrLf & "                                        <label for=""password"" class=""black"">Confirm Password:</label>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxConfirmTrPasswordReqFieldValidator())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxConfirmTrPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxhdConfirmTrPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Validators for the Prf boxes follow the same star pattern, with names ending in
    ''' ReqValidator, and are also in the SignIn group.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxOldPrfPasswordReqValidator() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxOldPrfPasswordReqValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(2.0, UnitType.Pixel)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        ctrl.ID = "uxOldPrfPasswordReqValidator"
        ctrl.ControlToValidate = "uxOldPrfPassword"
        ctrl.ValidationGroup = "SignIn"
        ctrl.ErrorMessage = "*"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxOldPrfPassword() As TextBox
        Dim ctrl As New TextBox()
        uxOldPrfPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxOldPrfPassword"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-control")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("isedit", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("iden", "s")
        ctrl.MaxLength = 15
        ctrl.TextMode = TextBoxMode.Password
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxhdOldPrfPassword() As HiddenField
        Dim ctrl As New HiddenField()
        uxhdOldPrfPassword = ctrl
        ctrl.ID = "uxhdOldPrfPassword"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxNewPrfPasswordReqValidator() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxNewPrfPasswordReqValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(2.0, UnitType.Pixel)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        ctrl.ID = "uxNewPrfPasswordReqValidator"
        ctrl.ControlToValidate = "uxNewPrfPassword"
        ctrl.ValidationGroup = "SignIn"
        ctrl.ErrorMessage = "*"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxNewPrfPassword() As TextBox
        Dim ctrl As New TextBox()
        uxNewPrfPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxNewPrfPassword"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-control")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("isedit", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("iden", "s")
        ctrl.MaxLength = 15
        ctrl.TextMode = TextBoxMode.Password
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxhdNewPrfPassword() As HiddenField
        Dim ctrl As New HiddenField()
        uxhdNewPrfPassword = ctrl
        ctrl.ID = "uxhdNewPrfPassword"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxConfirmPrfPasswordReqValidator() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxConfirmPrfPasswordReqValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(2.0, UnitType.Pixel)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        ctrl.ID = "uxConfirmPrfPasswordReqValidator"
        ctrl.ControlToValidate = "uxConfirmPrfPassword"
        ctrl.ValidationGroup = "SignIn"
        ctrl.ErrorMessage = "*"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxConfirmPrfPassword() As TextBox
        Dim ctrl As New TextBox()
        uxConfirmPrfPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxConfirmPrfPassword"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "form-control")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("isedit", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("iden", "s")
        ctrl.MaxLength = 15
        ctrl.TextMode = TextBoxMode.Password
        ctrl.Height = New Unit(30.0, UnitType.Pixel)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validatenumerics(event);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxhdConfirmPrfPassword() As HiddenField
        Dim ctrl As New HiddenField()
        uxhdConfirmPrfPassword = ctrl
        ctrl.ID = "uxhdConfirmPrfPassword"
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden group with the same layout as trPassRow, for the Prf boxes; its leading markup is the
    ''' resource slice at 4424 of length 376, which ends exactly where uxKey's slice at 4800 begins.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlprfPassRow() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        prfPassRow = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "col-lg-3")
        ctrl.ID = "prfPassRow"
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4424, 376, True))
        parser.AddParsedSubObject(Me.__BuildControluxOldPrfPasswordReqValidator())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxOldPrfPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxhdOldPrfPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                    <div class=""form-group"">" & vbCrLf & "                                        <label for=""password"" class=""black"">New Password:</label>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxNewPrfPasswordReqValidator())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxNewPrfPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxhdNewPrfPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                    <div class=""form-group"">" & vbCrLf & "                                        <label for=""password"" class=""black"">Confirm Password:</label>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxConfirmPrfPasswordReqValidator())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxConfirmPrfPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(Me.__BuildControluxhdConfirmPrfPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Right-aligned panel whose only content is the longest resource slice, 5186 characters from
    ''' offset 4800. It is also the only slice passed False for the ASCII-only flag, so its text may
    ''' hold non-ASCII characters.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxKey() As Panel
        Dim ctrl As New Panel()
        uxKey = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxKey"
        ctrl.HorizontalAlign = HorizontalAlign.Right
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4800, 5186, False))
        Return ctrl
    End Function

    ''' <summary>
    ''' Visible column wrapping uxKey; unlike trPassRow and prfPassRow, it is not hidden at start.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltrkeyRow() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        trkeyRow = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "col-lg-3")
        ctrl.ID = "trkeyRow"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxKey())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Main form row. Its children, in order, are the slice at 9986, the three sign-in form-groups,
    ''' the OTP section, the slice at 10256, the two password groups and the uxKey column, so by
    ''' default the sign-in groups and the key panel show and the rest start hidden.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRow1() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Row1 = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "row")
        ctrl.ID = "Row1"
        ctrl.Visible = True
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9986, 270, True))
        parser.AddParsedSubObject(Me.__BuildControluxoldSignInview())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxNewSignInview())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxConfirmSignInview())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxOTPView())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10256, 521, True))
        parser.AddParsedSubObject(Me.__BuildControltrPassRow())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                "))
        parser.AddParsedSubObject(Me.__BuildControlprfPassRow())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                "))
        parser.AddParsedSubObject(Me.__BuildControltrkeyRow())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Confirm button with no ValidationGroup, so it belongs to the default group; every validator
    ''' on this page is in SignIn, so clicking it runs none of them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxSubmit() As Button
        Dim ctrl As New Button()
        uxSubmit = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxSubmit"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "btn btn-default")
        ctrl.Text = "Confirm"
        Return ctrl
    End Function

    ''' <summary>
    ''' In the SignIn group but hidden at start, so it neither renders nor posts back until server
    ''' code makes it visible.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxSave() As Button
        Dim ctrl As New Button()
        uxSave = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxSave"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "btn btn-default")
        ctrl.ValidationGroup = "SignIn"
        ctrl.Text = "Save"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' CausesValidation False lets Cancel post back with empty password boxes without running any
    ''' validator.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxCancel() As Button
        Dim ctrl As New Button()
        uxCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxCancel"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "btn btn-default")
        ctrl.Text = "Cancel"
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Renders as an anchor that posts back through script; having no ValidationGroup, it runs none
    ''' of the SignIn validators.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxbacklogin() As LinkButton
        Dim ctrl As New LinkButton()
        uxbacklogin = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxbacklogin"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "btn btn-default")
        ctrl.Visible = True
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Back to login"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Display None keeps this validator from rendering visible inline text; its ErrorMessage stays
    ''' available through the page's validation results, while uxNewPasswordReqFieldValidator shows
    ''' the star beside the same box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxvNewPassword() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxvNewPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxvNewPassword"
        ctrl.ControlToValidate = "uxNewPassword"
        ctrl.Display = ValidatorDisplay.None
        ctrl.ErrorMessage = "New Sign In Password can not be blank"
        ctrl.ValidationGroup = "SignIn"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxvConfirmPassword() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxvConfirmPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxvConfirmPassword"
        ctrl.ControlToValidate = "uxConfirmPassword"
        ctrl.Display = ValidatorDisplay.None
        ctrl.ErrorMessage = "Confirm Sign In Password can not be blank"
        ctrl.ValidationGroup = "SignIn"
        Return ctrl
    End Function

    ''' <summary>
    ''' Same Display None pattern, for the transaction new password box, with its own message text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControluxvNewTrPassword() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxvNewTrPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxvNewTrPassword"
        ctrl.ControlToValidate = "uxNewTrPassword"
        ctrl.Display = ValidatorDisplay.None
        ctrl.ErrorMessage = "New Transaction Password can not be blank"
        ctrl.ValidationGroup = "SignIn"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxvConfirmTrPassword() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        uxvConfirmTrPassword = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "uxvConfirmTrPassword"
        ctrl.ControlToValidate = "uxConfirmTrPassword"
        ctrl.Display = ValidatorDisplay.None
        ctrl.ErrorMessage = "Confirm Transaction Password can not be blank"
        ctrl.ValidationGroup = "SignIn"
        Return ctrl
    End Function

    ''' <summary>
    ''' Button row holding Confirm, Save, Cancel and Back to login, followed by the four
    ''' text-message validators, none of which shows text inline because their Display is None.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRow2() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Row2 = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "row")
        ctrl.ID = "Row2"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <div class=""col-lg-12"">" & vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxSubmit())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxSave())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxCancel())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxbacklogin())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxvNewPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxvConfirmPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxvNewTrPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControluxvConfirmTrPassword())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & vbCrLf & "                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Row whose only content is the resource slice at offset 10777, length 467.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRow3() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Row3 = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "row")
        ctrl.ID = "Row3"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10777, 467, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' The page's server form, with no ID and so no member reference. Everything between the navbar
    ''' and the footer sits inside it, which buttons, text boxes and validators need in order to
    ''' post back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlForm
        Dim ctrl As New HtmlForm()
        Dim parser As IParserAccessor = ctrl
        ' Slices 11244 (259 characters) and 11503 (258 characters) bracket the Heading label;
        ' 11244+259 gives 11503.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11244, 259, True))
        parser.AddParsedSubObject(Me.__BuildControlHeading())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11503, 258, True))
        parser.AddParsedSubObject(Me.__BuildControluxPasswordPolicySign())
        ' Closes the two divs opened in the resource slices before the policy control.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                                " & vbCrLf & "                            </div>" & vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControluxSignMessage())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            " & vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControluxMessageBoardDiv())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControlRow1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControlRow2())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControlRow3())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Label inside the footer paragraph after the Powered by text; empty until server code sets
    ''' it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblPoweredBy() As Label
        Dim ctrl As New Label()
        lblPoweredBy = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblPoweredBy"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the whole page under __ctrl: the doctype and html opening tag, Head1, the navbar with
    ''' the logo and uxCompanyName, the form, and the footer. Theme is set and InitializeCulture is
    ''' called before any child is created, so both are in place when the builders run.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As changepassword_firstlogin_aspx)
        ' Theme may only be assigned before the PreInit stage ends; setting it here during
        ' FrameworkInitialize meets that rule.
        __ctrl.Theme = "bank_theme1"
        Me.InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        ' Opening markup ahead of Head1, with the html element declaring the XHTML namespace.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        parser.AddParsedSubObject(Me.__BuildControlHead1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    " & vbCrLf & "    <nav class=""navbar navbar-inverse"">" & vbCrLf & "        <div class=""container"">" & vbCrLf & "            <div class=""navbar-header"">" & vbCrLf & "                <a class=""navbar-brand"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlImage2())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControluxCompanyName())
        parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    </nav>" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControl__control7())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""row"">" & vbCrLf & "        <div class=""col-lg-12 copyright"" style=""text-align: center"">" & vbCrLf & "            <p>" & vbCrLf & "                Powered by" & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControllblPoweredBy())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br />" & vbCrLf & "                CoreBankingSuite - Copyright © 2019 by Example Software Ltd" & vbCrLf & "                       " & vbCrLf & "            </p>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Runs early in the page life cycle, before Init. The string resource pointer must be set
    ''' before __BuildControlTree, because the builders call CreateResourceBasedLiteralControl,
    ''' which reads from it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Registers the four shared dependency paths with this page instance.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation for this request, so form, query string and cookie values
        ' are checked when first read, and input judged dangerous raises an exception at that
        ' point.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Fixed value the framework uses to identify this page type, for example when checking view
    ''' state; it is a constant, so it is the same on every request.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1717852626
    End Function

    ''' <summary>
    ''' Passes the request straight to the base page pipeline, which drives FrameworkInitialize and
    ''' the rest of the life cycle.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
