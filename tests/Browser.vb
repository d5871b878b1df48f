Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' A small client for the site: keeps cookies, follows redirects, and posts the page's hidden fields
''' (__VIEWSTATE, __EVENTVALIDATION, __EVENTTARGET and the password copies) back with a Chrome user agent.
''' </summary>
Public Class Browser

    Private ReadOnly site As SiteFixture
    Private ReadOnly client As HttpClient
    Public Html As String
    Public Url As Uri

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
        client.DefaultRequestHeaders.UserAgent.ParseAdd("Mozilla/5.0 (X11; Linux x86_64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/120.0 Safari/537.36")
    End Sub

    Public Sub Open(ByVal page As String)
        Take(client.GetAsync(site.BaseUrl & page).Result)
    End Sub

    ''' <summary>Posts the form back with the fields given as name, value pairs.</summary>
    Public Sub Post(ByVal ParamArray fields() As String)
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input[^>]*type=""hidden""[^>]*>")
            form(Regex.Match(input.Value, "name=""([^""]*)""").Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Take(client.PostAsync(Url, New FormUrlEncodedContent(form)).Result)
    End Sub

    Public Sub SignIn(ByVal loginName As String, ByVal password As String)
        Open("Login.aspx")
        Post("uxLoginName", loginName, "uxPassword", password, "uxSignIn", "Sign in")
    End Sub

    ''' <summary>The message board's text, or Nothing when the board is not shown.</summary>
    Public ReadOnly Property Board As String
        Get
            Dim m As Match = Regex.Match(Html, "<span id=""uxMessageBoard"">([^<]*)</span>")
            Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
        End Get
    End Property

    ''' <summary>The rendered tag of the element with that id, or Nothing when it is not rendered.</summary>
    Public Function Tag(ByVal id As String) As String
        Dim m As Match = Regex.Match(Html, "<[a-z0-9]+ [^>]*id=""" & id & """[^>]*>")
        Return If(m.Success, m.Value, Nothing)
    End Function

    Private Sub Take(ByVal response As HttpResponseMessage)
        Html = response.Content.ReadAsStringAsync().Result
        Url = response.RequestMessage.RequestUri
    End Sub

End Class
