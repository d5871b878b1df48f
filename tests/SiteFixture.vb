Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

''' <summary>Starts the site with start.sh on free loopback ports for all the tests, and stops it.</summary>
Public Class SiteFixture
    Implements IDisposable

    Public ReadOnly Root As String
    Public ReadOnly BaseUrl As String
    Private ReadOnly site As Process

    Public Sub New()
        Root = AppContext.BaseDirectory
        ' Walks up from the test output folder, one parent at a time, until it reaches the folder
        ' holding start.sh.
        While Not File.Exists(Path.Combine(Root, "start.sh"))
            Root = Path.GetDirectoryName(Root)
        End While
        ' The site gets one free port and its FastCGI side gets another, both passed in through
        ' the environment.
        Dim port As Integer = FreePort()
        BaseUrl = "http://127.0.0.1:" & port & "/"
        Dim info As New ProcessStartInfo("bash", "start.sh") With {.WorkingDirectory = Root}
        info.Environment("PORT") = port.ToString()
        info.Environment("FCGI_PORT") = FreePort().ToString()
        site = Process.Start(info)
        Using client As New HttpClient()
            ' Polls Login.aspx every 500 ms for up to 240 tries, about two minutes. Refused
            ' connections surface as AggregateException from .Result and are swallowed so polling
            ' continues.
            For attempt As Integer = 1 To 240
                Try
                    If client.GetAsync(BaseUrl & "Login.aspx").Result.StatusCode = HttpStatusCode.OK Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using
        ' Stops the started process before throwing, so a failed start leaves nothing running.
        Dispose()
        Throw New TimeoutException("The site did not answer at " & BaseUrl)
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the OS choose a free port. The listener is stopped straight away so the site
        ' can bind it.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>The latest OTP that the OTP stand-in wrote to its outbox for the client.</summary>
    Public Function LatestOtp(ByVal clientId As String) As String
        Dim lines = File.ReadAllLines(Path.Combine(Root, "src", "App_Data", "otp-outbox.txt"))
        ' The spaces around " client=ID " keep client 1 from matching client=12. Last throws if no
        ' line matches.
        Return Regex.Match(lines.Last(Function(l) l.Contains(" client=" & clientId & " ")), "otp=(\d+)").Groups(1).Value
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends SIGTERM to the bash process, then waits up to 20 seconds for it to exit.
        Process.Start("kill", "-TERM " & site.Id).WaitForExit()
        site.WaitForExit(20000)
    End Sub

End Class
