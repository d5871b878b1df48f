' Stand-in for the help desk web service's proxy (MelleLio.WsHelpDesk.Proxy), which cannot be had
' here: the service's work is done on the seed data file that HelpDeskDataFile in web.config names
' (relative to the site root). The data is read once; changes are kept in memory for the life of the
' site and never written back.
Imports System.Configuration
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Web

Namespace MelleLio.WsHelpDesk.Proxy

    Friend NotInheritable Class HelpDeskData

        Private Shared _data As DataSet

        Friend Shared ReadOnly Property Data As DataSet
            Get
                SyncLock GetType(HelpDeskData)
                    If _data Is Nothing Then
                        Dim ds As New DataSet()
                        ds.ReadXml(Path.Combine(HttpRuntime.AppDomainAppPath, ConfigurationManager.AppSettings("HelpDeskDataFile")))
                        _data = ds
                    End If
                    Return _data
                End SyncLock
            End Get
        End Property

        ' The user whose column holds the value, or Nothing.
        Friend Shared Function FindUser(ByVal column As String, ByVal value As String) As DataRow
            For Each row As DataRow In Data.Tables("User").Rows
                If row(column).ToString() = value Then Return row
            Next
            Return Nothing
        End Function

    End Class

    Public Class AppGlobalClient

        Public Function GetPoweredBy() As String
            Return CStr(HelpDeskData.Data.Tables("Settings").Rows(0)("PoweredBy"))
        End Function

        Public Sub Close()
        End Sub

    End Class

    Public Class AuthenticationClient

        ' One row with SignIn and TrPass: a value where that password must still be changed, DBNull
        ' where not. No row for an unknown user.
        Public Function CheckForFirstLogin(ByVal userId As String) As DataSet
            Dim result As New DataSet()
            Dim table As DataTable = result.Tables.Add()
            table.Columns.Add("SignIn")
            table.Columns.Add("TrPass")
            Dim user As DataRow = HelpDeskData.FindUser("UserId", userId)
            If user IsNot Nothing Then table.Rows.Add(user("SignIn"), user("TrPass"))
            Return result
        End Function

        ' Checks the sign-in password and, where asked, the transaction (msgType 2) and profile
        ' (msgType 3) passwords; stores them unless validateOnly.
        Public Function ValidateLoginAndPwdUpdateBoth(ByVal userId As String, ByVal oldPassword As String, ByVal newPassword As String, ByVal confirmPassword As String,
                                                      ByVal oldTrPassword As String, ByVal newTrPassword As String, ByVal confirmTrPassword As String,
                                                      ByVal oldPrfPassword As String, ByVal newPrfPassword As String, ByVal confirmPrfPassword As String,
                                                      ByRef msg As String, ByRef msgType As Short, ByVal isTrEnabled As Boolean, ByVal isProfileRequired As Boolean,
                                                      ByVal validateOnly As Boolean) As Boolean
            SyncLock HelpDeskData.Data
                Dim user As DataRow = HelpDeskData.FindUser("UserId", userId)
                msg = CheckPassword(user("SignInPassword"), oldPassword, newPassword, confirmPassword)
                If msg <> "" Then msgType = 1 : Return False
                If isTrEnabled Then msg = CheckPassword(user("TrPassword"), oldTrPassword, newTrPassword, confirmTrPassword)
                If msg <> "" Then msgType = 2 : Return False
                If isProfileRequired Then msg = CheckPassword(user("ProfilePassword"), oldPrfPassword, newPrfPassword, confirmPrfPassword)
                If msg <> "" Then msgType = 3 : Return False
                ' The sign-in password may not equal the transaction password the user has after this call.
                If newPassword = If(isTrEnabled, newTrPassword, user("TrPassword").ToString()) Then
                    msg = "BothPasswordShouldNotBeSame"
                    Return False
                End If
                If Not validateOnly Then
                    user("SignInPassword") = newPassword
                    user("SignIn") = DBNull.Value
                    If isTrEnabled Then
                        user("TrPassword") = newTrPassword
                        user("TrPass") = DBNull.Value
                    End If
                    If isProfileRequired Then user("ProfilePassword") = newPrfPassword
                End If
                Return True
            End SyncLock
        End Function

        ' The sign-in password alone: the flags and isTrEnabled are not read.
        Public Function ValidateAndUpdatePassword(ByVal unusedFlag1 As Boolean, ByVal unusedFlag2 As Boolean, ByVal userId As String, ByVal oldPassword As String,
                                                  ByVal newPassword As String, ByVal confirmPassword As String, ByRef msg As String, ByVal isTrEnabled As Boolean,
                                                  ByVal unusedFlag3 As Boolean, ByVal validateOnly As Boolean) As Boolean
            Return ValidateLoginAndPwdUpdateBoth(userId, oldPassword, newPassword, confirmPassword, "", "", "", "", "", "", msg, 0, False, False, validateOnly)
        End Function

        Public Sub Close()
        End Sub

        ' The message for the first rule the change breaks, or "" when it keeps them all.
        Private Shared Function CheckPassword(ByVal stored As Object, ByVal oldPassword As String, ByVal newPassword As String, ByVal confirmPassword As String) As String
            If oldPassword <> stored.ToString() Then Return "Old password is incorrect."
            If newPassword <> confirmPassword Then Return "New and confirm password do not match."
            If newPassword = oldPassword Then Return "New password must differ from the old password."
            If Not Regex.IsMatch(If(newPassword, ""), "^(?=.*[A-Za-z])(?=.*[0-9])[A-Za-z0-9]{8,15}$") Then
                Return "Password must be 8 to 15 letters and digits, with at least one letter and one digit."
            End If
            Return ""
        End Function

    End Class

End Namespace
