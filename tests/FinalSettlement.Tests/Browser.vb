Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' Drives the page over HTTP as a browser would: cookies kept, redirects not followed, and the
''' form's hidden, text and textarea fields posted back with the changes a test makes.
''' </summary>
Public Class Browser
    Private ReadOnly client As HttpClient
    Public Url As String
    Public Html As String
    Public Form As New Dictionary(Of String, String)

    Public Sub New(ByVal baseUrl As String, Optional ByVal userCode As String = Nothing)
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(baseUrl)}
        If userCode IsNot Nothing Then client.GetAsync("/Login.aspx?UserCode=" & userCode & "&ReturnUrl=/").Wait()
    End Sub

    Public Function Open(ByVal address As String) As HttpResponseMessage
        Url = address
        Return Load(client.GetAsync(address).Result)
    End Function

    ''' <summary>Posts the form with the fields changed by "name=value" pairs.</summary>
    Public Function Post(ByVal ParamArray changes() As String) As HttpResponseMessage
        Dim fields As New Dictionary(Of String, String)(Form)
        For Each change As String In changes
            fields(change.Substring(0, change.IndexOf("="c))) = change.Substring(change.IndexOf("="c) + 1)
        Next
        Return Load(client.PostAsync(Url, New FormUrlEncodedContent(fields)).Result)
    End Function

    Private Function Load(ByVal response As HttpResponseMessage) As HttpResponseMessage
        Html = response.Content.ReadAsStringAsync().Result
        Form.Clear()
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim type As String = Attribute(input.Value, "type")
            If type = "hidden" OrElse type = "text" Then Form(Attribute(input.Value, "name")) = Attribute(input.Value, "value")
        Next
        For Each area As Match In Regex.Matches(Html, "<textarea[^>]*?name=""([^""]*)""(?:""[^""]*""|[^>""])*>(.*?)</textarea>", RegexOptions.Singleline)
            ' A browser drops the newline that opens a textarea's text.
            Form(WebUtility.HtmlDecode(area.Groups(1).Value)) = WebUtility.HtmlDecode(Regex.Replace(area.Groups(2).Value, "^\r?\n", ""))
        Next
        Return response
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\s" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>The messages that the page's script shows, as kind|message.</summary>
    Public Function Messages() As String()
        Return (From m As Match In Regex.Matches(Html, "ShowError\('(\w+)','([^']*)'\)") Select m.Groups(1).Value & "|" & m.Groups(2).Value.Trim()).ToArray()
    End Function

    ''' <summary>The receipt numbers that the grid lists, in order.</summary>
    Public Function Receipts() As String()
        Return (From m As Match In Regex.Matches(Html, "lnkRcNo[^>]*>([^<]*)</a>") Select m.Groups(1).Value).ToArray()
    End Function
End Class
