Imports System.Net
Imports System.Text.RegularExpressions

' A page of a site on the web host (http://127.0.0.1:8080/), posted as a browser posts its form:
' with the page's hidden view state and event validation fields, the given fields and the button,
' and the cookies (the session's among them) that the site has set.
Public Class WebForm
    Public Url As String
    Public Html As String
    Public Location As String
    Public Cookies As CookieContainer

    Public Shared Function Open(page As String, Optional cookies As CookieContainer = Nothing) As WebForm
        Dim form = New WebForm With {.Url = "http://127.0.0.1:8080/" & page, .Cookies = If(cookies, New CookieContainer())}
        Return form.Send("GET", Nothing)
    End Function

    ' Connections open to the SQL Server stand-in on port 1433 (0599), as the machine's TCP table lists them.
    Public Shared Function StandInConnections() As Integer
        Return Regex.Matches(IO.File.ReadAllText("/proc/net/tcp"), "^\s*\d+: [0-9A-F]{8}:0599 [0-9A-F]{8}:[0-9A-F]{4} 01 ", RegexOptions.Multiline).Count
    End Function

    ' fields: "name=value"
    Public Function Post(button As String, ParamArray fields() As String) As WebForm
        Dim body As New List(Of String)
        For Each m As Match In Regex.Matches(Html, "name=""(__\w+)"" id=""__\w+"" value=""([^""]*)""")
            body.Add(m.Groups(1).Value & "=" & Uri.EscapeDataString(m.Groups(2).Value))
        Next
        For Each f In fields
            body.Add(f.Substring(0, f.IndexOf("="c)) & "=" & Uri.EscapeDataString(f.Substring(f.IndexOf("="c) + 1)))
        Next
        body.Add(button & "=" & button)
        Return Send("POST", String.Join("&", body))
    End Function

    Private Function Send(method As String, body As String) As WebForm
        Dim request = CType(WebRequest.Create(Url), HttpWebRequest)
        request.Method = method
        request.AllowAutoRedirect = False
        request.CookieContainer = Cookies
        If body IsNot Nothing Then
            request.ContentType = "application/x-www-form-urlencoded"
            Dim bytes = System.Text.Encoding.UTF8.GetBytes(body)
            Using s = request.GetRequestStream()
                s.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Using response = CType(request.GetResponse(), HttpWebResponse)
            Dim html = New IO.StreamReader(response.GetResponseStream()).ReadToEnd()
            Return New WebForm With {.Url = Url, .Cookies = Cookies, .Html = html, .Location = response.Headers("Location")}
        End Using
    End Function

    ' A label's text, a text box's value or a drop-down list's selected value, by id.
    Public Function Text(id As String) As String
        Dim m = Regex.Match(Html, "<span id=""" & id & """>([^<]*)<")
        If Not m.Success Then m = Regex.Match(Html, "<input [^>]*value=""([^""]*)""[^>]*id=""" & id & """")
        If Not m.Success Then m = Regex.Match(Regex.Match(Html, "<select name=""" & id & """[\s\S]*?</select>").Value, "selected=""selected"" value=""([^""]*)""")
        Return WebUtility.HtmlDecode(m.Groups(1).Value)
    End Function

    Public Function Disabled(id As String) As Boolean
        Return Regex.IsMatch(Html, "<input [^>]*disabled=""disabled""[^>]*id=""" & id & """")
    End Function
End Class
