Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
''' <summary>
''' Control class for UserControls/PasswordPolicy.ascx, derived from PasswordPolicy. It builds the
''' policy box: the login name rule and the password rule, each in a div of its own.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class usercontrols_passwordpolicy_ascx
    Inherits Global.Pelravia.UserControls.PasswordPolicy

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Setting AppRelativeVirtualPath ties the control to its .ascx location, so relative URLs
        ' inside it resolve against ~/UserControls/.
        Me.AppRelativeVirtualPath = "~/UserControls/PasswordPolicy.ascx"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControluxLoginNameDiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The field is declared in PasswordPolicy and read by IsLoginNameDiv, so it must be set
        ' here; until the tree is built, that property would hit a null field.
        uxLoginNameDiv = ctrl
        ctrl.ID = "uxLoginNameDiv"
        Dim parser As IParserAccessor = ctrl
        ' The whole rule list is one LiteralControl, so no single item can be reached or changed;
        ' hiding the div hides all of it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <h5 class=""black"">Login Name Policy</h5>" & vbCrLf & "        <ul>" & vbCrLf & "            <li>The login name must be 6 to 20 letters and digits and start with a letter.</li>" & vbCrLf & "        </ul>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControluxPasswordDiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' This field backs IsPasswordDiv. The 8 to 15 character rule written below is the text the
        ' change page's tests look for.
        uxPasswordDiv = ctrl
        ctrl.ID = "uxPasswordDiv"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <h5 class=""black"">Password Policy</h5>" & vbCrLf & "        <ul>" & vbCrLf & "            <li>A password must be 8 to 15 characters long, letters and digits only, with at least one letter and one digit.</li>" & vbCrLf & "            <li>The new password must be different from the old password.</li>" & vbCrLf & "            <li>The sign-in and transaction passwords must be different.</li>" & vbCrLf & "        </ul>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_passwordpolicy_ascx)
        Dim parser As IParserAccessor = __ctrl
        ' Children go in render order: the opening policy tag, the login name div, a line break,
        ' the password div, then the closing tag. The outer div spans two literals, so they must
        ' stay paired.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<div class=""policy"">" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControluxLoginNameDiv())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControluxPasswordDiv())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base call runs first and then the tree is built, so both divs and their fields exist
        ' before the page can set IsLoginNameDiv or IsPasswordDiv.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
