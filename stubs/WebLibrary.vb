' Stand-in for the bank's web library (Pelravia.WebLibrary): only the members the site calls.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace Pelravia.WebLibrary

    Public Enum eControlState
        Disable
        Clear
        Display
    End Enum

    Public NotInheritable Class PageHelper

        ' Disable: each control is disabled. Clear: each text box is emptied. Display: each control
        ' is shown and enabled again.
        Public Shared Sub ResetControls(ByVal state As eControlState, ByVal ParamArray controls() As WebControl)
            For Each ctrl As WebControl In controls
                Select Case state
                    Case eControlState.Disable
                        ctrl.Enabled = False
                    Case eControlState.Clear
                        CType(ctrl, TextBox).Text = String.Empty
                    Case eControlState.Display
                        ctrl.Visible = True
                        ctrl.Enabled = True
                End Select
            Next
        End Sub

    End Class

    Public NotInheritable Class MessageBox

        Public Enum eMessageType
            Information
            Success
        End Enum

        ' Writes the message into the current page's uxMessageBoard label and shows uxMessageBoardDiv,
        ' styled for the message type. A later call in the same request replaces the message. Every
        ' caller passes True for display; it is not read here.
        Public Shared Sub Show(ByVal message As String, ByVal display As Boolean, ByVal messageType As eMessageType)
            Dim page As Page = CType(HttpContext.Current.Handler, Page)
            CType(page.FindControl("uxMessageBoard"), Label).Text = message
            Dim board As HtmlGenericControl = CType(page.FindControl("uxMessageBoardDiv"), HtmlGenericControl)
            board.Attributes("class") = If(messageType = eMessageType.Success, "alert alert-success", "alert alert-info")
            board.Visible = True
        End Sub

    End Class

End Namespace
