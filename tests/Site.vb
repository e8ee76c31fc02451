Imports System.Collections.Generic
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

' A browser's part in the page tests: one cookie session against the site that start.sh serves (PORT, else 8080).
Public Class Site
    Public Shared ReadOnly BaseUrl As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080")
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public Html As String
    Public Path As String

    Public Function [Get](ByVal relativeUrl As String) As String
        Return Send(_client.GetAsync(BaseUrl & relativeUrl).Result)
    End Function

    ' Posts the last page's form: its hidden inputs with their values, then values over them; to relativeUrl if given.
    Public Function Post(ByVal values As Dictionary(Of String, String), Optional ByVal relativeUrl As String = Nothing) As String
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input [^>]*type=""hidden""[^>]*>")
            Dim name As Match = Regex.Match(tag.Value, "name=""([^""]+)""")
            Dim value As Match = Regex.Match(tag.Value, "value=""([^""]*)""")
            If name.Success Then fields(name.Groups(1).Value) = If(value.Success, WebUtility.HtmlDecode(value.Groups(1).Value), "")
        Next
        For Each pair As KeyValuePair(Of String, String) In values
            fields(pair.Key) = pair.Value
        Next
        Return Send(_client.PostAsync(BaseUrl & If(relativeUrl, Path), New FormUrlEncodedContent(fields)).Result)
    End Function

    Private Function Send(ByVal response As HttpResponseMessage) As String
        Path = response.RequestMessage.RequestUri.PathAndQuery
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    Public Shared Function SignIn(ByVal user As String, ByVal password As String) As Site
        Dim browser As New Site()
        browser.Get("/MRD/Default.aspx")
        browser.Post(New Dictionary(Of String, String) From {{"txtUserName", user}, {"txtPassword", password}, {"btnLogin", "Sign in"}})
        Return browser
    End Function

    ' Runs SQL on the test database, as the tests that switch a setting need. (Once a test has made a web context,
    ' ConfigurationManager.ConnectionStrings no longer reads App.config; the exe configuration still does.)
    Public Shared Sub Execute(ByVal sql As String)
        Dim config = Global.System.Configuration.ConfigurationManager.OpenExeConfiguration(Global.System.Configuration.ConfigurationUserLevel.None)
        Using con As New Npgsql.NpgsqlConnection(config.ConnectionStrings.ConnectionStrings("MRD").ConnectionString)
            con.Open()
            Call New Npgsql.NpgsqlCommand(sql, con).ExecuteNonQuery()
        End Using
    End Sub
End Class
