Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.Script.Serialization

' Drives the started site over HTTP as a browser does: the sign-in stand-in, the page, its full postbacks
' with the form's own fields (__VIEWSTATE and __EVENTVALIDATION among them) and its page method.
Public Class PageClient
    Public Const PagePath As String = "/PharmacyStore/QuotationSupplierWise.aspx"
    Private ReadOnly http As HttpClient
    Public Property Html As String
    Public Property Url As String
    Public Property Status As HttpStatusCode

    Public Sub New()
        http = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {
            .BaseAddress = New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080"))}
    End Sub

    Public Shared Function SignedIn(Optional userCode As String = "U1", Optional query As String = "") As PageClient
        Dim client As New PageClient
        client.Open(PagePath & query)
        client.Open("/Login.aspx?UserCode=" & userCode & "&UserName=Tester&HoCode=H1&StoreCounter=ST1&ReturnUrl=" & Uri.EscapeDataString(PagePath & query))
        Return client
    End Function

    Public Function Open(path As String) As String
        Return Read(http.GetAsync(path).Result)
    End Function

    Private Function Read(response As HttpResponseMessage) As String
        Url = response.RequestMessage.RequestUri.PathAndQuery
        Status = response.StatusCode
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    Private Shared Function Attrs(tag As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each m As Match In Regex.Matches(tag, "\s([\w:$-]+)=""([^""]*)""")
            result(m.Groups(1).Value) = HttpUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return result
    End Function

    ' What the browser would post from the current page: enabled inputs (not buttons), selects and textareas.
    Public Function Fields() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim a = Attrs(m.Value)
            If a.ContainsKey("name") AndAlso Not a.ContainsKey("disabled") AndAlso Not {"button", "submit", "image"}.Contains(If(a.ContainsKey("type"), a("type"), "")) Then
                result(a("name")) = If(a.ContainsKey("value"), a("value"), "")
            End If
        Next
        For Each m As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim a = Attrs(m.Groups(1).Value)
            If a.ContainsKey("disabled") Then Continue For
            Dim selected = Regex.Match(m.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not selected.Success Then selected = Regex.Match(m.Groups(2).Value, "value=""([^""]*)""")
            result(a("name")) = selected.Groups(1).Value
        Next
        For Each m As Match In Regex.Matches(Html, "<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            result(Attrs(m.Groups(1).Value)("name")) = HttpUtility.HtmlDecode(m.Groups(2).Value).Trim()
        Next
        Return result
    End Function

    Public Function Value(name As String) As String
        Dim v As String = Nothing
        Return If(Fields().TryGetValue(name, v), v, Nothing)
    End Function

    ' The full name of the entry (footer) line's field, e.g. Footer("txtRate") = "RptQuotationItems$ctl02$txtRate".
    Public Function Footer(field As String) As String
        Return Regex.Matches(Html, "name=""(RptQuotationItems\$ctl\d+\$" & field & ")""").Cast(Of Match)().Last().Groups(1).Value
    End Function

    ' The names of the item lines' field that are shown, in order.
    Public Function Rows(field As String) As List(Of String)
        Dim footerPrefix = Footer("imgAdd").Replace("imgAdd", "")
        Return Regex.Matches(Html, "name=""(RptQuotationItems\$ctl\d+\$" & field & ")""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).
            Where(Function(n) Not n.StartsWith(footerPrefix)).ToList()
    End Function

    ' Posts the form back as a click on target (an image button, or a control that calls __doPostBack), with changes as name, value pairs.
    Public Function Post(target As String, ParamArray changes() As String) As String
        Dim form = Fields()
        For i As Integer = 0 To changes.Length - 1 Step 2
            form(changes(i)) = changes(i + 1)
        Next
        If Regex.IsMatch(Html, "<input type=""image"" name=""" & Regex.Escape(target) & """") Then
            form(target & ".x") = "5"
            form(target & ".y") = "5"
        Else
            form("__EVENTTARGET") = target
        End If
        Return Read(http.PostAsync(Url, New FormUrlEncodedContent(form)).Result)
    End Function

    ' Calls the page method as the ScriptManager's PageMethods proxy does.
    Public Function LoadAjax(ParamArray pairs() As String) As String
        Dim paramData As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            paramData(pairs(i)) = pairs(i + 1)
        Next
        Dim json As New JavaScriptSerializer
        Dim body As New StringContent(json.Serialize(New With {paramData}), Encoding.UTF8, "application/json")
        Dim answer = http.PostAsync(PagePath & "/LoadAjax", body).Result.Content.ReadAsStringAsync().Result
        Return json.Deserialize(Of Dictionary(Of String, String))(answer)("d")
    End Function
End Class
