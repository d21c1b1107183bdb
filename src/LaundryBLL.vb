Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>Laundry module: uniform collection/return for washing.</summary>
    Public Class LaundryBLL

        ''' <summary>
        ''' DOC_COUNTER type that a save moves forward when it inserts a new header.
        ''' GetNextDocNoUnfrmCollectionWashing takes the type as an argument, so the number it
        ''' returns follows this counter only when the caller passes this same value.
        ''' </summary>
        Private Const DocTypeUniformWashing As Integer = 5

        ''' <summary>The HO's flag "cancellation reasons from the master" (Y/N); N where the HO has none.</summary>
        Public Function LoadParameterForLaundry(ByVal hoCode As String) As String
            ' GetScalar gives Nothing when the HO has no parameter row and DBNull when the column
            ' is NULL.
            Dim flag As Object = DbAccess.GetScalar("SELECT LPC_CANCEL_REASON_MASTER FROM LD_PARAMETER WHERE LPC_MHCODE = @ho", New NpgsqlParameter("ho", hoCode))
            ' Both of those cases fall back to "N". For example, an HO code with no LD_PARAMETER
            ' row answers "N".
            If flag Is Nothing OrElse IsDBNull(flag) Then
                Return "N"
            End If
            ' The stored text is returned as it is, with no trimming or change of case.
            Return flag.ToString()
        End Function

        ''' <summary>RS_CODE, RSC_DESC of the laundry's cancellation reasons.</summary>
        Public Function LoadCancelationReasonForLaundry() As DataTable
            ' The quoted aliases keep the column names upper case, because PostgreSQL lower-cases
            ' unquoted identifiers.
            Return DbAccess.GetDataTable("SELECT RS_CODE AS ""RS_CODE"", RSC_DESC AS ""RSC_DESC"" FROM LD_CANCEL_REASON ORDER BY RS_CODE")
        End Function

        ''' <summary>The next number of a document type.</summary>
        Public Function GetNextDocNoUnfrmCollectionWashing(ByVal docType As Integer) As Integer
            ' With no counter row, MAX is NULL and COALESCE makes the answer 1. With DCN_LASTNO at
            ' 41, the answer is 42. The number is only read, not reserved, so each call returns
            ' the same value until a header with that number is saved.
            Return Convert.ToInt32(DbAccess.GetScalar("SELECT COALESCE(MAX(DCN_LASTNO), 0) + 1 FROM DOC_COUNTER WHERE DCN_DOCTYPE = @type", New NpgsqlParameter("type", docType)))
        End Function

        ''' <summary>Saves header and rows in one transaction; a serial that exists gets its header fields and rows replaced.</summary>
        Public Function SaveLLuniformCollectionWashing(ByVal dto As Cylaza.Sysatro.CAS.Core.LLuniformCollectionWashingDtoMain) As Boolean
            ' Only database errors are logged and turned into False. Any other exception reaches
            ' the caller.
            Try
                ' The connection and the transaction are disposed at End Using. An exception
                ' before Commit disposes an uncommitted transaction, which rolls it back. So the
                ' header, the counter and the rows are written together or not at all.
                Using con As NpgsqlConnection = DbAccess.OpenConnection(), trn As NpgsqlTransaction = con.BeginTransaction()
                    ' The update runs first, so a serial already on file is treated as an edit.
                    ' Every save, new or edited, resets the entry date to now().
                    Dim cmd As New NpgsqlCommand("UPDATE LD_UNIFORM_WASH_HDR SET UCWN_REFNO = @refno, UCWD_REFDATE = @refdate, UCWC_REMARKS = @remarks, UCWC_USER = @user, UCWC_MHCODE = @mhcode, UCWD_ENTRYDATE = now() WHERE UCWN_SERIAL = @serial", con, trn)
                    cmd.Parameters.AddWithValue("serial", dto.SerialNo)
                    cmd.Parameters.AddWithValue("refno", dto.ReferenceNo)
                    ' Dropping the time lets the search's equality filter on the reference date
                    ' match by day.
                    cmd.Parameters.AddWithValue("refdate", dto.ReferenceDate.Date)
                    ' The page doubles quotes for an SQL literal; the text is stored as the user typed it.
                    cmd.Parameters.AddWithValue("remarks", dto.Remarks.Replace("''", "'"))
                    cmd.Parameters.AddWithValue("user", dto.User)
                    cmd.Parameters.AddWithValue("mhcode", dto.MhCode)
                    ' ExecuteNonQuery returns the number of rows changed. Zero means no header has
                    ' this serial yet, so the same command, with the same named parameters,
                    ' inserts it.
                    If cmd.ExecuteNonQuery() = 0 Then
                        cmd.CommandText = "INSERT INTO LD_UNIFORM_WASH_HDR (UCWN_SERIAL, UCWN_REFNO, UCWD_REFDATE, UCWC_REMARKS, UCWC_USER, UCWC_MHCODE, UCWD_ENTRYDATE) VALUES (@serial, @refno, @refdate, @remarks, @user, @mhcode, now())"
                        cmd.ExecuteNonQuery()
                        ' The "DCN_LASTNO < @serial" guard moves the counter only forward. With
                        ' the counter at 41, saving serial 42 sets it to 42 and the next number
                        ' becomes 43. Saving serial 40 leaves it at 41. A type with no counter row
                        ' is not updated.
                        cmd.CommandText = "UPDATE DOC_COUNTER SET DCN_LASTNO = @serial WHERE DCN_DOCTYPE = @type AND DCN_LASTNO < @serial"
                        ' Only the counter statement names @type, so its parameter is added here
                        ' and not with the header's.
                        cmd.Parameters.AddWithValue("type", DocTypeUniformWashing)
                        cmd.ExecuteNonQuery()
                    Else
                        ' For an existing document the old rows are deleted and every row of the
                        ' DTO is inserted below. An edit therefore replaces the row set rather
                        ' than merging into it.
                        cmd.CommandText = "DELETE FROM LD_UNIFORM_WASH_DTL WHERE UCWN_SERIAL = @serial"
                        cmd.ExecuteNonQuery()
                    End If
                    ' Each row is stored under the header's SerialNo; the row's own serialNo
                    ' property is not read. An empty ItemList saves the header alone.
                    For Each dtl As Cylaza.Sysatro.CAS.Core.LLuniformCollectionWashingDtoDTL In dto.ItemList
                        ' Each row gets its own command on the same connection and transaction, so
                        ' a refused row undoes the whole save.
                        Dim cmdDtl As New NpgsqlCommand("INSERT INTO LD_UNIFORM_WASH_DTL (UCWN_SERIAL, UCWN_SLNO, UCWC_DEPT, UCWC_EMP, UCWC_ITEM, UCWN_RECEIVED_QTY, UCWN_RETURNED_QTY, UCWC_MHCODE) VALUES (@serial, @slno, @dept, @emp, @item, @received, @returned, @mhcode)", con, trn)
                        cmdDtl.Parameters.AddWithValue("serial", dto.SerialNo)
                        ' ListingNo becomes UCWN_SLNO, the column that GetDtlsSearchResult orders
                        ' by.
                        cmdDtl.Parameters.AddWithValue("slno", dtl.ListingNo)
                        cmdDtl.Parameters.AddWithValue("dept", dtl.Department)
                        cmdDtl.Parameters.AddWithValue("emp", dtl.Employee)
                        cmdDtl.Parameters.AddWithValue("item", dtl.Item)
                        cmdDtl.Parameters.AddWithValue("received", dtl.Received_QTY)
                        cmdDtl.Parameters.AddWithValue("returned", dtl.Returned_QTY)
                        cmdDtl.Parameters.AddWithValue("mhcode", dtl.MhCode)
                        cmdDtl.ExecuteNonQuery()
                    Next
                    ' Commit comes last, so other connections see none of the writes before every
                    ' row has been inserted.
                    trn.Commit()
                End Using
                Return True
            Catch ex As NpgsqlException
                Dim objGenFun As New GenFunction
                ' The log line carries the DTO's user and a fixed screen name, and the message
                ' names this method.
                objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message, ex, dto.User, "UNIFORM WASHING")
                Return False
            End Try
        End Function

        ''' <summary>Saved, not cancelled documents, newest first; each filter only when given.</summary>
        Public Function GetSearchGridUniformCollectionWashing(ByVal refDate As DateTime, ByVal entryDate As DateTime, ByVal remarks As String, ByVal docNo As Integer) As DataTable
            ' Each optional filter appends its clause and its parameter together, so the SQL and
            ' the values stay in step.
            Dim params As New List(Of NpgsqlParameter)
            ' The LEFT JOIN keeps a header that has no rows, giving counts of 0 and COALESCE'd
            ' sums of 0. COUNT(DISTINCT) counts a code once per document: two rows for the same
            ' department with different employees give 1 department and 2 employees. The dates
            ' come back as DD/MM/YYYY text, and cancelled headers are left out.
            Dim sql As String = "SELECT H.UCWN_SERIAL AS ""DocNo"", COUNT(DISTINCT D.UCWC_DEPT) AS ""NoDepartments"", COUNT(DISTINCT D.UCWC_EMP) AS ""NoEmployees"", " &
                "COUNT(DISTINCT D.UCWC_ITEM) AS ""NoUniformTypes"", COALESCE(SUM(D.UCWN_RECEIVED_QTY), 0) AS ""ReceivedUniforms"", COALESCE(SUM(D.UCWN_RETURNED_QTY), 0) AS ""ReturnedUniforms"", " &
                "to_char(H.UCWD_REFDATE, 'DD/MM/YYYY') AS ""ReferenceDate"", to_char(H.UCWD_ENTRYDATE, 'DD/MM/YYYY') AS ""EntryDate"", H.UCWC_REMARKS AS ""Remarks"" " &
                "FROM LD_UNIFORM_WASH_HDR H LEFT JOIN LD_UNIFORM_WASH_DTL D ON D.UCWN_SERIAL = H.UCWN_SERIAL WHERE H.UCWC_CANCELLED = 'N'"
            ' A default DateTime, which is also DateTime.MinValue, means "no reference date
            ' filter".
            If refDate <> New DateTime Then
                sql &= " AND H.UCWD_REFDATE = @refdate"
                params.Add(New NpgsqlParameter("refdate", refDate.Date))
            End If
            If entryDate <> New DateTime Then
                ' The entry date holds a time from now(), so the cast compares it by day only.
                sql &= " AND H.UCWD_ENTRYDATE::date = @entrydate"
                params.Add(New NpgsqlParameter("entrydate", entryDate.Date))
            End If
            ' In Visual Basic, Nothing compares equal to "", so both skip this filter.
            If remarks <> "" Then
                ' strpos looks for a literal substring, not a LIKE pattern, so % and _ match only
                ' themselves. Lower-casing both sides ignores case: "gowns BATCH" finds "Theatre
                ' Gowns batch", while "gowns%" finds nothing.
                sql &= " AND strpos(lower(COALESCE(H.UCWC_REMARKS, '')), lower(@remarks)) > 0"
                params.Add(New NpgsqlParameter("remarks", remarks))
            End If
            ' A document number of zero or below means "any number".
            If docNo > 0 Then
                sql &= " AND H.UCWN_SERIAL = @docno"
                params.Add(New NpgsqlParameter("docno", docNo))
            End If
            ' The descending order puts the highest document number first.
            sql &= " GROUP BY H.UCWN_SERIAL ORDER BY H.UCWN_SERIAL DESC"
            Return DbAccess.GetDataTable(sql, params.ToArray())
        End Function

        ''' <summary>UCWN_SERIAL, UCWD_REFDATE, UCWC_REMARKS of a document.</summary>
        Public Function GetHeaderSearchResult(ByVal docNo As Integer, ByVal screen As String) As DataTable
            ' No cancellation filter is applied, so a cancelled header is still returned. An
            ' unknown number gives an empty table.
            Return DbAccess.GetDataTable("SELECT UCWN_SERIAL AS ""UCWN_SERIAL"", UCWD_REFDATE AS ""UCWD_REFDATE"", UCWC_REMARKS AS ""UCWC_REMARKS"" FROM LD_UNIFORM_WASH_HDR WHERE UCWN_SERIAL = @docno", New NpgsqlParameter("docno", docNo))
        End Function

        ''' <summary>The rows of a document with their names; the dates bound the reference date where not MinValue.</summary>
        Public Function GetDtlsSearchResult(ByVal docNo As Integer, ByVal screen As String, ByVal fromDate As DateTime, ByVal toDate As DateTime) As DataTable
            ' The document number is always bound; the date bounds are added below only when
            ' given.
            Dim params As New List(Of NpgsqlParameter) From {New NpgsqlParameter("docno", docNo)}
            ' The inner join to the header is needed for the date bounds. The LEFT JOINs still
            ' list a row whose code has no master entry, with a null name. Cancelled documents are
            ' not excluded here.
            Dim sql As String = "SELECT D.UCWN_SLNO AS ""SLno"", D.UCWC_DEPT AS ""DeptCode"", DP.DEPT_NAME AS ""DeptName"", D.UCWC_EMP AS ""EmpCode"", E.EMP_NAME AS ""EmpName"", " &
                "D.UCWC_ITEM AS ""ItemCode"", I.ITEM_NAME AS ""ItemName"", D.UCWN_RECEIVED_QTY AS ""ReceivedQty"", D.UCWN_RETURNED_QTY AS ""ReturnedQty"" " &
                "FROM LD_UNIFORM_WASH_DTL D JOIN LD_UNIFORM_WASH_HDR H ON H.UCWN_SERIAL = D.UCWN_SERIAL LEFT JOIN LD_DEPARTMENT DP ON DP.DEPT_CODE = D.UCWC_DEPT " &
                "LEFT JOIN LD_EMPLOYEE E ON E.EMP_CODE = D.UCWC_EMP LEFT JOIN LD_UNIFORM_ITEM I ON I.ITEM_CODE = D.UCWC_ITEM WHERE D.UCWN_SERIAL = @docno"
            ' Both bounds are inclusive, and MinValue leaves a side open. A lower bound one day
            ' after the reference date returns no rows; bounds that end on the reference date
            ' return them all.
            If fromDate <> DateTime.MinValue Then
                sql &= " AND H.UCWD_REFDATE >= @fromdate"
                params.Add(New NpgsqlParameter("fromdate", fromDate.Date))
            End If
            If toDate <> DateTime.MinValue Then
                sql &= " AND H.UCWD_REFDATE <= @todate"
                params.Add(New NpgsqlParameter("todate", toDate.Date))
            End If
            Return DbAccess.GetDataTable(sql & " ORDER BY D.UCWN_SLNO", params.ToArray())
        End Function

        ''' <summary>The employee's uniforms of the item now at the laundry: received minus returned, not cancelled documents.</summary>
        Public Function GetQoh(ByVal itemCode As String, ByVal deptCode As String, ByVal empCode As String) As Decimal
            ' Each row of every document that is not cancelled adds received minus returned. A
            ' document that receives 4 and a later one that returns 3 leave 1 at the laundry.
            ' Cancelling the receipt then leaves −3, because the return still counts. The
            ' department is part of the key, and no matching row gives 0.
            Return Convert.ToDecimal(DbAccess.GetScalar("SELECT COALESCE(SUM(D.UCWN_RECEIVED_QTY - D.UCWN_RETURNED_QTY), 0) FROM LD_UNIFORM_WASH_DTL D JOIN LD_UNIFORM_WASH_HDR H ON H.UCWN_SERIAL = D.UCWN_SERIAL " &
                "WHERE H.UCWC_CANCELLED = 'N' AND D.UCWC_ITEM = @item AND D.UCWC_DEPT = @dept AND D.UCWC_EMP = @emp",
                New NpgsqlParameter("item", itemCode), New NpgsqlParameter("dept", deptCode), New NpgsqlParameter("emp", empCode)))
        End Function

        ''' <summary>What the employee still holds of the item: uniforms issued to them minus those at the laundry.</summary>
        Public Function GetEmployeeQoh(ByVal itemCode As String, ByVal deptCode As String, ByVal empCode As String) As Decimal
            ' Issues are summed by item and employee only, while GetQoh also filters by
            ' department. For example, 10 issued and 4 at the laundry leave 6 held.
            Dim issued As Decimal = Convert.ToDecimal(DbAccess.GetScalar("SELECT COALESCE(SUM(UIS_QTY), 0) FROM LD_UNIFORM_ISSUE WHERE UIS_ITEM = @item AND UIS_EMP = @emp",
                New NpgsqlParameter("item", itemCode), New NpgsqlParameter("emp", empCode)))
            Return issued - GetQoh(itemCode, deptCode, empCode)
        End Function

        Public Function GetEmpNameVIAempCode(ByVal empCode As String) As String
            ' Convert.ToString turns Nothing (no such code) and DBNull into "".
            Return Convert.ToString(DbAccess.GetScalar("SELECT EMP_NAME FROM LD_EMPLOYEE WHERE EMP_CODE = @code", New NpgsqlParameter("code", empCode)))
        End Function

        ''' <summary>
        ''' Gives "" for an unknown department code, in the same way as the employee lookup.
        ''' </summary>
        Public Function GetDeptNameVIAdeptCode(ByVal deptCode As String) As String
            Return Convert.ToString(DbAccess.GetScalar("SELECT DEPT_NAME FROM LD_DEPARTMENT WHERE DEPT_CODE = @code", New NpgsqlParameter("code", deptCode)))
        End Function

        ''' <summary>Code, Name of the departments whose names contain the text.</summary>
        Public Function GetDepartmentsVIAname(ByVal term As String) As DataTable
            ' strpos with an empty term returns 1, so "" lists every department.
            Return DbAccess.GetDataTable("SELECT DEPT_CODE AS ""Code"", DEPT_NAME AS ""Name"" FROM LD_DEPARTMENT WHERE strpos(lower(DEPT_NAME), lower(@term)) > 0 ORDER BY DEPT_NAME", New NpgsqlParameter("term", term))
        End Function

        ''' <summary>Code, Name of the employees of a department whose names contain the text.</summary>
        Public Function GetEmployeesVIAdeptCode(ByVal deptCode As String, ByVal term As String) As DataTable
            ' Only employees whose EMP_DEPT equals the code match, and an empty term lists the
            ' whole department.
            Return DbAccess.GetDataTable("SELECT EMP_CODE AS ""Code"", EMP_NAME AS ""Name"" FROM LD_EMPLOYEE WHERE EMP_DEPT = @dept AND strpos(lower(EMP_NAME), lower(@term)) > 0 ORDER BY EMP_NAME",
                New NpgsqlParameter("dept", deptCode), New NpgsqlParameter("term", term))
        End Function

        ''' <summary>Code, Name of the uniform items whose names contain the text.</summary>
        Public Function GetUniformItemsVIAname(ByVal term As String) As DataTable
            Return DbAccess.GetDataTable("SELECT ITEM_CODE AS ""Code"", ITEM_NAME AS ""Name"" FROM LD_UNIFORM_ITEM WHERE strpos(lower(ITEM_NAME), lower(@term)) > 0 ORDER BY ITEM_NAME", New NpgsqlParameter("term", term))
        End Function

        ''' <summary>Cancels an open washing document; False when there is none.</summary>
        Public Function CancelLaundryRequest(ByVal docNo As Integer, ByVal userCode As String, ByVal remark As String) As Boolean
            ' The "UCWC_CANCELLED = 'N'" condition makes cancelling one-way. A second call, or a
            ' number with no header, changes no row and answers False. A cancelled document drops
            ' out of the search grid and out of both QOH figures.
            Using con As NpgsqlConnection = DbAccess.OpenConnection(), cmd As New NpgsqlCommand("UPDATE LD_UNIFORM_WASH_HDR SET UCWC_CANCELLED = 'Y', UCWC_CANCEL_USER = @user, UCWC_CANCEL_REMARKS = @remark, UCWD_CANCEL_DATE = now() WHERE UCWN_SERIAL = @docno AND UCWC_CANCELLED = 'N'", con)
                cmd.Parameters.AddWithValue("docno", docNo)
                cmd.Parameters.AddWithValue("user", userCode)
                cmd.Parameters.AddWithValue("remark", remark)
                Return cmd.ExecuteNonQuery() > 0
            End Using
        End Function

    End Class

End Namespace
