Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> Public Class laundry_uniformcollectionorreturnwash_aspx
        Inherits Global.Laundry_UniformCollectionORreturnWash
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()> Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Laundry/UniformCollectionORreturnWash.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/Laundry/UniformCollectionORreturnWash.aspx"
                dependencies(1) = "~/Laundry/UniformCollectionORreturnWash.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()> Private Function __BuildControl__control3() As HtmlTitle
            Dim __ctrl As HtmlTitle
            __ctrl = New HtmlTitle()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Uniform Collection/Return for Washing"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            __ctrl.Href = "../Img/favicon.ico"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../css/LaundryStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control2() As HtmlHead
            Dim __ctrl As HtmlHead
            __ctrl = New HtmlHead("head")
            Dim __ctrl1 As HtmlTitle = Me.__BuildControl__control3()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlLink = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As HtmlLink = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As HtmlLink = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 20192, True))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlScriptManger1() As ScriptManager
            Dim __ctrl As ScriptManager
            __ctrl = New ScriptManager()
            Me.ScriptManger1 = __ctrl
            __ctrl.ID = "ScriptManger1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim __ctrl As UpdateProgress
            __ctrl = New UpdateProgress()
            Me.UpdateProgess1 = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
            __ctrl.ID = "UpdateProgess1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxtDocNo() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtDocNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Size = 10
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.ID = "txtDocNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            __ctrl.Value = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; padding-right: 1px;")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Doc#")
            __ctrl.MaxLength = 10
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltdDoc() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            Me.tdDoc = __ctrl
            __ctrl.ID = "tdDoc"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:4%")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20192, 308, True))
            Dim __ctrl1 As HtmlInputText = Me.__BuildControltxtDocNo()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxtDate() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtDate = __ctrl
            __ctrl.Size = 15
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.MaxLength = 30
            __ctrl.ID = "txtDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('txtDate','ddmmyyyy')")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Date of Transaction")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control10() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:8%")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20500, 317, True))
            Dim __ctrl1 As HtmlInputText = Me.__BuildControltxtDate()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxtRemarks() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtRemarks = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.ID = "txtRemarks"
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:100%;")
            __ctrl.MaxLength = 100
            __ctrl.Value = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Remarks")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control11() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:35%")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20817, 267, True))
            Dim __ctrl1 As HtmlInputText = Me.__BuildControltxtRemarks()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control12() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control9(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControltdDoc()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As HtmlTableCell = Me.__BuildControl__control10()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As HtmlTableCell = Me.__BuildControl__control11()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As HtmlTableCell = Me.__BuildControl__control12()
            __ctrl.Add(__ctrl4)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlDataEntryRow_1() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            Me.DataEntryRow_1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "DataEntryRow_1"
            Me.__BuildControl__control9(__ctrl.Cells)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxtDocNoSearch() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtDocNoSearch = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 40px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.ID = "txtDocNoSearch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            __ctrl.Value = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Doc#")
            __ctrl.MaxLength = 10
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxtDateSearch() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtDateSearch = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 5px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.MaxLength = 30
            __ctrl.ID = "txtDateSearch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('txtDateSearch','ddmmyyyy')")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Reference Date")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxtEntryDate() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtEntryDate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 5px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.MaxLength = 30
            __ctrl.ID = "txtEntryDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('txtEntryDate','ddmmyyyy')")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Entry Date")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxtRemarksSearch() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtRemarksSearch = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtRemarksSearch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
            __ctrl.MaxLength = 100
            __ctrl.Value = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Remarks : 3 or 4 characters are sufficient for the search")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlbtnSearch() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnSearch = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px; cursor: pointer")
            __ctrl.ID = "btnSearch"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = "Search [Alt+R]"
            __ctrl.AccessKey = "r"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlbtnClose() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnClose = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px; cursor: pointer")
            __ctrl.ID = "btnClose"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = "Close [Alt+O]"
            __ctrl.AccessKey = "o"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlTxtInit() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.TxtInit = __ctrl
            __ctrl.ID = "TxtInit"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "size: 10; width: 36px;")
            __ctrl.Name = "TxtInit"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grdItemStyle"
        End Sub

        <DebuggerNonUserCode()> Private Sub __BuildControl__control16(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grdHeader"
        End Sub

        <DebuggerNonUserCode()> Private Sub __BuildControl__control17(ByVal __ctrl As PagerSettings)
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
        End Sub

        <DebuggerNonUserCode()> Private Sub __BuildControl__control18(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control20() As BoundField
            Dim __ctrl As BoundField
            __ctrl = New BoundField()
            __ctrl.DataField = "DocNo"
            __ctrl.HeaderText = "Doc#"
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.HeaderStyle.CssClass = "centerHeaderText"
            __ctrl.ItemStyle.Width = New Unit(3.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control22(ByVal __ctrl As TableItemStyle)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control21() As BoundField
            Dim __ctrl As BoundField
            __ctrl = New BoundField()
            __ctrl.DataField = "NoDepartments"
            __ctrl.HeaderText = "No. of Departments Included"
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Right
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Right
            __ctrl.HeaderStyle.CssClass = "RightHeaderText"
            Me.__BuildControl__control22(__ctrl.HeaderStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control23() As BoundField
            Dim __ctrl As BoundField
            __ctrl = New BoundField()
            __ctrl.DataField = "NoEmployees"
            __ctrl.HeaderText = "No. of Employees Included"
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Right
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            __ctrl.HeaderStyle.CssClass = "RightHeaderText"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control24() As BoundField
            Dim __ctrl As BoundField
            __ctrl = New BoundField()
            __ctrl.DataField = "NoUniformTypes"
            __ctrl.HeaderText = "No. of Uniform Types"
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Right
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Right
            __ctrl.HeaderStyle.CssClass = "RightHeaderText"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control25() As BoundField
            Dim __ctrl As BoundField
            __ctrl = New BoundField()
            __ctrl.DataField = "ReceivedUniforms"
            __ctrl.HeaderText = "No. of Received"
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Right
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Right
            __ctrl.HeaderStyle.CssClass = "RightHeaderText"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control26() As BoundField
            Dim __ctrl As BoundField
            __ctrl = New BoundField()
            __ctrl.DataField = "ReturnedUniforms"
            __ctrl.HeaderText = "No. of Returned"
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Right
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Right
            __ctrl.HeaderStyle.CssClass = "RightHeaderText"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control27() As BoundField
            Dim __ctrl As BoundField
            __ctrl = New BoundField()
            __ctrl.DataField = "ReferenceDate"
            __ctrl.HeaderText = "Reference Date"
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control28() As BoundField
            Dim __ctrl As BoundField
            __ctrl = New BoundField()
            __ctrl.DataField = "EntryDate"
            __ctrl.HeaderText = "Entry Date"
            __ctrl.ItemStyle.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control29() As BoundField
            Dim __ctrl As BoundField
            __ctrl = New BoundField()
            __ctrl.DataField = "Remarks"
            __ctrl.ItemStyle.CssClass = "col"
            __ctrl.HeaderText = "Remarks"
            __ctrl.ItemStyle.Width = New Unit(20.0R, UnitType.Percentage)
            __ctrl.HeaderStyle.Width = New Unit(20.0R, UnitType.Percentage)
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control32() As ImageButton
            Dim __ctrl As ImageButton
            __ctrl = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgEdit1"
            __ctrl.ImageUrl = "../img/Edit.png"
            __ctrl.ToolTip = "Edit"
            __ctrl.CssClass = "NewButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "border: none;padding:2px;margin-top:2px")
            __ctrl.CommandName = "EditItem"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control32
            Return __ctrl
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.CommandArgument = Convert.ToString(DataBinder.Eval(Container, "DataItem.DocNo"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Sub __BuildControl__control31(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            Dim __ctrl1 As ImageButton = Me.__BuildControl__control32()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        End Sub

        <DebuggerNonUserCode()> Private Sub __BuildControl__control33(ByVal __ctrl As TableItemStyle)
        End Sub

        <DebuggerNonUserCode()> Private Sub __BuildControl__control34(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control30() As TemplateField
            Dim __ctrl As TemplateField
            __ctrl = New TemplateField()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31), Nothing)
            __ctrl.ItemStyle.Width = New Unit(4.0R, UnitType.Percentage)
            __ctrl.HeaderStyle.Width = New Unit(4.0R, UnitType.Percentage)
            Me.__BuildControl__control33(__ctrl.HeaderStyle)
            Me.__BuildControl__control34(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control19(ByVal __ctrl As DataControlFieldCollection)
            Dim __ctrl1 As BoundField = Me.__BuildControl__control20()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As BoundField = Me.__BuildControl__control21()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As BoundField = Me.__BuildControl__control23()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As BoundField = Me.__BuildControl__control24()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As BoundField = Me.__BuildControl__control25()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As BoundField = Me.__BuildControl__control26()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As BoundField = Me.__BuildControl__control27()
            __ctrl.Add(__ctrl7)
            Dim __ctrl8 As BoundField = Me.__BuildControl__control28()
            __ctrl.Add(__ctrl8)
            Dim __ctrl9 As BoundField = Me.__BuildControl__control29()
            __ctrl.Add(__ctrl9)
            Dim __ctrl10 As TemplateField = Me.__BuildControl__control30()
            __ctrl.Add(__ctrl10)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlgrdList() As GridView
            Dim __ctrl As GridView
            __ctrl = New GridView()
            Me.grdList = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "grdList"
            __ctrl.BorderStyle = BorderStyle.None
            __ctrl.CellSpacing = 0
            __ctrl.CellPadding = 0
            __ctrl.AllowPaging = False
            __ctrl.AutoGenerateColumns = False
            __ctrl.CssClass = "CommonTable dataTable"
            __ctrl.PageSize = 10
            __ctrl.GridLines = GridLines.None
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%")
            __ctrl.ShowHeader = True
            __ctrl.ShowHeaderWhenEmpty = True
            Me.__BuildControl__control15(__ctrl.RowStyle)
            Me.__BuildControl__control16(__ctrl.HeaderStyle)
            Me.__BuildControl__control17(__ctrl.PagerSettings)
            Me.__BuildControl__control18(__ctrl.PagerStyle)
            Me.__BuildControl__control19(__ctrl.Columns)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control14() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21084, 314, True))
            Dim __ctrl1 As HtmlInputText = Me.__BuildControltxtDocNoSearch()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim __ctrl2 As HtmlInputText = Me.__BuildControltxtDateSearch()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim __ctrl3 As HtmlInputText = Me.__BuildControltxtEntryDate()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim __ctrl4 As HtmlInputText = Me.__BuildControltxtRemarksSearch()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim __ctrl5 As Button = Me.__BuildControlbtnSearch()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim __ctrl6 As Button = Me.__BuildControlbtnClose()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim __ctrl7 As HtmlInputHidden = Me.__BuildControlTxtInit()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21398, 625, True))
            Dim __ctrl8 As GridView = Me.__BuildControlgrdList()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22023, 344, True))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control13(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control14()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlSearchROW() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            Me.SearchROW = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "SearchROW"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:100%")
            Me.__BuildControl__control13(__ctrl.Cells)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdnMode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnMode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control35(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22367, 2196, True))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control37() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                        <tr class=""TableData"">" & vbCrLf & "                                            <td style=""text-align:center;width:2%"">" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control37
            Return __ctrl
        End Function

        Public Sub __DataBind__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("SLno"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control38() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSLno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control38
            Return __ctrl
        End Function

        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("SLno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control39() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LBLDeptName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control39
            Return __ctrl
        End Function

        Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("DeptName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control40() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDeptName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control40
            Return __ctrl
        End Function

        Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DeptName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control41() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDeptCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control41
            Return __ctrl
        End Function

        Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DeptCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control43() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LBLempName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control43
            Return __ctrl
        End Function

        Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("EmpName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control44() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidEmpName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control44
            Return __ctrl
        End Function

        Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("EmpName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control45() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidEmpCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control45
            Return __ctrl
        End Function

        Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("EmpCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control42() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            __ctrl.TemplateControl = Me
            __ctrl.ID = "TCemp"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:20%")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl1 As Label = Me.__BuildControl__control43()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control44()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControl__control45()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control46() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            <td style=""width:20%"">" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control46
            Return __ctrl
        End Function

        Public Sub __DataBind__control46(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ItemName"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control47() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidItemName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control47
            Return __ctrl
        End Function

        Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ItemName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control48() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidItemCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control48
            Return __ctrl
        End Function

        Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ItemCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control49() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                             <td style=""text-align:right ;width:10%"">" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control49
            Return __ctrl
        End Function

        Public Sub __DataBind__control49(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(If(Not IsDBNull(Container.DataItem("QOH")), Container.DataItem("QOH"), 0), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control50() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "HIDQOH"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control50
            Return __ctrl
        End Function

        Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("QOH"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control51() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align:center"" >" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control51
            Return __ctrl
        End Function

        Public Sub __DataBind__control51(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ReceivedQty"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control52() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidReceivedQty"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control52
            Return __ctrl
        End Function

        Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ReceivedQty"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control53() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align:center"" >" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control53
            Return __ctrl
        End Function

        Public Sub __DataBind__control53(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ReturnedQty"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control54() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidReturnedQty"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control54
            Return __ctrl
        End Function

        Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ReturnedQty"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control55() As ImageButton
            Dim __ctrl As ImageButton
            __ctrl = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgEdit"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding:1px;margin-top:0px")
            __ctrl.CssClass = "NewButton"
            __ctrl.ImageUrl = "../Img/Edit.png"
            __ctrl.ToolTip = "Edit Row"
            __ctrl.CommandName = "EditRow"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control55
            Return __ctrl
        End Function

        Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.DataItem("Slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control56() As ImageButton
            Dim __ctrl As ImageButton
            __ctrl = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgDelete"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px;margin-top:0px")
            __ctrl.CssClass = "NewButton"
            __ctrl.ImageUrl = "../Img/boxclose.png"
            __ctrl.ToolTip = "Delete Row"
            __ctrl.CommandName = "DeleteRow"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control56
            Return __ctrl
        End Function

        Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.DataItem("Slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Sub __BuildControl__control36(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control37()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control38()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width:20%"">" & vbCrLf & "                                                "))
            Dim __ctrl3 As Label = Me.__BuildControl__control39()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl4 As HtmlInputHidden = Me.__BuildControl__control40()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControl__control41()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            "))
            Dim __ctrl6 As HtmlTableCell = Me.__BuildControl__control42()
            __parser.AddParsedSubObject(__ctrl6)
            Dim __ctrl7 As DataBoundLiteralControl = Me.__BuildControl__control46()
            __parser.AddParsedSubObject(__ctrl7)
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControl__control47()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl9 As HtmlInputHidden = Me.__BuildControl__control48()
            __parser.AddParsedSubObject(__ctrl9)
            Dim __ctrl10 As DataBoundLiteralControl = Me.__BuildControl__control49()
            __parser.AddParsedSubObject(__ctrl10)
            Dim __ctrl11 As HtmlInputHidden = Me.__BuildControl__control50()
            __parser.AddParsedSubObject(__ctrl11)
            Dim __ctrl12 As DataBoundLiteralControl = Me.__BuildControl__control51()
            __parser.AddParsedSubObject(__ctrl12)
            Dim __ctrl13 As HtmlInputHidden = Me.__BuildControl__control52()
            __parser.AddParsedSubObject(__ctrl13)
            Dim __ctrl14 As DataBoundLiteralControl = Me.__BuildControl__control53()
            __parser.AddParsedSubObject(__ctrl14)
            Dim __ctrl15 As HtmlInputHidden = Me.__BuildControl__control54()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  >" & vbCrLf & "                                                "))
            Dim __ctrl16 As ImageButton = Me.__BuildControl__control55()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  >" & vbCrLf & "                                                "))
            Dim __ctrl17 As ImageButton = Me.__BuildControl__control56()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control58() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            __ctrl.ID = "txtDEPT"
            CType(__ctrl, IAttributeAccessor).SetAttribute("HeaderStyle-HorizontalAlign", "left")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Department")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: left;width:90%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control59() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtDEPTactiveList"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control60() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtDEPThideList"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control61() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            __ctrl.ID = "txtEMP"
            CType(__ctrl, IAttributeAccessor).SetAttribute("HeaderStyle-HorizontalAlign", "left")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Employee")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: left;;width:90%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control62() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtEMPactiveList"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control63() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtEMPhideList"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control64() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            __ctrl.ID = "txtITEMS"
            CType(__ctrl, IAttributeAccessor).SetAttribute("HeaderStyle-HorizontalAlign", "left")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Item Name")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: left;;width:90%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control65() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtITEMactiveList"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control66() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtITEMhideList"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control67() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TXTQOH"
            CType(__ctrl, IAttributeAccessor).SetAttribute("HeaderStyle-HorizontalAlign", "right")
            __ctrl.Enabled = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "QOH")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: right;width:90%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("AutoComplete", "Off")
            __ctrl.MaxLength = 8
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control68() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidEmpQoh"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control69() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtReceivedQTY"
            CType(__ctrl, IAttributeAccessor).SetAttribute("HeaderStyle-HorizontalAlign", "right")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "two-digits")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Received QTY")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: center;width:90% ")
            CType(__ctrl, IAttributeAccessor).SetAttribute("AutoComplete", "Off")
            __ctrl.MaxLength = 8
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control70() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtReturnedQTY"
            CType(__ctrl, IAttributeAccessor).SetAttribute("HeaderStyle-HorizontalAlign", "right")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "two-digits")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Returned QTY")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: center;width:90% ")
            CType(__ctrl, IAttributeAccessor).SetAttribute("AutoComplete", "Off")
            __ctrl.MaxLength = 8
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control71() As ImageButton
            Dim __ctrl As ImageButton
            __ctrl = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ImageUrl = "../Img/OK.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 3px;margin-top:0px")
            __ctrl.CommandName = "AddRow"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "imgAdd"
            __ctrl.ToolTip = "Add Item"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control72() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootItemSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control73() As ImageButton
            Dim __ctrl As ImageButton
            __ctrl = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ImageUrl = "../img/boxclose.png"
            __ctrl.ID = "imgClear"
            __ctrl.CssClass = "NewButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "padding:0px;margin-top:0px")
            __ctrl.CommandName = "ClearRow"
            __ctrl.ToolTip = "Clear"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control57(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24563, 358, True))
            Dim __ctrl1 As TextBox = Me.__BuildControl__control58()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control59()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControl__control60()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width:20%"">" & vbCrLf & "                                                "))
            Dim __ctrl4 As TextBox = Me.__BuildControl__control61()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControl__control62()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl6 As HtmlInputHidden = Me.__BuildControl__control63()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width:20%"">" & vbCrLf & "                                                "))
            Dim __ctrl7 As TextBox = Me.__BuildControl__control64()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControl__control65()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl9 As HtmlInputHidden = Me.__BuildControl__control66()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align:right;width:10%"">" & vbCrLf & "                                                "))
            Dim __ctrl10 As TextBox = Me.__BuildControl__control67()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""text-align:center"">" & vbCrLf & "                                                "))
            Dim __ctrl11 As HtmlInputHidden = Me.__BuildControl__control68()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl12 As TextBox = Me.__BuildControl__control69()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align:center"">" & vbCrLf & "                                                "))
            Dim __ctrl13 As TextBox = Me.__BuildControl__control70()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td >" & vbCrLf & "                                                "))
            Dim __ctrl14 As ImageButton = Me.__BuildControl__control71()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td >" & vbCrLf & "                                                "))
            Dim __ctrl15 As HtmlInputHidden = Me.__BuildControl__control72()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                " & vbCrLf & "                                                "))
            Dim __ctrl16 As ImageButton = Me.__BuildControl__control73()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24921, 286, True))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlrptItemSelection() As Repeater
            Dim __ctrl As Repeater
            __ctrl = New Repeater()
            Me.rptItemSelection = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control35))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control36))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control57))
            __ctrl.ID = "rptItemSelection"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControldivRepeater() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.divRepeater = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divRepeater"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:100%;margin-top:1px;box-sizing:border-box;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   " & vbCrLf & "                            <div id=""divItemSelection""  style=""width:100%;"">" & vbCrLf & "                                "))
            Dim __ctrl1 As HtmlInputHidden = Me.__BuildControlhdnMode()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl2 As Repeater = Me.__BuildControlrptItemSelection()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                    " & vbCrLf & "                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlcmdSave() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.cmdSave = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cmdSave"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; cursor: pointer;")
            __ctrl.Text = "Save [Alt+S]"
            __ctrl.CssClass = "NewButton"
            __ctrl.AccessKey = "s"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlcmdCancel() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.cmdCancel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cmdCancel"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; cursor: pointer;")
            __ctrl.Text = "Cancel [Alt+L]"
            __ctrl.CssClass = "NewButton"
            __ctrl.UseSubmitBehavior = False
            __ctrl.AccessKey = "L"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlcmdSearch() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.cmdSearch = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cmdSearch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; cursor: pointer;")
            __ctrl.Text = "Search [Alt+R]"
            __ctrl.CssClass = "NewButton"
            __ctrl.UseSubmitBehavior = False
            __ctrl.AccessKey = "r"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlcmdClear() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.cmdClear = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cmdClear"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; cursor: pointer;")
            __ctrl.Text = "Clear"
            __ctrl.CssClass = "NewButton"
            __ctrl.UseSubmitBehavior = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlcmdClose() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.cmdClose = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cmdClose"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; cursor: pointer;")
            __ctrl.Text = "Close [Alt+O]"
            __ctrl.CssClass = "NewButton"
            __ctrl.UseSubmitBehavior = False
            __ctrl.AccessKey = "o"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlbtnQoh() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnQoh = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnQoh"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; cursor: pointer;display:none;")
            __ctrl.CssClass = "NewButton"
            __ctrl.UseSubmitBehavior = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlDivBottomSave() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.DivBottomSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "DivBottomSave"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed; bottom: -4px; background-color: #f1f1f1; width: 100%; height: 48px; padding: 10px; text-align: right; box-sizing: border-box;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table width=""100%"" border=""0"" cellspacing=""0"" cellpadding=""2"" style=""height: 100%;"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                              "))
            Dim __ctrl1 As Button = Me.__BuildControlcmdSave()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             "))
            Dim __ctrl2 As Button = Me.__BuildControlcmdCancel()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                               "))
            Dim __ctrl3 As Button = Me.__BuildControlcmdSearch()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl4 As Button = Me.__BuildControlcmdClear()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                               " & vbCrLf & "                                "))
            Dim __ctrl5 As Button = Me.__BuildControlcmdClose()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl6 As Button = Me.__BuildControlbtnQoh()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25207, 668, True))
            Dim __ctrl1 As HtmlTableRow = Me.__BuildControlDataEntryRow_1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                               " & vbCrLf & "                            </table>" & vbCrLf & "                            <table style=""width:100%"">" & vbCrLf & "                             "))
            Dim __ctrl2 As HtmlTableRow = Me.__BuildControlSearchROW()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
            Dim __ctrl3 As HtmlGenericControl = Me.__BuildControldivRepeater()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          " & vbCrLf & "        </div>" & vbCrLf & "                "))
            Dim __ctrl4 As HtmlGenericControl = Me.__BuildControlDivBottomSave()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 " & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control75() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "cmdSave"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control76() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "cmdCancel"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control77() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "cmdClear"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control78() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "cmdClose"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control79() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btnQoh"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control74(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim __ctrl1 As AsyncPostBackTrigger = Me.__BuildControl__control75()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As AsyncPostBackTrigger = Me.__BuildControl__control76()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As AsyncPostBackTrigger = Me.__BuildControl__control77()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As AsyncPostBackTrigger = Me.__BuildControl__control78()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As AsyncPostBackTrigger = Me.__BuildControl__control79()
            __ctrl.Add(__ctrl5)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel
            __ctrl = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            __ctrl.ID = "UpdatePanel1"
            Me.__BuildControl__control74(__ctrl.Triggers)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlLBLmsg() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.LBLmsg = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LBLmsg"
            __ctrl.Visible = False
            __ctrl.ForeColor = System.Drawing.Color.Green
            __ctrl.Font.Size = New FontUnit(New Unit(12.0R, UnitType.Point))
            __ctrl.Text = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnEnableCancelfromMaster() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdnEnableCancelfromMaster = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnEnableCancelfromMaster"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnCancelationReason() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdnCancelationReason = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCancelationReason"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxtCancellationRemark() As HtmlTextArea
            Dim __ctrl As HtmlTextArea
            __ctrl = New HtmlTextArea()
            Me.txtCancellationRemark = __ctrl
            __ctrl.Name = "txtCancellationRemark"
            __ctrl.ID = "txtCancellationRemark"
            __ctrl.Rows = 5
            __ctrl.Cols = 18
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Cancellation remarks")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "Off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display:none;width: 90%;" & vbCrLf & "                                                                    margin-left: 2px; text-align: left; padding-right: 2px; ")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "249")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlddlRemarks() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.ddlRemarks = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ddlRemarks"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "float:right;width:90%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Cancellation Remarks")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlCancelConfirm() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.CancelConfirm = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top :1em;float:right;")
            __ctrl.Value = "Save"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            __ctrl.ID = "CancelConfirm"
            __ctrl.Name = "CancelConfirm"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm
            __ctrl = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim __ctrl1 As ScriptManager = Me.__BuildControlScriptManger1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25875, 584, True))
            Dim __ctrl2 As UpdateProgress = Me.__BuildControlUpdateProgess1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            Dim __ctrl3 As UpdatePanel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl4 As Label = Me.__BuildControlLBLmsg()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "          " & vbCrLf & "        " & vbCrLf & "        "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControlhdnEnableCancelfromMaster()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            Dim __ctrl6 As HtmlInputHidden = Me.__BuildControlhdnCancelationReason()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26459, 341, True))
            Dim __ctrl7 As HtmlTextArea = Me.__BuildControltxtCancellationRemark()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26800, 260, True))
            Dim __ctrl8 As DropDownList = Me.__BuildControlddlRemarks()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  </td>" & vbCrLf & "                  </tr>" & vbCrLf & "                  <tr>" & vbCrLf & "                  <td>" & vbCrLf & "                     <div style=""width: 91%; height: 20px;  padding: 3px; padding-left: 28px;"" id=""PatientDetails"">" & vbCrLf & "                    "))
            Dim __ctrl9 As HtmlInputButton = Me.__BuildControlCancelConfirm()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>  " & vbCrLf & "           </div>  " & vbCrLf & "    " & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControlTree(ByVal __ctrl As laundry_uniformcollectionorreturnwash_aspx)
            Me.InitializeCulture()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim __ctrl1 As HtmlHead = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body onload=""forFocusingCursor()"">" & vbCrLf & "    "))
            Dim __ctrl2 As HtmlForm = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()> Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()> Public Overrides Function GetTypeHashCode() As Integer
            Return -421494826
        End Function

        <DebuggerNonUserCode()> Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
