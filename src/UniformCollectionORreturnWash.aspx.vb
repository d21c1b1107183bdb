Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class Laundry_UniformCollectionORreturnWash
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManger1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdateProgess1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents txtDocNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents tdDoc As Global.System.Web.UI.HtmlControls.HtmlTableCell
    Protected WithEvents txtDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRemarks As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents DataEntryRow_1 As Global.System.Web.UI.HtmlControls.HtmlTableRow
    Protected WithEvents txtDocNoSearch As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtDateSearch As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtEntryDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRemarksSearch As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnSearch As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnClose As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TxtInit As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents grdList As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents SearchROW As Global.System.Web.UI.HtmlControls.HtmlTableRow
    Protected WithEvents hdnMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents rptItemSelection As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents divRepeater As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents cmdSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdCancel As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdSearch As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdClear As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdClose As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnQoh As Global.System.Web.UI.WebControls.Button
    Protected WithEvents DivBottomSave As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents LBLmsg As Global.System.Web.UI.WebControls.Label
    Protected WithEvents hdnEnableCancelfromMaster As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnCancelationReason As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtCancellationRemark As Global.System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents ddlRemarks As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents CancelConfirm As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Page-level helper used by CancelConfirm_ServerClick. Most other methods declare a local
    ''' GenFunction of the same name, which hides this field inside them.
    ''' </summary>
    Dim objGenFun As GenFunction = New GenFunction

    ''' <summary>
    ''' Runs only the session check on postbacks. On the first request, a DoctrNo query value opens
    ''' that saved document, otherwise a blank entry form is prepared. LoadMandatoryFields sits
    ''' after the Try block so the mandatory-field setup runs even when loading fails.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before any branch, so each request, postbacks included, goes through the shared
        ' session check before the page touches Session values such as HOCODE or UserCode.
        objGenFun.CheckSession()
        If Not Page.IsPostBack Then
            Try
                '' To enable common reasons for cancel
                If Not IsNothing(Request("DoctrNo")) Then
                    ' Loads the cancel setting and reasons before the document is listed, because
                    ' ListGridViewforSearch ends by switching to the data entry view that shows
                    ' them.
                    GetParameters()
                    ListGridViewforSearch(Request("DoctrNo").ToString().Trim)
                    ' Stores the "disabled" flag so later row commands in
                    ' rptItemSelection_ItemCommand disable the header date again on each postback
                    ' while an existing document is shown.
                    Session.Add("statusBaseControl", "disabled")
                    ' Shows the document number cell only when an existing document is open.
                    ' initializeDatas hides it for new entries.
                    tdDoc.Visible = True
                Else
                    DataEntryVisible()
                    initializeDatas()
                    ' An empty flag means new entry: rptItemSelection_ItemCommand reads this key
                    ' on every row command and leaves the header date editable.
                    Session("statusBaseControl") = ""
                End If
            Catch ex As Exception
                Dim objGenFun As New GenFunction
                objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            End Try
            LoadMandatoryFields()
        End If
    End Sub
    ''' <summary>
    ''' Reads the laundry parameter for the session's HOCODE and keeps it in a hidden field, so
    ''' CancelConfirm_ServerClick can read it on a later postback. The common reasons list is filled
    ''' for any value other than "N".
    ''' </summary>
    Public Sub GetParameters()
        Dim objlnr As New Cylaza.Sysatro.CAS.Domain.LaundryBLL
        Dim Isenable As String
        Isenable = objlnr.LoadParameterForLaundry(Session("HOCODE"))
        ' The hidden field carries the setting across postbacks. CancelConfirm_ServerClick
        ' compares it with "N" to choose between the free-text remark and the reasons dropdown.
        hdnEnableCancelfromMaster.Value = Isenable
        If Not IsDBNull(hdnEnableCancelfromMaster.Value) And hdnEnableCancelfromMaster.Value <> "N" Then
            loadCmnReasons()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds ddlRemarks from the cancellation reasons table. RSC_DESC becomes the visible text
    ''' and RS_CODE the value. CancelConfirm_ServerClick tests the value for emptiness but saves the
    ''' text as the remark.
    ''' </summary>
    Private Sub loadCmnReasons()
        Dim dtCancelReasons As New DataTable
        Dim dr As DataRow
        Dim objlnr As New Cylaza.Sysatro.CAS.Domain.LaundryBLL
        dtCancelReasons = objlnr.LoadCancelationReasonForLaundry()
        With ddlRemarks
            ' Cleared first so calling this again, for example when a second document is opened
            ' from the grid, does not duplicate the reasons.
            .Items.Clear()
            For Each dr In dtCancelReasons.Rows
                .Items.Add(New ListItem(dr.Item("RSC_DESC"), dr.Item("RS_CODE")))
            Next
        End With
        LoadMandatoryFields()
    End Sub
    ''' <summary>
    ''' Shows the entry row, repeater and bottom Save area and hides the search row. SearchVisible
    ''' is its exact inverse, so only one of the two views is visible at a time.
    ''' </summary>
    Sub DataEntryVisible()
        Try
            DataEntryRow_1.Visible = True
            DivBottomSave.Visible = True
            divRepeater.Visible = True
            SearchROW.Visible = False
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Switches to the search view by hiding every part that DataEntryVisible shows. Called by
    ''' cmdSearch_Click before the grid is filled.
    ''' </summary>
    Sub SearchVisible()
        Try
            DataEntryRow_1.Visible = False
            DivBottomSave.Visible = False
            divRepeater.Visible = False
            SearchROW.Visible = True
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Prepares a new document. It binds an empty detail list, fetches the next document number
    ''' from LaundryBLL, and hides the number cell. clear calls it again after a successful save, so
    ''' each save gets a new number.
    ''' </summary>
    Sub initializeDatas()
        Try
            Dim objlnr As New Cylaza.Sysatro.CAS.Domain.LaundryBLL
            FillRepeater()
            ' Val turns the returned value into a number, so a non-numeric result becomes 0. For
            ' example, "12" gives 12 and "" gives 0.
            Me.txtDocNo.Value = Val(objlnr.GetNextDocNoUnfrmCollectionWashing(5))
            tdDoc.Visible = False
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Disables the header date on the client and records the state in Session. The script is
    ''' wrapped in a document-ready handler, so it runs after the date input exists on the page.
    ''' </summary>
    Public Sub setBaseControlsDisabled()
        Try
            RunScript("$('#txtDate').attr('disabled', 'disabled');", True)
            ' The Session flag persists the disabled state across postbacks;
            ' rptItemSelection_ItemCommand reads it to re-apply the disable on every row command.
            Session("statusBaseControl") = "disabled"
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of setBaseControlsDisabled. It re-enables the date input and clears the Session
    ''' flag, so later row commands no longer disable it. clear calls it when starting a new
    ''' document.
    ''' </summary>
    Public Sub setBaseControlsEnabled()
        Try
            RunScript("$('#txtDate').removeAttr('disabled');")
            Session("statusBaseControl") = ""
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Queues a client script for the current response through ScriptManager, which also works for
    ''' partial postbacks inside UpdatePanel1. With addScriptTag True, the script is wrapped in a
    ''' jQuery document-ready handler so it runs after the DOM is built.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If (addScriptTag) Then
            Script = "$(document).ready(function() {   " + Script + "});"
        End If
        ' The key combines the current time to the second with a random number from Rnd.
        ' ScriptManager skips a block whose type and key were already registered, so the random
        ' part keeps several scripts queued in the same second from dropping one another.
        System.Web.UI.ScriptManager.RegisterClientScriptBlock(Me, [GetType](), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub


    ''' <summary>
    ''' Binds an empty table with the detail columns, so the repeater renders its header and footer
    ''' entry row with no data rows. Returns True on success. If an exception is logged, the
    ''' function ends without a Return and yields False.
    ''' </summary>
    Private Function FillRepeater() As Boolean

        Try
            Dim dtRepeaterFill As New DataTable
            dtRepeaterFill.Columns.Add("SLno")
            dtRepeaterFill.Columns.Add("DeptName")
            dtRepeaterFill.Columns.Add("EmpName")
            dtRepeaterFill.Columns.Add("ItemName")
            dtRepeaterFill.Columns.Add("QOH")
            dtRepeaterFill.Columns.Add("ReceivedQty")
            dtRepeaterFill.Columns.Add("ReturnedQty")

            rptItemSelection.DataSource = dtRepeaterFill
            rptItemSelection.DataBind()
            LoadMandatoryFields()
            Return True
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Function
    ''' <summary>
    ''' Opens the search view with every filter reset, so fillGrid runs with blank filters. It then
    ''' runs SetDatatableGrid on the client, over the freshly bound grid.
    ''' </summary>
    Protected Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        Try
            SearchVisible()
            Me.txtDateSearch.Value = ""
            txtEntryDate.Value = ""

            Me.txtDocNoSearch.Value = ""
            Me.txtRemarksSearch.Value = ""
            fillGrid()
            txtDocNoSearch.Focus()
            LoadMandatoryFields()
            ' Registered after fillGrid has rebound grdList, so the client function works on the
            ' rows of this response.
            RunScript("SetDatatableGrid();")
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the search boxes, validates the two dates in dd/MM/yyyy, and binds the matching
    ''' documents to grdList. Both branches bind the result, so an empty result clears rows left
    ''' from an earlier search.
    ''' </summary>
    Sub fillGrid()
        Try
            Dim objlnr As New Cylaza.Sysatro.CAS.Domain.LaundryBLL
            Dim dtSearchResult As New DataTable
            Dim objGenFun As New GenFunction
            Dim Remarks As String = ""
            ' A New DateTime is DateTime.MinValue. When a date box is blank the value stays at
            ' MinValue and is passed to the search as is.
            Dim edate As New DateTime
            Dim Entrydate As New DateTime

            ' Only non-blank text is parsed. For example, "31/12/2023" passes, while "12/31/2023"
            ' fails the dd/MM/yyyy format and the thrown message is shown to the user by the Catch
            ' block.
            If (Me.txtDateSearch.Value <> "" AndAlso objGenFun.ConvertToDate(Me.txtDateSearch.Value, edate, "dd/MM/yyyy") = False) Then
                Throw New Exception("Invalid Transaction Date")
            End If

            If (txtEntryDate.Value <> "" AndAlso objGenFun.ConvertToDate(txtEntryDate.Value, Entrydate, "dd/MM/yyyy") = False) Then
                Throw New Exception("Invalid Transaction Date")
            End If
            If Me.txtRemarksSearch.Value <> "" Then
                ' Single quotes are removed from the remarks filter before it is passed on. For
                ' example, O'Brien becomes OBrien.
                Remarks = Me.txtRemarksSearch.Value.Replace("'", "")
            End If


            ' Val makes a blank or non-numeric document number filter 0. For example, "" gives 0
            ' and "15" gives 15.
            dtSearchResult = objlnr.GetSearchGridUniformCollectionWashing(edate, Entrydate, Remarks, Val(Me.txtDocNoSearch.Value))
            If dtSearchResult.Rows.Count > 0 Then
                grdList.DataSource = dtSearchResult
                grdList.DataBind()
            Else
                grdList.DataSource = dtSearchResult
                grdList.DataBind()

                LoadMandatoryFields()
            End If
        Catch ex As Exception
            ' JavaScriptStringEncode escapes quotes and line breaks in the message so it cannot
            ' end the single-quoted literal passed to ShowError.
            RunScript("ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');")
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            LoadMandatoryFields()
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form for a new document. It empties the header fields, unbinds the repeater, then
    ''' rebinds empty columns and fetches a new number through initializeDatas. It also re-enables
    ''' Save and the header date.
    ''' </summary>
    Sub clear()
        Try
            txtDate.Value = ""
            txtRemarks.Value = ""
            rptItemSelection.DataSource = Nothing
            rptItemSelection.DataBind()
            initializeDatas()
            ' Undoes the client-side disable that cmdSave_Click applies to the Save button before
            ' saving.
            RunScript("$('#cmdSave').removeAttr('disabled');")
            setBaseControlsEnabled()
            LoadMandatoryFields()
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    Protected Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Try
            clear()
            ' Registered after clear, so the client focus call runs against the reset form.
            RunScript("forFocusingCursor();")
            LoadMandatoryFields()

        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    Protected Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Closes the jQuery UI dialog with id CallingPageDiv in the parent window that hosts
            ' this page. The page itself is not posted again.
            RunScript("window.parent.$('#CallingPageDiv').dialog('close');")
            LoadMandatoryFields()

        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Leaves the search view for data entry, resets all filters and rebinds the grid unfiltered,
    ''' so the next search starts from the full list.
    ''' </summary>
    Protected Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            DataEntryVisible()
            txtDateSearch.Value = ""
            txtEntryDate.Value = ""
            txtDocNoSearch.Value = ""
            txtRemarksSearch.Value = ""
            fillGrid()
            LoadMandatoryFields()

        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Reapplies the current filter values to grdList, then queues SetDatatableGrid for the rebound
    ''' rows.
    ''' </summary>
    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            fillGrid()
            LoadMandatoryFields()
            RunScript("SetDatatableGrid();")
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Saves the document. First, a filled-in footer row is added as if its add button were
    ''' pressed. Then the header is validated and DTOs are built from the repeater's hidden fields.
    ''' The document is saved through LaundryBLL, and clear runs on success.
    ''' </summary>
    Protected Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' A non-empty item box in the footer means the user typed a row without pressing add.
            ' The AddRow command is run directly with a RepeaterCommandEventArgs built from the
            ' footer's imgAdd button, so that row is included in the save.
            If DirectCast(rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtITEMS"), TextBox).Text <> "" Then
                Dim imgAdd As ImageButton = DirectCast(rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("imgAdd"), ImageButton)
                Dim addCommandArgs As New CommandEventArgs(imgAdd.CommandName, imgAdd.CommandArgument)
                Dim addItemArgs As New RepeaterCommandEventArgs(DirectCast(rptItemSelection.Controls(rptItemSelection.Controls.Count - 1), RepeaterItem), imgAdd, addCommandArgs)
                rptItemSelection_ItemCommand(imgAdd, addItemArgs)
                ' ViewState("Added") is set to "Y" only at the end of a successful AddRow. If a
                ' validation warning stopped the add, it stays "" and the save ends here, leaving
                ' the warning visible.
                If ViewState("Added") <> "Y" Then
                    Exit Sub
                End If
            End If

            ' validateHeader returns True when something is missing, so True means stop. All of
            ' its checks run, and each failing one queues its own warning.
            Dim bol As Boolean = validateHeader()
            If bol = True Then
                Exit Sub
            End If

            Dim objlnrDTO As New Cylaza.Sysatro.CAS.Core.LLuniformCollectionWashingDtoMain
            Dim objLnrDtls As New List(Of Cylaza.Sysatro.CAS.Core.LLuniformCollectionWashingDtoDTL)
            Dim objlnr As New Cylaza.Sysatro.CAS.Domain.LaundryBLL

            Dim bolsave As Boolean
            Dim objGenFun As New GenFunction
            Dim dToDate As New DateTime
            bolsave = False

            ' By this point validateHeader has rejected a blank date, so the text is parsed here.
            ' A non-matching format throws, and the Catch block shows the message.
            If Me.txtDate.Value <> "" AndAlso objGenFun.ConvertToDate(Me.txtDate.Value, dToDate, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid Transaction Date")
            End If
            ' The same document number fills both SerialNo and ReferenceNo. Val gives 0 for blank
            ' text.
            objlnrDTO.SerialNo = Val(Me.txtDocNo.Value)
            objlnrDTO.ReferenceNo = Val(Me.txtDocNo.Value)
            objlnrDTO.ReferenceDate = dToDate
            ' Single quotes are doubled in the header remarks. For example, it's becomes it''s.
            objlnrDTO.Remarks = Me.txtRemarks.Value.Trim().Replace("'", "''")
            objlnrDTO.User = Session("UserCode")
            objlnrDTO.MhCode = Session("HoCode")
            With rptItemSelection
                ' Detail DTOs are read from the hidden fields in each data row, not from visible
                ' labels. Rows the user never added through AddRow are therefore not saved.
                For index As Integer = 0 To rptItemSelection.Items.Count - 1
                    Dim objLnrDLTDTO As New Cylaza.Sysatro.CAS.Core.LLuniformCollectionWashingDtoDTL
                    objLnrDLTDTO.serialNo = objlnrDTO.SerialNo
                    objLnrDLTDTO.ListingNo = CType(.Items(index).FindControl("hidSLno"), HtmlInputHidden).Value
                    objLnrDLTDTO.Department = CType(.Items(index).FindControl("hidDeptCode"), HtmlInputHidden).Value
                    objLnrDLTDTO.Employee = CType(.Items(index).FindControl("hidEmpCode"), HtmlInputHidden).Value
                    objLnrDLTDTO.Item = CType(.Items(index).FindControl("hidItemCode"), HtmlInputHidden).Value
                    objLnrDLTDTO.Received_QTY = CType(.Items(index).FindControl("hidReceivedQty"), HtmlInputHidden).Value
                    objLnrDLTDTO.Returned_QTY = CType(.Items(index).FindControl("hidReturnedQty"), HtmlInputHidden).Value
                    objLnrDLTDTO.MhCode = Session("HoCode")
                    objLnrDtls.Add(objLnrDLTDTO)
                Next
            End With
            objlnrDTO.ItemList = objLnrDtls
            ' Queues a client script that disables Save before calling the business layer. The
            ' Finally block queues a re-enable in every case, so the button is usable again after
            ' the response.
            If rptItemSelection.Items.Count > 0 Then
                RunScript("$('#cmdSave').attr('disabled', 'disabled');")
                bolsave = objlnr.SaveLLuniformCollectionWashing(objlnrDTO)
            Else
                bolsave = False
                RunScript("ShowError('Warning','No Data to Save.');")
            End If

            If bolsave = True Then
                RunScript("ShowSuccess();")
                RunScript("ShowError('Info','Data saved successfully');")
                ' After a successful save, clear resets the form and fetches the next document
                ' number, ready for the next entry.
                clear()
            Else
                RunScript("ShowError('Warning','Sorry, Unable to save...Something went wrong ');")
                RunScript("$('#cmdSave').removeAttr('disabled');")
            End If

        Catch ex As Exception
            RunScript("ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');")
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        Finally
            ' Runs on success, failure and exception alike, so a warning or error never leaves the
            ' Save button disabled.
            RunScript("$('#cmdSave').removeAttr('disabled');")
        End Try
    End Sub
    ''' <summary>
    ''' Handles the repeater's AddRow, ClearRow, DeleteRow and EditRow commands. The repeater keeps
    ''' no data source across postbacks, so AddRow and DeleteRow rebuild a table from each row's
    ''' hidden fields and rebind it. Serial numbers are reassigned from 1 each time.
    ''' </summary>
    Protected Sub rptItemSelection_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs) Handles rptItemSelection.ItemCommand
        Try
            Dim dtDetails As DataTable
            Dim drDetailsRow As DataRow
            Dim Enablestatus As Boolean
            Dim slNoBaseControls As Integer
            Dim slNoDetails As Integer
            slNoDetails = 0
            slNoBaseControls = 0
            Enablestatus = False
            dtDetails = New DataTable
            dtDetails.Columns.Add("SlNo")
            dtDetails.Columns.Add("DeptCode")
            dtDetails.Columns.Add("DeptName")
            dtDetails.Columns.Add("EmpCode")
            dtDetails.Columns.Add("EmpName")
            dtDetails.Columns.Add("ItemCode")
            dtDetails.Columns.Add("ItemName")
            dtDetails.Columns.Add("QOH")
            dtDetails.Columns.Add("ReceivedQty")
            dtDetails.Columns.Add("ReturnedQty")
            ' Reset on every command. Only a completed AddRow sets "Y", which cmdSave_Click checks
            ' after triggering the add itself.
            ViewState("Added") = ""

            ' Reads the flag that Page_Load, grdList_RowCommand and the setBaseControls methods
            ' keep. Enablestatus remembers it so EditRow can disable the date again after
            ' rebinding.
            If Session("statusBaseControl").ToString() = "disabled" Then
                setBaseControlsDisabled()
                Enablestatus = True
            End If

            Select Case e.CommandName
                Case "AddRow"

                    'Check Validations
                    Dim rptItem As Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                    ' The department, employee and item names are always required. Each failed
                    ' check queues a warning, focuses the field and ends the command without
                    ' changing rows.
                    If DirectCast(rptItem.FindControl("txtDEPT"), TextBox).Text = "" Then
                        RunScript("ShowError('Warning','Department Name cannot be blank');")
                        DirectCast(rptItem.FindControl("txtDEPT"), TextBox).Focus()
                        LoadMandatoryFields()
                        Exit Sub
                    End If
                    If DirectCast(rptItem.FindControl("txtEMP"), TextBox).Text = "" Then
                        RunScript("ShowError('Warning','Employee Name cannot be blank');")
                        DirectCast(rptItem.FindControl("txtEMP"), TextBox).Focus()
                        LoadMandatoryFields()
                        Exit Sub
                    End If
                    If DirectCast(rptItem.FindControl("txtITEMS"), TextBox).Text = "" Then
                        RunScript("ShowError('Warning','Item Name cannot be blank');")
                        DirectCast(rptItem.FindControl("txtITEMS"), TextBox).Focus()
                        LoadMandatoryFields()
                        Exit Sub
                    End If

                    ' The quantity is required only when the cached mandatory-field table from
                    ' LoadMandatoryFields has a row for screen UNIFORM WASHING and field
                    ' ReceivedQTY.
                    If DirectCast(rptItem.FindControl("txtReceivedQTY"), TextBox).Text = "" AndAlso Not IsNothing(ViewState("Madatory")) Then
                        Dim dt As DataTable = CType(ViewState("Madatory"), DataTable)
                        If dt.Select("[MDC_SCREEN]='UNIFORM WASHING' AND [MDC_FIELD]='ReceivedQTY'").Count > 0 Then
                            RunScript("ShowError('Warning','Item Quantity cannot be blank');")
                            DirectCast(rptItem.FindControl("txtReceivedQTY"), TextBox).Focus()
                            LoadMandatoryFields()
                            Exit Sub
                        End If
                    End If

                    ' With the same setting active, a zero is rejected as well. Val makes
                    ' non-numeric text 0 too, so "abc" fails here.
                    If Val(DirectCast(rptItem.FindControl("txtReceivedQTY"), TextBox).Text) = 0 AndAlso Not IsNothing(ViewState("Madatory")) Then
                        Dim dt As DataTable = CType(ViewState("Madatory"), DataTable)
                        If dt.Select("[MDC_SCREEN]='UNIFORM WASHING' AND [MDC_FIELD]='ReceivedQTY'").Count > 0 Then
                            RunScript("ShowError('Warning','Quantity should not be zero');")
                            DirectCast(rptItem.FindControl("txtReceivedQTY"), TextBox).Focus()
                            LoadMandatoryFields()
                            Exit Sub
                        End If
                    End If

                    ' A positive received quantity may not exceed the value in hidEmpQoh, filled
                    ' by btnQoh_Click or EditRow. For example, with hidEmpQoh 3, entering 4 is
                    ' rejected and 3 is accepted.
                    If Val(DirectCast(rptItem.FindControl("txtReceivedQTY"), TextBox).Text) > 0 And Val(DirectCast(rptItem.FindControl("txtReceivedQTY"), TextBox).Text) > Val(DirectCast(rptItem.FindControl("hidEmpQoh"), HtmlInputHidden).Value) Then
                        RunScript("ShowError('Warning','Returned Quantity should be Less than " & Val(DirectCast(rptItem.FindControl("hidEmpQoh"), HtmlInputHidden).Value) & "');")
                        DirectCast(rptItem.FindControl("txtReceivedQTY"), TextBox).Focus()
                        LoadMandatoryFields()
                        Exit Sub
                    End If
                    ' At least one of the two quantities must be entered. A row with both boxes
                    ' blank is refused.
                    If DirectCast(rptItem.FindControl("txtReturnedQTY"), TextBox).Text = "" And DirectCast(rptItem.FindControl("txtReceivedQTY"), TextBox).Text = "" Then
                        RunScript("ShowError('Warning','Please Enter Either Received Qty Or Returned Qty');")
                        DirectCast(rptItem.FindControl("txtReceivedQTY"), TextBox).Focus()
                        LoadMandatoryFields()
                        Exit Sub
                    End If
                    ' When a returned quantity is entered, it may not exceed the QOH box. For
                    ' example, with QOH 5, a return of 6 is refused.
                    If DirectCast(rptItem.FindControl("txtReturnedQTY"), TextBox).Text <> "" Then
                        If Val(DirectCast(rptItem.FindControl("txtReturnedQTY"), TextBox).Text) > Val(DirectCast(rptItem.FindControl("TXTQOH"), TextBox).Text) Then
                            RunScript("ShowError('Warning','Returned Quantity should be Less than QOH');")
                            DirectCast(rptItem.FindControl("txtReturnedQTY"), TextBox).Focus()
                            LoadMandatoryFields()
                            Exit Sub
                        End If
                    End If

                    ' Copies the rows already added, numbering them 1, 2, 3 in order. After the
                    ' loop, slNoDetails holds the last number, which the new row continues from.
                    With rptItemSelection
                        dtDetails.Clear()
                        For index As Integer = 0 To rptItemSelection.Items.Count - 1
                            drDetailsRow = dtDetails.NewRow
                            slNoBaseControls = slNoBaseControls + 1
                            drDetailsRow("SLno") = slNoBaseControls
                            drDetailsRow("DeptCode") = CType(.Items(index).FindControl("hidDeptCode"), HtmlInputHidden).Value
                            drDetailsRow("DeptName") = CType(.Items(index).FindControl("hidDeptName"), HtmlInputHidden).Value
                            drDetailsRow("EmpCode") = CType(.Items(index).FindControl("hidEmpCode"), HtmlInputHidden).Value
                            drDetailsRow("EmpName") = CType(.Items(index).FindControl("hidEmpName"), HtmlInputHidden).Value
                            drDetailsRow("ItemCode") = CType(.Items(index).FindControl("hidItemCode"), HtmlInputHidden).Value
                            drDetailsRow("ItemName") = CType(.Items(index).FindControl("hidItemName"), HtmlInputHidden).Value
                            drDetailsRow("QOH") = CType(.Items(index).FindControl("HIDQOH"), HtmlInputHidden).Value
                            drDetailsRow("ReceivedQty") = Val(CType(.Items(index).FindControl("hidReceivedQty"), HtmlInputHidden).Value)
                            drDetailsRow("ReturnedQty") = Val(CType(.Items(index).FindControl("hidReturnedQty"), HtmlInputHidden).Value)
                            slNoDetails = CType(drDetailsRow("SLno"), Integer)
                            dtDetails.Rows.Add(drDetailsRow)
                        Next
                    End With

                    Dim rptFooterItem As Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                    ' In edit mode (hdnMode "E" set by EditRow), the row whose serial matches
                    ' hidFootItemSlno is reused and its values are overwritten below. hdnMode is
                    ' reset so the next add creates a new row again.
                    If Not dtDetails.Select("SLno='" & DirectCast(rptFooterItem.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count = 0 And hdnMode.Value = "E" Then
                        hdnMode.Value = ""
                        drDetailsRow = dtDetails.Select("SLno='" & DirectCast(rptFooterItem.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault
                    Else
                        ' A new row is allowed only if no row has the same employee, department
                        ' and item codes. With three rows, it gets serial 4. A duplicate key shows
                        ' "Item already added" and nothing changes.
                        If dtDetails.Select("EmpCode='" & DirectCast(rptFooterItem.FindControl("txtEMPhideList"), HtmlInputHidden).Value & "' and (DeptCode='" & DirectCast(rptFooterItem.FindControl("txtDEPThideList"), HtmlInputHidden).Value & "' and ItemCode='" & DirectCast(rptFooterItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value & "')").Count = 0 Then
                            drDetailsRow = dtDetails.NewRow
                            slNoDetails = slNoDetails + 1
                            drDetailsRow("SlNo") = slNoDetails
                        Else
                            RunScript("ShowError('Warning','Item already added');")
                            DirectCast(rptFooterItem.FindControl("txtITEMS"), TextBox).Focus()
                            Exit Sub
                        End If
                    End If

                    ' Codes come from the footer's hidden lists and names from its textboxes.
                    ' Quantities pass through Val, so a blank box is stored as 0.
                    drDetailsRow("DeptCode") = DirectCast(rptFooterItem.FindControl("txtDEPThideList"), HtmlInputHidden).Value
                    drDetailsRow("DeptName") = DirectCast(rptFooterItem.FindControl("txtDEPT"), TextBox).Text
                    drDetailsRow("EmpCode") = DirectCast(rptFooterItem.FindControl("txtEMPhideList"), HtmlInputHidden).Value
                    drDetailsRow("EmpName") = DirectCast(rptFooterItem.FindControl("txtEMP"), TextBox).Text
                    drDetailsRow("ItemCode") = DirectCast(rptFooterItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value
                    drDetailsRow("ItemName") = DirectCast(rptFooterItem.FindControl("txtITEMS"), TextBox).Text
                    drDetailsRow("QOH") = DirectCast(rptFooterItem.FindControl("TXTQOH"), TextBox).Text
                    drDetailsRow("ReceivedQty") = Val(DirectCast(rptFooterItem.FindControl("txtReceivedQTY"), TextBox).Text)
                    drDetailsRow("ReturnedQty") = Val(DirectCast(rptFooterItem.FindControl("txtReturnedQTY"), TextBox).Text)
                    slNoDetails = CType(drDetailsRow("SLno"), Integer)
                    ' A new row is still detached and not seen by Select, so it is added here. An
                    ' edited row already sits in the table and matches its own key, so it is not
                    ' added twice.
                    If dtDetails.Select("EmpCode='" & DirectCast(rptFooterItem.FindControl("txtEMPhideList"), HtmlInputHidden).Value & "' and (DeptCode='" & DirectCast(rptFooterItem.FindControl("txtDEPThideList"), HtmlInputHidden).Value & "' and ItemCode='" & DirectCast(rptFooterItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value & "')").Count = 0 Then
                        dtDetails.Rows.Add(drDetailsRow)
                    End If
                    ' AcceptChanges commits the changes to the table, and the table is rebound so
                    ' the repeater shows the new list with a fresh empty footer.
                    dtDetails.AcceptChanges()
                    rptItemSelection.DataSource = dtDetails

                    rptItemSelection.DataBind()
                    ViewState("Added") = "Y"
                    rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtDEPT").Focus()
                    RunScript("$('#rptItemSelection_txtDEPT').click();")

                ' Clears only the client-side footer inputs through jQuery, once the page is
                ' ready. Rows already added and server values are untouched.
                Case "ClearRow"

                    RunScript("$('#rptItemSelection_txtDEPT').val('');$('#rptItemSelection_txtEMP').val('');$('#rptItemSelection_txtITEMS').val('');$('#rptItemSelection_txtReceivedQTY').val('');$('#rptItemSelection_txtReturnedQTY').val('');$('#rptItemSelection_TXTQOH').val('');", True)
                    With rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                        rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtDEPT").Focus()
                        RunScript("$('#rptItemSelection_txtDEPT').click();")
                    End With

                ' Rebuilds the list without the row whose hidSLno equals the command argument and
                ' renumbers the rest from 1. For example, deleting serial 2 of 1, 2, 3 leaves two
                ' rows numbered 1 and 2.
                Case "DeleteRow"
                    With rptItemSelection
                        dtDetails.Clear()
                        For index As Integer = 0 To rptItemSelection.Items.Count - 1
                            If e.CommandArgument <> CType(.Items(index).FindControl("hidSLno"), HtmlInputHidden).Value Then
                                drDetailsRow = dtDetails.NewRow
                                slNoDetails = slNoDetails + 1
                                drDetailsRow("SLno") = slNoDetails
                                drDetailsRow("DeptCode") = CType(.Items(index).FindControl("hidDeptCode"), HtmlInputHidden).Value
                                drDetailsRow("DeptName") = CType(.Items(index).FindControl("hidDeptName"), HtmlInputHidden).Value
                                drDetailsRow("EmpCode") = CType(.Items(index).FindControl("hidEmpCode"), HtmlInputHidden).Value
                                drDetailsRow("EmpName") = CType(.Items(index).FindControl("hidEmpName"), HtmlInputHidden).Value
                                drDetailsRow("ItemCode") = CType(.Items(index).FindControl("hidItemCode"), HtmlInputHidden).Value
                                drDetailsRow("ItemName") = CType(.Items(index).FindControl("hidItemName"), HtmlInputHidden).Value
                                drDetailsRow("QOH") = CType(.Items(index).FindControl("HIDQOH"), HtmlInputHidden).Value
                                drDetailsRow("ReceivedQty") = Val(CType(.Items(index).FindControl("hidReceivedQty"), HtmlInputHidden).Value)
                                drDetailsRow("ReturnedQty") = Val(CType(.Items(index).FindControl("hidReturnedQty"), HtmlInputHidden).Value)
                                dtDetails.Rows.Add(drDetailsRow)
                            End If
                        Next
                    End With

                    dtDetails.AcceptChanges()
                    rptItemSelection.DataSource = dtDetails
                    rptItemSelection.DataBind()

                    With rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                        rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtDEPT").Focus()
                        RunScript("$('#rptItemSelection_txtDEPT').click();")
                    End With

                ' Loads the chosen row into the footer so the user can change it. hdnMode "E" and
                ' hidFootItemSlno tell the next AddRow to overwrite that row instead of adding a
                ' new one.
                Case "EditRow"
                    hdnMode.Value = "E"
                    Dim objlnr As New Cylaza.Sysatro.CAS.Domain.LaundryBLL
                    With rptItemSelection
                        dtDetails.Clear()
                        For index As Integer = 0 To rptItemSelection.Items.Count - 1
                            If e.CommandArgument = CType(.Items(index).FindControl("hidSLno"), HtmlInputHidden).Value Then
                                Dim rptEditItem As Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                                If dtDetails.Select("EmpCode='" & DirectCast(rptEditItem.FindControl("txtEMPhideList"), HtmlInputHidden).Value & "' and (DeptCode='" & DirectCast(rptEditItem.FindControl("txtDEPThideList"), HtmlInputHidden).Value & "' and ItemCode='" & DirectCast(rptEditItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value & "')").Count = 0 Then
                                    DirectCast(rptEditItem.FindControl("txtDEPTactiveList"), HtmlInputHidden).Value = CType(rptItemSelection.Items(index).FindControl("hidDeptName"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("txtDEPT"), TextBox).Text = CType(rptItemSelection.Items(index).FindControl("hidDeptName"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("txtDEPThideList"), HtmlInputHidden).Value = CType(rptItemSelection.Items(index).FindControl("hidDeptCode"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("txtEMPactiveList"), HtmlInputHidden).Value = CType(rptItemSelection.Items(index).FindControl("hidEmpName"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("txtEMP"), TextBox).Text = CType(rptItemSelection.Items(index).FindControl("hidEmpName"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("txtEMPhideList"), HtmlInputHidden).Value = CType(rptItemSelection.Items(index).FindControl("hidEmpCode"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("txtITEMactiveList"), HtmlInputHidden).Value = CType(rptItemSelection.Items(index).FindControl("hidItemName"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("txtITEMS"), TextBox).Text = CType(rptItemSelection.Items(index).FindControl("hidItemName"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value = CType(rptItemSelection.Items(index).FindControl("hidItemCode"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("TXTQOH"), TextBox).Text = CType(rptItemSelection.Items(index).FindControl("HIDQOH"), HtmlInputHidden).Value
                                    ' Refreshes the employee holding from LaundryBLL, because
                                    ' AddRow checks the received quantity against hidEmpQoh.
                                    DirectCast(rptEditItem.FindControl("hidEmpQoh"), HtmlInputHidden).Value = objlnr.GetEmployeeQoh(CType(rptItemSelection.Items(index).FindControl("hidItemCode"), HtmlInputHidden).Value, CType(rptItemSelection.Items(index).FindControl("hidDeptCode"), HtmlInputHidden).Value, CType(rptItemSelection.Items(index).FindControl("hidEmpCode"), HtmlInputHidden).Value)
                                    DirectCast(rptEditItem.FindControl("txtReceivedQTY"), TextBox).Text = CType(rptItemSelection.Items(index).FindControl("hidReceivedQty"), HtmlInputHidden).Value
                                    DirectCast(rptEditItem.FindControl("txtReturnedQTY"), TextBox).Text = CType(rptItemSelection.Items(index).FindControl("hidReturnedQty"), HtmlInputHidden).Value
                                    ' Records which row is being edited. AddRow looks this serial
                                    ' up in the rebuilt table.
                                    DirectCast(rptEditItem.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(rptItemSelection.Items(index).FindControl("hidSLno"), HtmlInputHidden).Value
                                End If

                            End If
                        Next
                    End With
                    With rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                        rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtDEPT").Focus()
                        RunScript("$('#rptItemSelection_txtDEPT').click();")
                    End With
                    ' Re-applies the disabled header date when the document was opened read-only.
                    If Enablestatus = True Then

                        setBaseControlsDisabled()

                    End If


                    RunScript("$('#rptItemSelection_txtDEPT').focus();$('#rptItemSelection_txtDEPT').click();", True)
                    LoadMandatoryFields()

            End Select

        Catch ex As Exception
            RunScript("ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');")
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the reference date, the document number or the item list is missing. Each
    ''' missing part queues its own warning.
    ''' </summary>
    Function validateHeader() As Boolean
        Try
            Dim bolblankvalue As Boolean = False
            If Me.txtDate.Value = "" Then
                RunScript("ShowError('Warning','Reference Date cannot be blank');")
                txtDate.Focus()
                LoadMandatoryFields()
                bolblankvalue = True
            End If
            If Me.txtDocNo.Value = "" Then
                RunScript("ShowError('Warning','Cannot be proceed since Doc# is blank');")
                LoadMandatoryFields()
                bolblankvalue = True
            End If
            If rptItemSelection.Items.Count <= 0 Then
                RunScript("ShowError('Warning','Cannot be proceed since items not included');")
                LoadMandatoryFields()
                bolblankvalue = True
            End If
            Return bolblankvalue

        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Function
    ''' <summary>
    ''' Sets the new page, then rebuilds the data through fillGrid. The grid keeps no data source
    ''' between postbacks, so the current filter boxes are applied again.
    ''' </summary>
    Protected Sub grdList_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdList.PageIndexChanging
        Try
            grdList.PageIndex = e.NewPageIndex
            fillGrid()
            LoadMandatoryFields()
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' EditItem opens the chosen document the same way Page_Load does for DoctrNo: cancel settings,
    ''' read-only header and flag. DeleteItem only queues a client confirmation with the document
    ''' number; nothing is deleted here.
    ''' </summary>
    Protected Sub grdList_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles grdList.RowCommand
        Try
            If e.CommandName = "EditItem" Then
                GetParameters()
                ListGridViewforSearch(e.CommandArgument)
                Session.Add("statusBaseControl", "disabled")
                tdDoc.Visible = True
            ElseIf e.CommandName = "DeleteItem" Then
                Dim Msg As String = ""
                Msg = "Doc No. - <b>" & e.CommandArgument.ToString() & "</b> will be deleted. Are you sure want to continue?<br/><br/>"

                RunScript("Confirmation('" & Msg & "');")
            End If
            LoadMandatoryFields()
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Opens a saved document into the entry form. It fills the header and disables its date,
    ''' builds detail rows with QOH fetched per row, binds them, then replaces each row's employee
    ''' and department names with lookups by code.
    ''' </summary>
    Sub ListGridViewforSearch(ByVal DocNumSearch As String)

        Try
            Dim objlnr As New Cylaza.Sysatro.CAS.Domain.LaundryBLL
            Dim dtHead As New DataTable
            Dim dtDtls As New DataTable
            Dim dtDtl As New DataTable
            Dim drDtl As DataRow
            Dim drNewRow As DataRow
            Dim Qoh As String
            Dim DeptCode As String
            Dim EmpCode As String
            ' A number of 0 or below skips both lookups. dtDtls then stays an empty table, so no
            ' rows are bound, but the view still switches to data entry.
            If Val(DocNumSearch) > 0 Then
                dtHead = objlnr.GetHeaderSearchResult(Val(DocNumSearch), "uniformCollectionWashing")
                dtDtls = objlnr.GetDtlsSearchResult(Val(DocNumSearch), "uniformCollectionWashing", DateTime.MinValue, DateTime.MinValue)
                If dtHead.Rows.Count > 0 Then
                    ' Written in dd/MM/yyyy, the same format that cmdSave_Click parses back.
                    txtDate.Value = Format(dtHead.Rows(0).Item("UCWD_REFDATE"), "dd/MM/yyyy")
                    txtDocNo.Value = dtHead.Rows(0).Item("UCWN_SERIAL").ToString()
                    If Not IsDBNull(dtHead.Rows(0).Item("UCWC_REMARKS")) Then
                        txtRemarks.Value = dtHead.Rows(0).Item("UCWC_REMARKS")
                    End If
                    setBaseControlsDisabled()
                End If
            End If
            If dtDtls.Rows.Count > 0 Then
                dtDtl.Columns.Add("SLno")
                dtDtl.Columns.Add("DeptName")
                dtDtl.Columns.Add("DeptCode")
                dtDtl.Columns.Add("EmpName")
                dtDtl.Columns.Add("EmpCode")
                dtDtl.Columns.Add("ItemName")
                dtDtl.Columns.Add("ItemCode")
                dtDtl.Columns.Add("QOH")
                dtDtl.Columns.Add("ReceivedQty")
                dtDtl.Columns.Add("ReturnedQty")
                For Each drDtl In dtDtls.Rows
                    drNewRow = dtDtl.NewRow
                    ' QOH is read from LaundryBLL for each item, department and employee, not from
                    ' the saved detail, so the form shows current stock.
                    Qoh = objlnr.GetQoh(drDtl("Itemcode"), drDtl("DeptCode"), drDtl("Empcode"))
                    drNewRow("SLno") = drDtl("SLno")
                    drNewRow("DeptName") = drDtl("DeptName")
                    drNewRow("DeptCode") = drDtl("DeptCode")
                    drNewRow("EmpName") = drDtl("EmpName")
                    drNewRow("ItemCode") = drDtl("ItemCode")
                    drNewRow("ItemName") = drDtl("ItemName")
                    drNewRow("EmpCode") = drDtl("EmpCode")
                    drNewRow("QOH") = Qoh
                    drNewRow("ReceivedQty") = drDtl("ReceivedQty")
                    drNewRow("ReturnedQty") = drDtl("ReturnedQty")
                    dtDtl.Rows.Add(drNewRow)
                Next drDtl
                rptItemSelection.DataSource = dtDtl
                rptItemSelection.DataBind()
                With rptItemSelection
                    ' Runs after DataBind, so the lookups by code overwrite the names the template
                    ' bound, both in the hidden fields that AddRow and DeleteRow copy and in the
                    ' visible labels.
                    For index As Integer = 0 To rptItemSelection.Items.Count - 1
                        EmpCode = DirectCast(rptItemSelection.Items(index).FindControl("hidEmpCode"), HtmlInputHidden).Value
                        DirectCast(rptItemSelection.Items(index).FindControl("hidEmpName"), HtmlInputHidden).Value = objlnr.GetEmpNameVIAempCode(EmpCode)
                        DirectCast(rptItemSelection.Items(index).FindControl("LBLempName"), Label).Text = CType(rptItemSelection.Items(index).FindControl("hidEmpName"), HtmlInputHidden).Value
                        DeptCode = DirectCast(rptItemSelection.Items(index).FindControl("hidDeptCode"), HtmlInputHidden).Value
                        DirectCast(rptItemSelection.Items(index).FindControl("hidDeptName"), HtmlInputHidden).Value = objlnr.GetDeptNameVIAdeptCode(DeptCode)
                        DirectCast(rptItemSelection.Items(index).FindControl("LBLDeptName"), Label).Text = CType(rptItemSelection.Items(index).FindControl("hidDeptName"), HtmlInputHidden).Value
                    Next
                End With
            End If
            DataEntryVisible()
            LoadMandatoryFields()
        Catch ex As Exception
            RunScript("ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');")
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub


    Protected Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

    End Sub

    ''' <summary>
    ''' Fills the footer's QOH box and hidEmpQoh for the department, employee and item codes
    ''' currently in its hidden lists. AddRow uses the two values to check the returned and received
    ''' quantities.
    ''' </summary>
    Protected Sub btnQoh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQoh.Click
        Dim objLnrQoh As New Cylaza.Sysatro.CAS.Domain.LaundryBLL
        Dim DepartmentCode As String
        Dim EmpNumCode As String
        Dim Qoh As String
        Dim itemCode As String
        Dim ctrl As Control

        ctrl = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
        DepartmentCode = DirectCast(ctrl.FindControl("txtDEPThideList"), HtmlInputHidden).Value
        EmpNumCode = DirectCast(ctrl.FindControl("txtEMPhideList"), HtmlInputHidden).Value
        itemCode = DirectCast(ctrl.FindControl("txtITEMhideList"), HtmlInputHidden).Value
        Qoh = objLnrQoh.GetQoh(itemCode, DepartmentCode, EmpNumCode)
        DirectCast(ctrl.FindControl("TXTQOH"), TextBox).Text = Qoh
        DirectCast(ctrl.FindControl("txtReceivedQTY"), TextBox).Focus()
        Dim strEmpQoh As String
        strEmpQoh = objLnrQoh.GetEmployeeQoh(itemCode, DepartmentCode, EmpNumCode)
        DirectCast(ctrl.FindControl("hidEmpQoh"), HtmlInputHidden).Value = strEmpQoh
        ctrl = Nothing
        LoadMandatoryFields()

    End Sub

    ''' <summary>
    ''' Cancels the displayed document through LaundryBLL. When the parameter is "N", the free-text
    ''' remark is used. Otherwise a reason must be chosen from ddlRemarks, and its text is sent as
    ''' the remark.
    ''' </summary>
    Protected Sub CancelConfirm_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelConfirm.ServerClick
        Dim objlnr As New Cylaza.Sysatro.CAS.Domain.LaundryBLL
        Dim CancelDocNo As String = txtDocNo.Value
        Dim CancelRemark As String = ""
        Dim status As Boolean
        If hdnEnableCancelfromMaster.Value = "N" Then
            CancelRemark = txtCancellationRemark.Value
        Else
            If Not ddlRemarks.SelectedValue = "" Then
                CancelRemark = ddlRemarks.SelectedItem.Text
            Else
                objGenFun.RunScript(Me, "ShowError('Error','Please select a Reason')", False)
                LoadMandatoryFields()
                Exit Sub
            End If
        End If
        ' Int32.Parse needs txtDocNo to hold an integer. It is filled by initializeDatas or
        ' ListGridViewforSearch.
        status = objlnr.CancelLaundryRequest(Int32.Parse(CancelDocNo), Session("UserCode"), CancelRemark)
        If status Then
            ' On success the message shows, and the parent dialog is closed after 5000 ms, that is
            ' 5 seconds.
            objGenFun.RunScript(Me, "ShowError('Informtion','Uniform Request Cancelled');setTimeout(function(){window.parent.$('#CallingPageDiv').dialog('close');},5000);", False)
            LoadMandatoryFields()
        Else
            objGenFun.RunScript(Me, "ShowError('Error','Unable to  Cancel  Uniform Request')", False)
            LoadMandatoryFields()
        End If
    End Sub
    ''' <summary>
    ''' Reads the mandatory-field settings for module "LD" and caches the table in
    ''' ViewState("Madatory") for AddRow's quantity checks. It marks or unmarks the footer quantity
    ''' box as Mandatory. Registered scripts only run for the current response, so nearly every
    ''' handler calls this again.
    ''' </summary>
    Private Sub LoadMandatoryFields()
        Dim objcom As New GenFunction
        Try
            Dim objSettings As New Cylaza.Sysatro.CAS.Domain.SettingsBLL
            Dim dt As DataTable = objSettings.GetMandatoryFieldsForModule("LD")
            If dt.Rows.Count > 0 Then
                ' Cached in ViewState, so AddRow on a later postback checks the same settings
                ' without another query.
                ViewState("Madatory") = dt
                If dt.Select("[MDC_SCREEN]='UNIFORM WASHING' AND [MDC_FIELD]='ReceivedQTY'").Count > 0 Then
                    objcom.RunScript(Me, "$('#rptItemSelection_txtReceivedQTY').addClass('Mandatory');", True)
                Else
                    objcom.RunScript(Me, "$('#rptItemSelection_txtReceivedQTY').removeClass('Mandatory');", True)
                End If
            Else
                ' Clearing the cache turns off both quantity checks in AddRow, since they require
                ' ViewState("Madatory") to be set.
                ViewState("Madatory") = Nothing
                objcom.RunScript(Me, "$('#txtMrp').removeClass('Mandatory');", True)
            End If
        Catch ex As Exception
            objcom.RunScript(Me, "ShowError('Error','Failed to load mandatory fields !');", True)
            objcom.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Puts the grid's header row in the table header section, so it renders inside a thead
    ''' element. Each data row's imgEdit1 button is registered for full postbacks.
    ''' </summary>
    Protected Sub grdList_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles grdList.RowDataBound
        Try
            If e.Row.RowType = DataControlRowType.Header Then
                e.Row.TableSection = TableRowSection.TableHeader
            ElseIf e.Row.RowType = DataControlRowType.DataRow Then
                '' A full postback: the cancel settings and reasons lie outside UpdatePanel1
                ScriptManger1.RegisterPostBackControl(e.Row.FindControl("imgEdit1"))
            End If
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
