Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' A browser's part for the screen's tests: signs in through the stand-in, reads the form's fields from the
''' page it was given and posts them back with an event target (a full postback; the server runs the same handlers).
''' </summary>
Public Class ScreenClient

    Public Const Site As String = "http://127.0.0.1:8080/"
    Public Const Screen As String = "Laundry/UniformCollectionORreturnWash.aspx"

    Private ReadOnly client As HttpClient
    Public Property Html As String
    Public ReadOnly Fields As New Dictionary(Of String, String)

    Public Sub New()
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(Site)}
    End Sub

    Public Shared Function SignedIn(Optional ByVal user As String = "tester", Optional ByVal hoCode As String = "HO1", Optional ByVal query As String = "") As ScreenClient
        Dim c As New ScreenClient
        c.Send(HttpMethod.Post, "Login.aspx", New Dictionary(Of String, String) From {{"UserCode", user}, {"HoCode", hoCode}})
        c.Send(HttpMethod.Get, Screen & query, Nothing)
        Return c
    End Function

    Public Function Send(ByVal method As HttpMethod, ByVal url As String, ByVal form As Dictionary(Of String, String)) As HttpResponseMessage
        Dim request As New HttpRequestMessage(method, url)
        If form IsNot Nothing Then request.Content = New FormUrlEncodedContent(form)
        Dim response As HttpResponseMessage = client.SendAsync(request).Result
        Html = response.Content.ReadAsStringAsync().Result
        ReadFields()
        Return response
    End Function

    ''' <summary>Posts the form back as the named control's click; an image button posts its coordinates.</summary>
    Public Sub Click(ByVal control As String, Optional ByVal values As Dictionary(Of String, String) = Nothing)
        Dim form As New Dictionary(Of String, String)(Fields)
        If values IsNot Nothing Then
            For Each kv In values
                form(kv.Key) = kv.Value
            Next
        End If
        Dim tag As String = Regex.Match(Html, "<input [^>]*name=""" & Regex.Escape(control) & """[^>]*>").Value
        Select Case Attr(tag, "type")
            Case "image"
                form(control & ".x") = "1"
                form(control & ".y") = "1"
            Case "submit"
                form(control) = Attr(tag, "value")
            Case Else
                form("__EVENTTARGET") = control
        End Select
        Dim response = Send(HttpMethod.Post, Screen, form)
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
    End Sub

    ''' <summary>The footer's field name: Mono names it rptItemSelection$ctlNN$name.</summary>
    Public Function Footer(ByVal name As String) As String
        Return Regex.Match(Html, "name=""(rptItemSelection\$ctl\d+\$" & name & ")""").Groups(1).Value
    End Function

    ''' <summary>Picks in the footer as its autocomplete does: each of dept, emp and item as "code|name".</summary>
    Public Sub FillFooter(ByVal dept As String, ByVal emp As String, ByVal item As String, ByVal received As String, ByVal returned As String)
        Dim boxes = {"txtDEPT", "txtEMP", "txtITEMS"}, codes = {"txtDEPThideList", "txtEMPhideList", "txtITEMhideList"}, picked = {dept, emp, item}
        For i As Integer = 0 To 2
            Dim codeAndName As String() = (picked(i) & "|").Split("|"c)
            Fields(Footer(codes(i))) = codeAndName(0)
            Fields(Footer(boxes(i))) = codeAndName(1)
        Next
        Fields(Footer("txtReceivedQTY")) = received
        Fields(Footer("txtReturnedQTY")) = returned
    End Sub

    ''' <summary>The footer filled, its QOH looked up (btnQoh), then the row added.</summary>
    Public Sub AddRow(ByVal dept As String, ByVal emp As String, ByVal item As String, ByVal received As String, ByVal returned As String)
        FillFooter(dept, emp, item, "", "")
        Click("btnQoh")
        FillFooter(dept, emp, item, received, returned)
        Click(Footer("imgAdd"))
    End Sub

    ''' <summary>The value a field is rendered with, disabled or not.</summary>
    Public Function ValueOf(ByVal name As String) As String
        Return Attr(Regex.Match(Html, "<[^>]*name=""" & Regex.Escape(name) & """[^>]*>").Value, "value")
    End Function

    ''' <summary>The search grid's rows: Doc# and the name of the row's edit button.</summary>
    Public Function GridRows() As Dictionary(Of Integer, String)
        Return Regex.Matches(Html, "<tr class=""grdItemStyle"">\s*<td[^>]*>(\d+)</td>.*?name=""(grdList\$ctl\d+\$imgEdit1)""", RegexOptions.Singleline).Cast(Of Match).ToDictionary(Function(m) CInt(m.Groups(1).Value), Function(m) m.Groups(2).Value)
    End Function

    ''' <summary>The messages of the scripts the page answered with: "title: message".</summary>
    Public Function Messages() As List(Of String)
        Return Regex.Matches(Html, "ShowError\('([^']*)','([^']*)'\)").Cast(Of Match).Select(Function(m) m.Groups(1).Value & ": " & m.Groups(2).Value).ToList()
    End Function

    ''' <summary>The item rows: SLno, department, employee, item, QOH, received, returned.</summary>
    Public Function Rows() As List(Of String)
        Return Regex.Matches(Html, "<tr class=""TableData"">(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match).Select(
            Function(m) String.Join("|", Regex.Replace(m.Groups(1).Value, "<[^>]+>", "").Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Trim()).Where(Function(s) s <> ""))).ToList()
    End Function

    Private Sub ReadFields()
        Fields.Clear()
        For Each m As Match In Regex.Matches(Html, "<input ([^>]*)>")
            Dim name = Attr(m.Value, "name"), type = Attr(m.Value, "type")
            If name <> "" AndAlso Not {"image", "button", "submit"}.Contains(type) AndAlso Not m.Value.Contains("disabled=") Then
                Fields(name) = Attr(m.Value, "value")
            End If
        Next
        For Each m As Match In Regex.Matches(Html, "<textarea ([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            Fields(Attr(m.Value, "name")) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        ' A select posts its selected option, or the first; an empty one posts nothing.
        For Each m As Match In Regex.Matches(Html, "<select ([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim selected As Match = Regex.Match(m.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not selected.Success Then selected = Regex.Match(m.Groups(2).Value, "<option value=""([^""]*)""")
            If selected.Success Then Fields(Attr(m.Value, "name")) = WebUtility.HtmlDecode(selected.Groups(1).Value)
        Next
    End Sub

    Private Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), "")
    End Function

End Class
