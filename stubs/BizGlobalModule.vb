' Stand-in for the bank's OTP service (Pelravia.Bank.BizGlobalModule). Text messages cannot be sent
' here: each one-time password is appended as a line to an outbox file instead (OtpOutboxFile in
' web.config, relative to the site root).
Imports System.Configuration
Imports System.IO
Imports System.Security.Cryptography
Imports System.Web

Namespace Pelravia.Bank

    Public NotInheritable Class BizGlobalModule

        ' The latest code sent, by client id and purpose. A new code replaces the old one.
        Private Shared ReadOnly LatestOtps As New Dictionary(Of String, String)

        Public Shared Function SendOTP(ByVal clientId As String, ByVal purpose As Integer, ByVal unusedFlag As Integer) As String
            Dim bytes(3) As Byte
            Using random As New RNGCryptoServiceProvider()
                random.GetBytes(bytes)
            End Using
            Dim code As String = (BitConverter.ToUInt32(bytes, 0) Mod 1000000UI).ToString("000000")
            Dim outbox As String = Path.Combine(HttpRuntime.AppDomainAppPath, ConfigurationManager.AppSettings("OtpOutboxFile"))
            SyncLock LatestOtps
                LatestOtps(clientId & "|" & purpose) = code
                Directory.CreateDirectory(Path.GetDirectoryName(outbox))
                File.AppendAllText(outbox, String.Format("{0:s} client={1} purpose={2} otp={3}{4}", Date.Now, clientId, purpose, code, Environment.NewLine))
            End SyncLock
            Return "OTP has been sent to your registered mobile number."
        End Function

        ' True only for the latest code sent to that client for that purpose; the code is then used up.
        Public Shared Function ValidateOTP(ByVal clientId As String, ByVal otp As String, ByVal purpose As Integer, ByVal unusedText1 As String, ByVal unusedText2 As String,
                                           ByVal request As HttpRequest, ByVal unusedText3 As String, ByVal unusedText4 As String) As Boolean
            Dim key As String = clientId & "|" & purpose
            Dim code As String = Nothing
            SyncLock LatestOtps
                If LatestOtps.TryGetValue(key, code) AndAlso code = otp Then
                    LatestOtps.Remove(key)
                    Return True
                End If
            End SyncLock
            Return False
        End Function

    End Class

End Namespace
