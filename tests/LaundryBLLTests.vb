Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests run against a live database and its seeded codes and names. They only read values
''' from before each step and compare against them, because earlier runs leave data behind.
''' </summary>
Public Class LaundryBLLTests

    Private ReadOnly objlnr As New LaundryBLL

    Private Function NewDocument(ByVal refDate As DateTime, ByVal remarks As String, ByVal ParamArray rows()() As Object) As LLuniformCollectionWashingDtoMain
        ' 5 is the same value as DocTypeUniformWashing. The serial is only read, so it stays valid
        ' until some other save uses it.
        Dim dto As New LLuniformCollectionWashingDtoMain With {.SerialNo = objlnr.GetNextDocNoUnfrmCollectionWashing(5), .ReferenceDate = refDate, .Remarks = remarks, .User = "tester", .MhCode = "HO1", .ItemList = New List(Of LLuniformCollectionWashingDtoDTL)}
        dto.ReferenceNo = dto.SerialNo
        For Each row As Object() In rows
            ' Each row array is department, employee, item, received, returned. ListingNo counts
            ' 1, 2 and so on, in the order the rows are given.
            dto.ItemList.Add(New LLuniformCollectionWashingDtoDTL With {.serialNo = dto.SerialNo, .ListingNo = dto.ItemList.Count + 1, .Department = row(0), .Employee = row(1), .Item = row(2), .Received_QTY = row(3), .Returned_QTY = row(4), .MhCode = "HO1"})
        Next
        Return dto
    End Function

    <Fact>
    Public Sub SavedDocumentIsReadBackWithItsRowsAndTheNumberAdvances()
        ' The doubled quotes imitate the page's SQL escaping. The save stores them single, as the
        ' assertion on the remarks shows.
        Dim dto = NewDocument(New DateTime(2026, 3, 4), "Ward ''B'' linen", New Object() {"D01", "E001", "U01", 2D, 0D}, New Object() {"D01", "E002", "U04", 1D, 0D})
        Assert.True(objlnr.SaveLLuniformCollectionWashing(dto))
        ' Inserting a new header moved the counter to this serial.
        Assert.Equal(dto.SerialNo + 1, objlnr.GetNextDocNoUnfrmCollectionWashing(5))

        Dim dtHead As DataTable = objlnr.GetHeaderSearchResult(dto.SerialNo, "uniformCollectionWashing")
        Assert.Equal(New DateTime(2026, 3, 4), CDate(dtHead.Rows(0)("UCWD_REFDATE")))
        Assert.Equal("Ward 'B' linen", dtHead.Rows(0)("UCWC_REMARKS"))
        Dim dtDtls As DataTable = objlnr.GetDtlsSearchResult(dto.SerialNo, "uniformCollectionWashing", DateTime.MinValue, DateTime.MinValue)
        Assert.Equal(2, dtDtls.Rows.Count)
        ' Index 1 is the row with ListingNo 2, because the rows come back ordered by that number.
        Assert.Equal("Ravi Kumar", dtDtls.Rows(1)("EmpName"))
        Assert.Equal("Lab Coat", dtDtls.Rows(1)("ItemName"))
        Assert.Equal("Nursing", dtDtls.Rows(1)("DeptName"))
        Assert.Equal(1D, CDec(dtDtls.Rows(1)("ReceivedQty")))
        ' A lower bound one day after the reference date excludes the document, while the
        ' inclusive range that ends on it keeps both rows.
        Assert.Equal(0, objlnr.GetDtlsSearchResult(dto.SerialNo, "uniformCollectionWashing", New DateTime(2026, 3, 5), DateTime.MinValue).Rows.Count)
        Assert.Equal(2, objlnr.GetDtlsSearchResult(dto.SerialNo, "uniformCollectionWashing", New DateTime(2026, 3, 1), New DateTime(2026, 3, 4)).Rows.Count)
    End Sub

    <Fact>
    Public Sub SavingAnExistingSerialReplacesItsHeaderAndRows()
        Dim dto = NewDocument(New DateTime(2026, 3, 4), "first", New Object() {"D01", "E001", "U01", 1D, 0D}, New Object() {"D01", "E001", "U02", 1D, 0D})
        Assert.True(objlnr.SaveLLuniformCollectionWashing(dto))
        Dim changed = NewDocument(New DateTime(2026, 3, 6), "changed", New Object() {"D02", "E003", "U03", 3D, 0D})
        ' Reusing the serial makes the second save take the update path.
        changed.SerialNo = dto.SerialNo
        Assert.True(objlnr.SaveLLuniformCollectionWashing(changed))

        Assert.Equal("changed", objlnr.GetHeaderSearchResult(dto.SerialNo, "uniformCollectionWashing").Rows(0)("UCWC_REMARKS"))
        Dim dtDtls As DataTable = objlnr.GetDtlsSearchResult(dto.SerialNo, "uniformCollectionWashing", DateTime.MinValue, DateTime.MinValue)
        ' Single proves that the first version's two rows were deleted, not merged.
        Assert.Equal("E003", dtDtls.Rows.Cast(Of DataRow).Single()("EmpCode"))
        ' An edit does not move the counter.
        Assert.Equal(dto.SerialNo + 1, objlnr.GetNextDocNoUnfrmCollectionWashing(5))
    End Sub

    <Fact>
    Public Sub QohAndEmployeeHoldingFollowReceiveReturnAndCancel()
        Dim laundryBefore As Decimal = objlnr.GetQoh("U03", "D03", "E004")
        Dim heldBefore As Decimal = objlnr.GetEmployeeQoh("U03", "D03", "E004")
        Dim received = NewDocument(Today, "", New Object() {"D03", "E004", "U03", 4D, 0D})
        Assert.True(objlnr.SaveLLuniformCollectionWashing(received))
        ' Receiving 4 raises the laundry figure by 4 and lowers the held figure by 4, since held
        ' is issued minus laundry.
        Assert.Equal(laundryBefore + 4, objlnr.GetQoh("U03", "D03", "E004"))
        Assert.Equal(heldBefore - 4, objlnr.GetEmployeeQoh("U03", "D03", "E004"))

        Dim returned = NewDocument(Today, "", New Object() {"D03", "E004", "U03", 0D, 3D})
        Assert.True(objlnr.SaveLLuniformCollectionWashing(returned))
        ' A return of 3 leaves the net at 1. The same employee under another department counts
        ' separately.
        Assert.Equal(laundryBefore + 1, objlnr.GetQoh("U03", "D03", "E004"))
        Assert.Equal(0D, objlnr.GetQoh("U03", "D02", "E004"))

        Assert.True(objlnr.CancelLaundryRequest(received.SerialNo, "tester", "Entered by mistake"))
        ' Cancelling the receipt leaves only the return counted, so −3 against the starting
        ' figure.
        Assert.Equal(laundryBefore - 3, objlnr.GetQoh("U03", "D03", "E004"))
        Assert.Equal(heldBefore + 3, objlnr.GetEmployeeQoh("U03", "D03", "E004"))
    End Sub

    <Fact>
    Public Sub SearchFiltersByReferenceDateEntryDateRemarksAndNumber()
        Dim dto = NewDocument(New DateTime(2025, 7, 9), "Theatre Gowns batch", New Object() {"D01", "E001", "U01", 1D, 0D}, New Object() {"D01", "E002", "U01", 1D, 0D})
        Assert.True(objlnr.SaveLLuniformCollectionWashing(dto))
        ' The grid holds every saved document, so the results are narrowed to this serial.
        Dim found = Function(refDate As DateTime, entryDate As DateTime, remarks As String, docNo As Integer) objlnr.GetSearchGridUniformCollectionWashing(refDate, entryDate, remarks, docNo).Rows.Cast(Of DataRow).Where(Function(r) CInt(r("DocNo")) = dto.SerialNo).ToList()

        Dim row As DataRow = found(New DateTime, New DateTime, "", 0).Single()
        Assert.Equal("09/07/2025", row("ReferenceDate"))
        ' The entry date is today because the save stamps now().
        Assert.Equal(Today.ToString("dd/MM/yyyy"), row("EntryDate"))
        Assert.Equal(1L, CLng(row("NoDepartments")))
        Assert.Equal(2L, CLng(row("NoEmployees")))
        Assert.Equal(2D, CDec(row("ReceivedUniforms")))
        Assert.Single(found(New DateTime(2025, 7, 9), Today, "gowns BATCH", dto.SerialNo))
        Assert.Empty(found(New DateTime(2025, 7, 10), New DateTime, "", 0))
        Assert.Empty(found(New DateTime, Today.AddDays(-1), "", 0))
        ' The % is matched literally, so this remark is not found.
        Assert.Empty(found(New DateTime, New DateTime, "gowns%", 0))
        Assert.Empty(found(New DateTime, New DateTime, "", dto.SerialNo + 1))
        Dim rows = objlnr.GetSearchGridUniformCollectionWashing(New DateTime, New DateTime, "", 0).Rows
        ' The first grid row has the highest number.
        Assert.True(CInt(rows(0)("DocNo")) >= CInt(rows(rows.Count - 1)("DocNo")))

        Assert.True(objlnr.CancelLaundryRequest(dto.SerialNo, "tester", "Duplicate entry"))
        Assert.Empty(found(New DateTime, New DateTime, "", 0))
    End Sub

    <Fact>
    Public Sub CancellingAMissingOrCancelledDocumentFails()
        ' This number is assumed never to have been saved.
        Assert.False(objlnr.CancelLaundryRequest(999999, "tester", "Entered by mistake"))
        Dim dto = NewDocument(Today, "", New Object() {"D01", "E001", "U02", 1D, 0D})
        Assert.True(objlnr.SaveLLuniformCollectionWashing(dto))
        Assert.True(objlnr.CancelLaundryRequest(dto.SerialNo, "tester", "Entered by mistake"))
        Assert.False(objlnr.CancelLaundryRequest(dto.SerialNo, "tester", "Entered by mistake"))
    End Sub

    <Fact>
    Public Sub ASaveTheDatabaseRefusesLeavesNothingAndAnswersFalse()
        ' The database is expected to refuse the second row's department. The header insert
        ' already ran, yet the rollback leaves no header and an unmoved counter.
        Dim dto = NewDocument(Today, "", New Object() {"D01", "E001", "U01", 1D, 0D}, New Object() {"D99", "E001", "U01", 1D, 0D})
        Assert.False(objlnr.SaveLLuniformCollectionWashing(dto))
        Assert.Equal(0, objlnr.GetHeaderSearchResult(dto.SerialNo, "uniformCollectionWashing").Rows.Count)
        Assert.Equal(dto.SerialNo, objlnr.GetNextDocNoUnfrmCollectionWashing(5))
    End Sub

    <Fact>
    Public Sub LaundryParameterAndCancellationReasons()
        Assert.Equal("Y", objlnr.LoadParameterForLaundry("HO1"))
        ' An HO with no parameter row answers "N".
        Assert.Equal("N", objlnr.LoadParameterForLaundry("HO9"))
        Dim dt As DataTable = objlnr.LoadCancelationReasonForLaundry()
        Assert.Equal("Entered by mistake", dt.Select("RS_CODE = 'R01'").Single()("RSC_DESC"))
    End Sub

    <Fact>
    Public Sub NamesAreLookedUpByCode()
        Assert.Equal("Maria Thomas", objlnr.GetEmpNameVIAempCode("E003"))
        Assert.Equal("Kitchen", objlnr.GetDeptNameVIAdeptCode("D03"))
    End Sub

End Class

Public Class SettingsAndGenFunctionTests

    <Fact>
    Public Sub MandatoryFieldsOfAModule()
        ' ON CONFLICT DO NOTHING lets the test run again without a duplicate-key error.
        ScreenTests.Execute("INSERT INTO MANDATORY_FIELDS VALUES ('XT', 'UNIFORM WASHING', 'ReceivedQTY') ON CONFLICT DO NOTHING")
        Dim dt As DataTable = New SettingsBLL().GetMandatoryFieldsForModule("XT")
        Assert.Single(dt.Select("[MDC_SCREEN]='UNIFORM WASHING' AND [MDC_FIELD]='ReceivedQTY'"))
        Assert.Equal(0, New SettingsBLL().GetMandatoryFieldsForModule("ZZ").Rows.Count)
    End Sub

    <Theory>
    <InlineData("05/11/2026", True)>
    <InlineData("5/11/2026", False)>
    <InlineData("31/02/2026", False)>
    Public Sub ConvertToDateTakesExactlyTheFormat(ByVal text As String, ByVal accepted As Boolean)
        Dim value As New DateTime
        Assert.Equal(accepted, New GenFunction().ConvertToDate(text, value, "dd/MM/yyyy"))
        ' A single-digit day or an impossible date fails the exact format. An accepted text
        ' formats back to the same string.
        If accepted Then Assert.Equal(text, value.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture))
    End Sub

End Class
