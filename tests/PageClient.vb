''' <summary>
''' Drives the running page over HTTP as a browser does: it keeps the session cookie and the
''' form's fields, and sends the UpdatePanel's partial postbacks.
''' </summary>
Public Class PageClient
    Public Shared ReadOnly SiteUrl As String = Environment.GetEnvironmentVariable("TEST_SITE_URL")
    Public Const PagePath As String = "/PharmacyStore/SupplierBillWiseInvoice.aspx"

    Private ReadOnly _http As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Private ReadOnly _fields As New Dictionary(Of String, String)

    ''' <summary>The final address of the last GET.</summary>
    Public Property LastUrl As Uri
    ''' <summary>The HTML of the whole page, or of UpdatePanel1 after a partial postback.</summary>
    Public Property Html As String
    ''' <summary>The startup scripts of the last partial postback.</summary>
    Public Property Scripts As New List(Of String)

    Public Function [Get](ByVal path As String) As HttpResponseMessage
        Dim response As HttpResponseMessage = _http.GetAsync(SiteUrl & path).Result
        LastUrl = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
        ReadInputs(Html)
        Return response
    End Function

    Public Sub SignIn(ByVal storeCounter As String)
        Dim form As New FormUrlEncodedContent({New KeyValuePair(Of String, String)("StoreCounter", storeCounter)})
        _http.PostAsync(SiteUrl & "/Account/SignIn.aspx", form).Result.EnsureSuccessStatusCode()
    End Sub

    Public Sub SetField(ByVal name As String, ByVal value As String)
        _fields(name) = value
    End Sub

    ''' <summary>What __doPostBack(target, '') sends from inside UpdatePanel1.</summary>
    Public Sub PartialPostBack(ByVal target As String)
        Dim form As New Dictionary(Of String, String)(_fields)
        form("ScriptManager1") = "UpdatePanel1|" & target
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = ""
        form("__ASYNCPOST") = "true"
        Dim request As New HttpRequestMessage(HttpMethod.Post, SiteUrl & PagePath) With {.Content = New FormUrlEncodedContent(form)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Dim delta As String = _http.SendAsync(request).Result.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
        Scripts.Clear()
        ' The answer is a run of length|type|id|content| parts.
        Dim position As Integer = 0
        While position < delta.Length
            Dim parts As String() = delta.Substring(position).Split({"|"c}, 4)
            Dim content As String = parts(3).Substring(0, CInt(parts(0)))
            position += parts(0).Length + parts(1).Length + parts(2).Length + 3 + content.Length + 1
            Select Case parts(1)
                Case "updatePanel" : Html = content : ReadInputs(content)
                Case "hiddenField" : _fields(parts(2)) = content
                Case "scriptStartupBlock" : Scripts.Add(content)
                Case "error" : Throw New InvalidOperationException(content)
            End Select
        End While
    End Sub

    Private Sub ReadInputs(ByVal html As String)
        For Each input As Match In Regex.Matches(html, "<input [^>]*>")
            Dim name As Match = Regex.Match(input.Value, "name=""([^""]*)""")
            Dim type As Match = Regex.Match(input.Value, "type=""([^""]*)""")
            If name.Success AndAlso type.Groups(1).Value <> "button" Then
                _fields(name.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
            End If
        Next
    End Sub

    ''' <summary>The data rows of the table with this id: each row's opening tag and cell texts.</summary>
    Public Function Rows(ByVal tableId As String) As List(Of KeyValuePair(Of String, String()))
        Dim table As String = Regex.Match(Html, "<table id=""" & tableId & """.*?</table>", RegexOptions.Singleline).Value
        Dim result As New List(Of KeyValuePair(Of String, String()))
        For Each row As Match In Regex.Matches(table, "(<tr[^>]*>)((?:(?!</tr>).)*<td.*?)</tr>", RegexOptions.Singleline)
            Dim cells As String() = (From cell As Match In Regex.Matches(row.Groups(2).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline)
                                     Select cell.Groups(1).Value.Trim()).ToArray()
            result.Add(New KeyValuePair(Of String, String())(row.Groups(1).Value, cells))
        Next
        Return result
    End Function
End Class
