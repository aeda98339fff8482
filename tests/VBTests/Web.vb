Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' Requests pages from the web host (webhost/, which test.sh starts) as a browser would.
''' </summary>
Module Web

    ''' <summary>
    ''' Holds one response: its numeric status, its Location header (Nothing when there is none) and
    ''' its whole body as text.
    ''' </summary>
    Class Reply
        Public Status As Integer
        Public Location As String
        Public Body As String
    End Class

    Function Send(ByVal url As String, Optional ByVal form As Dictionary(Of String, String) = Nothing) As Reply
        ' Each url is a path on localhost. Redirects are not followed, so tests can check a 302
        ' and its Location themselves.
        Dim req = CType(WebRequest.Create("http://localhost" & url), HttpWebRequest)
        req.AllowAutoRedirect = False
        If form IsNot Nothing Then
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            ' Each field is sent as percent-escaped key=value, and the pairs are joined by "&" and
            ' encoded as UTF-8. For example, the key "a b" with the value "c" becomes "a%20b=c".
            Dim data = Text.Encoding.UTF8.GetBytes(String.Join("&", form.Select(Function(f) Uri.EscapeDataString(f.Key) & "=" & Uri.EscapeDataString(f.Value))))
            Using s = req.GetRequestStream()
                s.Write(data, 0, data.Length)
            End Using
        End If
        Dim resp As HttpWebResponse
        Try
            resp = CType(req.GetResponse(), HttpWebResponse)
        Catch e As WebException When e.Response IsNot Nothing
            resp = CType(e.Response, HttpWebResponse)
        End Try
        Using resp
            Using reader As New StreamReader(resp.GetResponseStream())
                Return New Reply With {.Status = CInt(resp.StatusCode), .Location = resp.Headers("Location"), .Body = reader.ReadToEnd()}
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Gets the page, then posts it back with its hidden fields and the given name, value pairs.
    ''' </summary>
    Function PostBack(ByVal url As String, ByVal ParamArray fields() As String) As Reply
        Dim page = Send(url)
        Assert.Equal(200, page.Status)
        Dim form As New Dictionary(Of String, String)
        ' The pattern expects type, then name, then value, in that order; hidden fields written in
        ' another attribute order are not carried over. Values are HTML-decoded before they are
        ' sent back.
        For Each m As Match In Regex.Matches(page.Body, "<input type=""hidden"" name=""([^""]*)""[^>]*? value=""([^""]*)""")
            form(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        ' The fields are read in pairs, name then value, and a pair overwrites any hidden field of
        ' the same name.
        For i = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Return Send(url, form)
    End Function

    ''' <summary>
    ''' The text of each cell of the table with this id, row by row.
    ''' </summary>
    Function Table(ByVal body As String, ByVal id As String) As String()()
        ' The non-greedy match takes the first table with this id. With no such table the text is
        ' empty, and no rows come back.
        Dim t = Regex.Match(body, "<table[^>]* id=""" & id & """[^>]*>(.*?)</table>", RegexOptions.Singleline).Groups(1).Value
        Return Regex.Matches(t, "<tr[^>]*>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match)().Select(
            Function(r) Regex.Matches(r.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Cast(Of Match)().Select(
                Function(c) WebUtility.HtmlDecode(c.Groups(1).Value).Replace(ChrW(160), "")).ToArray()).ToArray()
    End Function

End Module
