Imports System.Net
Imports System.Net.Http
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

''' <summary>
''' Covers the sign-in gate. A client without a session is redirected, a refused sign-in leaves it
''' redirected, and a valid sign-in lets it reach the screen.
''' </summary>
Public Class SignInTests

    <Fact>
    Public Sub ARequestWithoutSessionIsSentToSignIn()
        ' A new ScreenClient holds no session. Both the screen and the lookup handler therefore
        ' answer 302 Found instead of content, and the redirect points at the sign-in page.
        Dim c As New ScreenClient
        Dim response = c.Send(HttpMethod.Get, ScreenClient.Screen, Nothing)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.Equal("/Login.aspx", response.Headers.Location.OriginalString)
        Assert.Equal(HttpStatusCode.Found, c.Send(HttpMethod.Get, "Laundry/LaundryLookup.ashx?type=DEPT&term=", Nothing).StatusCode)
    End Sub

    <Fact>
    Public Sub ABlankUserCodeIsRefused()
        Dim c As New ScreenClient
        ' A user code made only of spaces counts as blank. The follow-up GET still redirecting
        ' shows that the refusal created no session.
        c.Send(HttpMethod.Post, "Login.aspx", New Dictionary(Of String, String) From {{"UserCode", "  "}, {"HoCode", "HO1"}})
        Assert.Contains("Enter a user code.", c.Html)
        Assert.Equal(HttpStatusCode.Found, c.Send(HttpMethod.Get, ScreenClient.Screen, Nothing).StatusCode)
    End Sub

    <Fact>
    Public Sub AfterSigningInTheCallingPageOpensTheScreen()
        Dim c As New ScreenClient
        ' The client keeps the session from this post. The next GET of the screen returns 200 with
        ' the page heading, and the calling page hosts that screen in an iframe inside
        ' CallingPageDiv.
        c.Send(HttpMethod.Post, "Login.aspx", New Dictionary(Of String, String) From {{"UserCode", "tester"}, {"HoCode", "HO1"}})
        Assert.Contains("id=""CallingPageDiv""", c.Html)
        Assert.Contains("<iframe src=""" & ScreenClient.Screen & """", c.Html)
        Assert.Equal(HttpStatusCode.OK, c.Send(HttpMethod.Get, ScreenClient.Screen, Nothing).StatusCode)
        Assert.Contains("Uniform Collection/Return for Washing", c.Html)
    End Sub

End Class

Public Class ScreenTests

    ''' <summary>
    ''' The business layer serves as the reference for expected values. QOH figures, next document
    ''' numbers and search results are read from it, so the assertions do not hardcode database
    ''' contents.
    ''' </summary>
    Private ReadOnly objlnr As New LaundryBLL

    Friend Shared Function Execute(ByVal sql As String, Optional ByVal docNo As Integer = 0) As Object
        Using con As New NpgsqlConnection(System.Configuration.ConfigurationManager.AppSettings("LaundryConnection")), cmd As New NpgsqlCommand(sql, con)
            con.Open()
            cmd.Parameters.AddWithValue("docno", docNo)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Saves a document through the screen: Anna Joseph, issued one more scrub trouser, hands it in.</summary>
    Private Function SavedDocument(ByVal refDate As String, ByVal remarks As String) As Integer
        ' Before one unit is handed in below, the issued quantity for this employee and item is
        ' raised by one. Repeated calls from different tests therefore each start with one more
        ' unit issued.
        Execute("UPDATE LD_UNIFORM_ISSUE SET UIS_QTY = UIS_QTY + 1 WHERE UIS_EMP = 'E001' AND UIS_ITEM = 'U02'")
        ' The number is read before saving and returned as the saved document's number. This
        ' relies on the save taking exactly that next number, with no other save in between.
        Dim docNo As Integer = objlnr.GetNextDocNoUnfrmCollectionWashing(5)
        Dim c = ScreenClient.SignedIn()
        c.AddRow("D01|Nursing", "E001|Anna Joseph", "U02|Scrub Trouser", "1", "")
        c.Click("cmdSave", New Dictionary(Of String, String) From {{"txtDate", refDate}, {"txtRemarks", remarks}})
        ' A successful save reports only the info message and also empties the grid.
        Assert.Equal({"Info: Data saved successfully"}, c.Messages())
        Assert.Empty(c.Rows())
        Return docNo
    End Function

    ''' <summary>The list's edit button posts the whole page (not UpdatePanel1 alone), as a browser then renders the cancel settings.</summary>
    Private Shared Function OpenedFromList(ByVal docNo As Integer) As ScreenClient
        Dim c = ScreenClient.SignedIn()
        c.Click("cmdSearch")
        ' The regex captures the third array passed to _updateControls, which lists the controls
        ' that post the whole page. The edit button's name must appear there, quoted. GridRows
        ' maps each listed document number to the control name clicked to open it.
        Assert.Contains("'" & c.GridRows()(docNo) & "'", Text.RegularExpressions.Regex.Match(c.Html, "_updateControls\(\[[^\]]*\], \[[^\]]*\], \[([^\]]*)\]").Groups(1).Value)
        c.Click(c.GridRows()(docNo))
        Return c
    End Function

    <Fact>
    Public Sub OpeningANewDocumentShowsTheEntryWithAnEmptyGrid()
        Dim c = ScreenClient.SignedIn()
        ' A new document shows the entry fields and a populated footer, but none of the search
        ' panel's fields.
        Assert.True(c.Fields.ContainsKey("txtDate"))
        Assert.True(c.Fields.ContainsKey("txtRemarks"))
        Assert.NotEqual("", c.Footer("txtDEPT"))
        Assert.False(c.Fields.ContainsKey("txtDocNoSearch"))
        Assert.Empty(c.Rows())
    End Sub

    <Fact>
    Public Sub QohLookupFillsTheLaundrysQohAndTheEmployeesHolding()
        Dim c = ScreenClient.SignedIn()
        c.FillFooter("D01|Nursing", "E002|Ravi Kumar", "U04|Lab Coat", "", "")
        ' FillFooter takes "code|name" pairs. The QOH button fills the laundry QOH and the hidden
        ' employee holding, which must equal GetQoh and GetEmployeeQoh for the same item,
        ' department and employee codes.
        c.Click("btnQoh")
        Assert.Equal(objlnr.GetQoh("U04", "D01", "E002").ToString(), c.ValueOf(c.Footer("TXTQOH")))
        Assert.Equal(objlnr.GetEmployeeQoh("U04", "D01", "E002").ToString(), c.ValueOf(c.Footer("hidEmpQoh")))
    End Sub

    <Fact>
    Public Sub AddingARowPutsItInTheGrid()
        Dim c = ScreenClient.SignedIn()
        ' QOH is read before adding because each rendered row embeds it. Rows read as
        ' serial|department|employee|item|QOH|received|returned.
        Dim qoh As Decimal = objlnr.GetQoh("U03", "D02", "E003")
        c.AddRow("D02|Housekeeping", "E003|Maria Thomas", "U03|Apron", "1", "")
        Assert.Empty(c.Messages())
        Assert.Equal({"1|Housekeeping|Maria Thomas|Apron|" & qoh & "|1|0"}, c.Rows())
        ' After a successful add, the hidden department code in the footer is reset to empty.
        Assert.Equal("", c.Fields(c.Footer("txtDEPThideList")))
    End Sub

    ''' <summary>
    ''' Each case leaves one thing wrong, and Single proves only one warning is shown per attempt.
    ''' The excess-received case is matched by prefix only, because its message continues past the
    ''' fixed text.
    ''' </summary>
    <Theory>
    <InlineData("", "", "", "1", "", "Warning: Department Name cannot be blank")>
    <InlineData("D01|Nursing", "", "", "1", "", "Warning: Employee Name cannot be blank")>
    <InlineData("D01|Nursing", "E001|Anna Joseph", "", "1", "", "Warning: Item Name cannot be blank")>
    <InlineData("D01|Nursing", "E001|Anna Joseph", "U01|Scrub Top", "", "", "Warning: Please Enter Either Received Qty Or Returned Qty")>
    <InlineData("D01|Nursing", "E001|Anna Joseph", "U01|Scrub Top", "999", "", "Warning: Returned Quantity should be Less than ")>
    <InlineData("D01|Nursing", "E001|Anna Joseph", "U01|Scrub Top", "", "999", "Warning: Returned Quantity should be Less than QOH")>
    Public Sub AddRowRefusesAnIncompleteOrExcessiveRow(ByVal dept As String, ByVal emp As String, ByVal item As String, ByVal received As String, ByVal returned As String, ByVal message As String)
        Dim c = ScreenClient.SignedIn()
        c.AddRow(dept, emp, item, received, returned)
        Assert.StartsWith(message, c.Messages().Single())
        Assert.Empty(c.Rows())
    End Sub

    <Fact>
    Public Sub AddRowRefusesAnItemAlreadyAdded()
        Dim c = ScreenClient.SignedIn()
        c.AddRow("D01|Nursing", "E001|Anna Joseph", "U02|Scrub Trouser", "1", "")
        ' A second row with the same department, employee and item is refused with a warning, and
        ' the grid keeps one row.
        c.AddRow("D01|Nursing", "E001|Anna Joseph", "U02|Scrub Trouser", "1", "")
        Assert.Equal({"Warning: Item already added"}, c.Messages())
        Assert.Single(c.Rows())
    End Sub

    <Fact>
    Public Sub ReceivedQtyIsMandatoryWhenTheSettingSaysSo()
        ' Inserting this row makes received quantity mandatory for the screen. The Finally deletes
        ' every MANDATORY_FIELDS row for module LD, so later tests see the default whether or not
        ' the assertions pass.
        Execute("INSERT INTO MANDATORY_FIELDS VALUES ('LD', 'UNIFORM WASHING', 'ReceivedQTY')")
        Try
            Dim c = ScreenClient.SignedIn()
            Assert.Contains("$('#rptItemSelection_txtReceivedQTY').addClass('Mandatory');", c.Html)
            ' With the setting on, a blank received quantity is refused even when returned is
            ' filled. A zero received quantity is refused with its own message.
            c.AddRow("D01|Nursing", "E001|Anna Joseph", "U01|Scrub Top", "", "1")
            Assert.Equal({"Warning: Item Quantity cannot be blank"}, c.Messages())
            c.AddRow("D01|Nursing", "E001|Anna Joseph", "U01|Scrub Top", "0", "1")
            Assert.Equal({"Warning: Quantity should not be zero"}, c.Messages())
        Finally
            Execute("DELETE FROM MANDATORY_FIELDS WHERE MDC_MODULE = 'LD'")
        End Try
        ' A page opened after the delete marks nothing mandatory. The setting is therefore read
        ' when the page is built, not kept from earlier.
        Dim withoutSetting = ScreenClient.SignedIn()
        Assert.DoesNotContain("addClass('Mandatory')", withoutSetting.Html)
    End Sub

    <Fact>
    Public Sub EditRowLoadsTheFooterAndAddRowWritesItBackThenDeleteRowRenumbers()
        Dim c = ScreenClient.SignedIn()
        c.AddRow("D01|Nursing", "E001|Anna Joseph", "U02|Scrub Trouser", "1", "")
        c.AddRow("D02|Housekeeping", "E003|Maria Thomas", "U03|Apron", "2", "")
        ' ctl01 is the first grid row. Editing it copies its values into the footer, puts its
        ' serial in hidFootItemSlno and sets hdnMode to E.
        c.Click("rptItemSelection$ctl01$imgEdit")
        Assert.Equal("Anna Joseph", c.Fields(c.Footer("txtEMP")))
        Assert.Equal("E001", c.Fields(c.Footer("txtEMPhideList")))
        Assert.Equal("1", c.Fields(c.Footer("txtReceivedQTY")))
        Assert.Equal("1", c.Fields(c.Footer("hidFootItemSlno")))
        Assert.Equal("E", c.Fields("hdnMode"))

        c.Fields(c.Footer("txtReceivedQTY")) = "2"
        ' In edit mode, adding replaces the edited row instead of appending. The count stays at
        ' two and the first row now shows a received quantity of 2.
        c.Click(c.Footer("imgAdd"))
        Assert.Equal(2, c.Rows().Count)
        Assert.EndsWith("|Anna Joseph|Scrub Trouser|" & objlnr.GetQoh("U02", "D01", "E001") & "|2|0", c.Rows()(0))

        ' Deleting the first row leaves one row, renumbered to serial 1.
        c.Click("rptItemSelection$ctl01$imgDelete")
        Assert.Equal({"1|Housekeeping|Maria Thomas|Apron|" & objlnr.GetQoh("U03", "D02", "E003") & "|2|0"}, c.Rows())
    End Sub

    <Fact>
    Public Sub ClearRowAnswersWithTheScriptThatEmptiesTheFooter()
        Dim c = ScreenClient.SignedIn()
        c.FillFooter("D01|Nursing", "", "", "3", "")
        ' Clear answers with client script that empties each footer input. Only the department and
        ' received-quantity statements are checked.
        c.Click(c.Footer("imgClear"))
        Assert.Contains("$('#rptItemSelection_txtDEPT').val('');", c.Html)
        Assert.Contains("$('#rptItemSelection_txtReceivedQTY').val('');", c.Html)
    End Sub

    <Fact>
    Public Sub SavingAddsTheFooterRowFirstAndStopsWhenTheRowIsRefused()
        ' Both items are raised for every employee holding them, so each of the two rows saved
        ' below has a unit available.
        Execute("UPDATE LD_UNIFORM_ISSUE SET UIS_QTY = UIS_QTY + 1 WHERE UIS_ITEM IN ('U02', 'U03')")
        Dim docNo As Integer = objlnr.GetNextDocNoUnfrmCollectionWashing(5)
        Dim c = ScreenClient.SignedIn()
        c.AddRow("D01|Nursing", "E001|Anna Joseph", "U02|Scrub Trouser", "1", "")
        c.FillFooter("D02|Housekeeping", "", "U03|Apron", "1", "")
        ' Saving with a filled footer first tries to add the footer row. Its refusal stops the
        ' save, leaving one grid row and no header under the predicted number.
        c.Click("cmdSave", New Dictionary(Of String, String) From {{"txtDate", "12/06/2026"}})
        Assert.Equal({"Warning: Employee Name cannot be blank"}, c.Messages())
        Assert.Single(c.Rows())
        Assert.Equal(0, objlnr.GetHeaderSearchResult(docNo, "uniformCollectionWashing").Rows.Count)

        c.FillFooter("D02|Housekeeping", "E003|Maria Thomas", "U03|Apron", "", "")
        c.Click("btnQoh")
        c.FillFooter("D02|Housekeeping", "E003|Maria Thomas", "U03|Apron", "1", "")
        c.Click("cmdSave")
        Assert.Equal({"Info: Data saved successfully"}, c.Messages())
        ' The second save adds the footer row and then saves both rows under the predicted number.
        ' DateTime.MinValue is passed for both dates.
        Assert.Equal(2, objlnr.GetDtlsSearchResult(docNo, "uniformCollectionWashing", DateTime.MinValue, DateTime.MinValue).Rows.Count)
    End Sub

    <Fact>
    Public Sub SavingNeedsDateAndItems()
        Dim c = ScreenClient.SignedIn()
        c.Click("cmdSave")
        ' Both warnings are reported together from a single save, the date warning first.
        Assert.Equal({"Warning: Reference Date cannot be blank", "Warning: Cannot be proceed since items not included"}, c.Messages())
    End Sub

    <Fact>
    Public Sub SavedDocumentTakesTheNextNumberAndIsFoundBySearch()
        ' A random suffix makes the remark unique, so a search on it can match only this document.
        ' The quote checks that the text is stored and returned unchanged.
        Dim remarks As String = "Ward 'C' " & Guid.NewGuid().ToString("N")
        Dim docNo As Integer = SavedDocument("05/06/2026", remarks)
        Assert.Equal(remarks, objlnr.GetHeaderSearchResult(docNo, "uniformCollectionWashing").Rows(0)("UCWC_REMARKS"))

        Dim c = ScreenClient.SignedIn()
        c.Click("cmdSearch")
        Assert.Contains(docNo, c.GridRows().Keys)
        Assert.Contains("SetDatatableGrid();", c.Html)
        ' Substring(9) drops the nine-character "Ward 'C' " prefix, leaving only the suffix.
        ' Uppercasing it shows that the remarks search matches part of the text regardless of
        ' case.
        c.Click("btnSearch", New Dictionary(Of String, String) From {{"txtRemarksSearch", remarks.Substring(9).ToUpper()}})
        Assert.Equal({docNo}, c.GridRows().Keys)
        ' Close leaves the search panel and returns to the entry fields.
        c.Click("btnClose")
        Assert.True(c.Fields.ContainsKey("txtDate"))
    End Sub

    <Fact>
    Public Sub SearchFiltersByReferenceAndEntryDate()
        Dim docNo As Integer = SavedDocument("07/06/2026", "")
        Dim c = ScreenClient.SignedIn()
        c.Click("cmdSearch")
        ' Reference date and entry date both filter, with the entry date given as today in
        ' dd/MM/yyyy. An entry date in another format is answered with an error instead of being
        ' ignored.
        c.Click("btnSearch", New Dictionary(Of String, String) From {{"txtDateSearch", "07/06/2026"}, {"txtEntryDate", Today.ToString("dd/MM/yyyy")}})
        Assert.Contains(docNo, c.GridRows().Keys)
        c.Click("btnSearch", New Dictionary(Of String, String) From {{"txtDateSearch", "08/06/2026"}, {"txtEntryDate", ""}})
        Assert.DoesNotContain(docNo, c.GridRows().Keys)
        c.Click("btnSearch", New Dictionary(Of String, String) From {{"txtDateSearch", ""}, {"txtEntryDate", "2026-06-07"}})
        Assert.Equal({"Error: Invalid Transaction Date"}, c.Messages())
    End Sub

    <Fact>
    Public Sub ASavedDocumentOpensFromTheListAndByUrl()
        Dim docNo As Integer = SavedDocument("09/06/2026", "opened")
        Dim c = OpenedFromList(docNo)
        Assert.Equal("09/06/2026", c.Fields("txtDate"))
        Assert.Equal("opened", c.Fields("txtRemarks"))
        Assert.Equal(docNo.ToString(), c.ValueOf("txtDocNo"))
        ' A saved document opens with its date field disabled by script on page load.
        Assert.Contains("$(document).ready(function() {   $('#txtDate').attr('disabled', 'disabled');", c.Html)
        Assert.Equal({"1|Nursing|Anna Joseph|Scrub Trouser|" & objlnr.GetQoh("U02", "D01", "E001") & "|1|0"}, c.Rows())

        ' Opening by the DoctrNo query gives the same rows as opening from the list. It sets
        ' hdnEnableCancelfromMaster to Y and renders the reason options.
        Dim byUrl = ScreenClient.SignedIn(query:="?DoctrNo=" & docNo)
        Assert.Equal(c.Rows(), byUrl.Rows())
        Assert.Equal("Y", byUrl.Fields("hdnEnableCancelfromMaster"))
        Assert.Contains("<option value=""R02"">Wrong employee</option>", byUrl.Html)
    End Sub

    ''' <summary>
    ''' The HO code decides how the reason is given. HO1 picks from ddlRemarks and the stored remark
    ''' is the option's text; HO2 types a remark that is stored as entered.
    ''' </summary>
    <Theory>
    <InlineData("HO1", "ddlRemarks", "R02", "Wrong employee")>
    <InlineData("HO2", "txtCancellationRemark", "Torn while washing", "Torn while washing")>
    Public Sub CancellingTakesTheReasonTheHoUses(ByVal hoCode As String, ByVal field As String, ByVal value As String, ByVal remark As String)
        Dim docNo As Integer = SavedDocument("10/06/2026", "")
        Dim c = ScreenClient.SignedIn("canceller", hoCode, "?DoctrNo=" & docNo)
        c.Click("CancelConfirm", New Dictionary(Of String, String) From {{field, value}})
        Assert.Equal({"Informtion: Uniform Request Cancelled"}, c.Messages())
        Assert.Contains("window.parent.$('#CallingPageDiv').dialog('close');", c.Html)
        ' A cancelled document drops out of the search grid. The cancelling user and the remark
        ' are stored on the header and read back joined by a slash.
        Assert.Equal(0, objlnr.GetSearchGridUniformCollectionWashing(New DateTime, New DateTime, "", docNo).Rows.Count)
        Assert.Equal("canceller/" & remark, Execute("SELECT UCWC_CANCEL_USER || '/' || UCWC_CANCEL_REMARKS FROM LD_UNIFORM_WASH_HDR WHERE UCWN_SERIAL = @docno", docNo))

        ' A second cancel of the same document is refused with an error.
        c.Click("CancelConfirm", New Dictionary(Of String, String) From {{field, value}})
        Assert.Equal({"Error: Unable to  Cancel  Uniform Request"}, c.Messages())
    End Sub

    <Fact>
    Public Sub ADocumentOpenedFromTheListIsCancelledWithAListedReason()
        Dim docNo As Integer = SavedDocument("11/06/2026", "")
        Dim c = OpenedFromList(docNo)
        c.Click("CancelConfirm", New Dictionary(Of String, String) From {{"ddlRemarks", "R03"}})
        Assert.Equal({"Informtion: Uniform Request Cancelled"}, c.Messages())
        ' The stored user is "tester", the code that SignedIn uses by default. The reason is
        ' stored as the option's text, not its code.
        Assert.Equal("tester/Duplicate entry", Execute("SELECT UCWC_CANCEL_USER || '/' || UCWC_CANCEL_REMARKS FROM LD_UNIFORM_WASH_HDR WHERE UCWN_SERIAL = @docno", docNo))
    End Sub

    <Fact>
    Public Sub CancellingWithoutAReasonIsRefused()
        Dim docNo As Integer = SavedDocument("11/06/2026", "")
        ' One call copies the reason table aside and empties it, so no reason can be chosen. The
        ' Finally restores the table, and the document is still listed afterwards.
        Execute("CREATE TABLE KEPT_CANCEL_REASON AS SELECT * FROM LD_CANCEL_REASON; DELETE FROM LD_CANCEL_REASON")
        Try
            Dim c = OpenedFromList(docNo)
            c.Click("CancelConfirm")
            Assert.Equal({"Error: Please select a Reason"}, c.Messages())
        Finally
            Execute("INSERT INTO LD_CANCEL_REASON SELECT * FROM KEPT_CANCEL_REASON; DROP TABLE KEPT_CANCEL_REASON")
        End Try
        Assert.Single(objlnr.GetSearchGridUniformCollectionWashing(New DateTime, New DateTime, "", docNo).Rows)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheScreenAndCloseClosesTheCallingDialog()
        Dim c = ScreenClient.SignedIn()
        c.AddRow("D01|Nursing", "E001|Anna Joseph", "U02|Scrub Trouser", "1", "")
        ' Clear empties the grid, remarks and date, then returns the focus script. Close returns
        ' script that closes the parent page's dialog.
        c.Click("cmdClear", New Dictionary(Of String, String) From {{"txtRemarks", "to be cleared"}, {"txtDate", "01/06/2026"}})
        Assert.Empty(c.Rows())
        Assert.Equal("", c.Fields("txtRemarks"))
        Assert.Equal("", c.Fields("txtDate"))
        Assert.Contains("forFocusingCursor();", c.Html)
        c.Click("cmdClose")
        Assert.Contains("window.parent.$('#CallingPageDiv').dialog('close');", c.Html)
    End Sub

    <Fact>
    Public Sub LookupAnswersDepartmentsEmployeesOfADepartmentAndItems()
        Dim c = ScreenClient.SignedIn()
        ' The department term matches part of the name regardless of case. Employees are limited
        ' to the given department, and item codes are sorted before comparing, so their order is
        ' not asserted.
        c.Send(HttpMethod.Get, "Laundry/LaundryLookup.ashx?type=DEPT&term=KEEP", Nothing)
        Assert.Equal("[{""label"":""Housekeeping"",""value"":""Housekeeping"",""code"":""D02""}]", c.Html)
        c.Send(HttpMethod.Get, "Laundry/LaundryLookup.ashx?type=EMP&dept=D01&term=a", Nothing)
        Assert.Equal("[{""label"":""Anna Joseph"",""value"":""Anna Joseph"",""code"":""E001""},{""label"":""Ravi Kumar"",""value"":""Ravi Kumar"",""code"":""E002""}]", c.Html)
        c.Send(HttpMethod.Get, "Laundry/LaundryLookup.ashx?type=ITEM&term=scrub", Nothing)
        Assert.Equal({"U01", "U02"}, Text.RegularExpressions.Regex.Matches(c.Html, """code"":""(\w+)""").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value).OrderBy(Function(s) s))
    End Sub

End Class
