Imports System.Web.UI.HtmlControls

Namespace Pelravia.UserControls
    ''' <summary>
    ''' Code-behind of UserControls/PasswordPolicy.ascx: the rules a new login name and a new password
    ''' must keep. Each part is a div that the page shows or hides. A div's Visible is kept in view
    ''' state, so the choice made on the first load holds across postbacks.
    ''' </summary>
    Public Class PasswordPolicy
        Inherits System.Web.UI.UserControl

        Protected WithEvents uxLoginNameDiv As HtmlGenericControl
        Protected WithEvents uxPasswordDiv As HtmlGenericControl

        Public Property IsLoginNameDiv As Boolean
            Get
                Return uxLoginNameDiv.Visible
            End Get
            Set(ByVal value As Boolean)
                uxLoginNameDiv.Visible = value
            End Set
        End Property

        Public Property IsPasswordDiv As Boolean
            Get
                Return uxPasswordDiv.Visible
            End Get
            Set(ByVal value As Boolean)
                uxPasswordDiv.Visible = value
            End Set
        End Property

    End Class
End Namespace
