Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class pharmacystore_grnlistview_aspx
        Inherits Global.PharmacyStore_GRNListView
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/GRNListView.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(7) As String
                dependencies(0) = "~/PharmacyStore/GRNListView.aspx"
                dependencies(1) = "~/PharmacyStore/PharmacyStore.master"
                dependencies(2) = "~/PharmacyStore/PharmacyStore.master.vb"
                dependencies(3) = "~/UIComponents/Alerts.ascx"
                dependencies(4) = "~/UIComponents/Alerts.ascx.vb"
                dependencies(5) = "~/UIComponents/ToolBar.ascx"
                dependencies(6) = "~/UIComponents/ToolBar.ascx.vb"
                dependencies(7) = "~/PharmacyStore/GRNListView.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
        End Sub

        Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 0, 2932, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("BlockAdd")))
            Me.WriteUTF8ResourceString(__w, 2932, 5494, True)
            __w.Write(DateTime.Today.ToString("dd MMM yyyy"))
            __w.Write("');" & vbCrLf & vbCrLf & "            $('#txtSelectedDate').val('")
            __w.Write(DateTime.Today.ToString("dd/MM/yyyy"))
            Me.WriteUTF8ResourceString(__w, 8426, 5365, True)
            __w.Write(Session("StoreCounter"))
            Me.WriteUTF8ResourceString(__w, 13791, 17495, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div style=""top: 30px;"" class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim progress As New UpdateProgress()
            UpdateProgress1 = progress
            progress.TemplateControl = Me
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            progress.ID = "UpdateProgress1"
            progress.AssociatedUpdatePanelID = "UpdatePanel2"
            Return progress
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCounterChange() As HtmlInputText
            Dim input As New HtmlInputText()
            btnCounterChange = input
            input.TemplateControl = Me
            input.ID = "btnCounterChange"
            CType(input, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnseltype() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnseltype = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnseltype"
            hidden.Value = "GRN"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan1() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            Span1 = span
            span.TemplateControl = Me
            span.ID = "Span1"
            CType(span, IAttributeAccessor).SetAttribute("class", "UserName")
            CType(span, IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px; padding-right: 25px;")
            Dim parser As IParserAccessor = span
            parser.AddParsedSubObject(New LiteralControl("From"))
            Return span
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFrmDate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtFrmDate = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("onclick", "javascript: NewCal('DoctorContentPlaceHolder_txtFrmDate', 'ddmmyyyy')")
            CType(input, IAttributeAccessor).SetAttribute("readonly", "")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 70px;")
            input.ID = "txtFrmDate"
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan2() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            Span2 = span
            span.TemplateControl = Me
            span.ID = "Span2"
            CType(span, IAttributeAccessor).SetAttribute("class", "UserName")
            CType(span, IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px; padding-right: 25px;")
            Dim parser As IParserAccessor = span
            parser.AddParsedSubObject(New LiteralControl("To"))
            Return span
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtToDate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtToDate = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("onclick", "javascript: NewCal('DoctorContentPlaceHolder_txtToDate', 'ddmmyyyy')")
            CType(input, IAttributeAccessor).SetAttribute("readonly", "")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 70px;")
            input.ID = "txtToDate"
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnShow() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnShow = button
            button.TemplateControl = Me
            button.ID = "btnShow"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("tabindex", "3")
            CType(button, IAttributeAccessor).SetAttribute("accesskey", "R")
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px; height: 26px; margin-left: 6px;")
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.Value = "Search [Alt+R]"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltitleGRN() As HtmlGenericControl
            Dim header As New HtmlGenericControl("h1")
            titleGRN = header
            header.TemplateControl = Me
            header.ID = "titleGRN"
            CType(header, IAttributeAccessor).SetAttribute("style", "display: flex;")
            Dim parser As IParserAccessor = header
            parser.AddParsedSubObject(New LiteralControl("GRN"))
            Return header
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtItemSearch() As HtmlInputText
            Dim input As New HtmlInputText()
            txtItemSearch = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtItemSearch"
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Search Item")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtsup() As HtmlInputText
            Dim input As New HtmlInputText()
            txtsup = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtsup"
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Supplier")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 18%;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtgrnno() As HtmlInputText
            Dim input As New HtmlInputText()
            txtgrnno = input
            input.TemplateControl = Me
            input.ID = "txtgrnno"
            CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 7%;")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "GRN#")
            CType(input, IAttributeAccessor).SetAttribute("onblur", "GetNumber(this,6);")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtsearch() As HtmlInputText
            Dim input As New HtmlInputText()
            txtsearch = input
            input.TemplateControl = Me
            input.ID = "txtsearch"
            CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 7%;")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("onblur", "GetNumber(this,6);")
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "PO#")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnItemcode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnItemcode = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnItemcode"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnsucode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnsucode = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnsucode"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnGRNSearch() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnGRNSearch = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnGRNSearch"
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnTempGRNSearch() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnTempGRNSearch = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnTempGRNSearch"
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlinfodiv() As HtmlGenericControl
            Dim division As New HtmlGenericControl("div")
            infodiv = division
            division.TemplateControl = Me
            CType(division, IAttributeAccessor).SetAttribute("class", "cssNoContent")
            division.ID = "infodiv"
            CType(division, IAttributeAccessor).SetAttribute("style", "margin-top: 59px; display: block")
            Dim parser As IParserAccessor = division
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                No Data Found !" & vbCrLf & "                            "))
            Return division
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlTableCell
            Dim cell As New HtmlTableCell("th")
            cell.TemplateControl = Me
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 2%; text-align: center;")
            cell.ID = "thPrint"
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As Control)
            Dim printHeaderCell As HtmlTableCell
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31286, 2777, True))
            printHeaderCell = __BuildControl__control5()
            parser.AddParsedSubObject(printHeaderCell)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </tr>" & vbCrLf & "                                                </thead><tbody>" & vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(18, 17)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""width: 3%; text-align: left;"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 5%; text-align: left;"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(2, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 15%; text-align: left;max-width: 100px; text-overflow: ellipsis;"" title=' ")
            literal.SetStaticString(3, "'>" & vbCrLf & "                                                    ")
            literal.SetStaticString(4, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""text-align: left; width: 5%;"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(5, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""text-align: left; width: 10%;"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(6, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 5%; text-align: left;"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(7, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 8%; text-align: right;"" class=""roundIt"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(8, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 8%; text-align: right;"" class=""roundIt"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(9, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 8%; text-align: right;"" class=""roundIt"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(10, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 8%; text-align: right;"" class=""roundIt"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(11, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 8%; text-align: right; padding-right: 10px;"" class=""roundIt"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(12, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 5%; text-align: left; "">" & vbCrLf & "                                                    ")
            literal.SetStaticString(13, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 5%; text-align: left;"">" & vbCrLf & "                                                    <div title='Cancelled GRN' ")
            literal.SetStaticString(14, vbCrLf & "                                                        class="" Cancel Legend LGShadow"">" & vbCrLf & "                                                        CN" & vbCrLf & "                                                    </div>" & vbCrLf & "                                                    <div title='")
            literal.SetStaticString(15, "' ")
            literal.SetStaticString(16, vbCrLf & "                                                        class="" Approved Legend LGShadow"">" & vbCrLf & "                                                        AD" & vbCrLf & "                                                    </div>" & vbCrLf & "                                                    <div title='GRN Posted into FA' ")
            literal.SetStaticString(17, vbCrLf & "                                                        class="" FA Legend LGShadow "">" & vbCrLf & "                                                        FA" & vbCrLf & "                                                    </div>" & vbCrLf & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 3%;"">" & vbCrLf & "                                                    " & vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control7
            Return literal
        End Function

        Public Sub __DataBind__control7(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, Convert.ToString(item.DataItem("PU_NO"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, Convert.ToString(item.DataItem("SUC_NAME"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, Convert.ToString(item.DataItem("SUC_NAME"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, Convert.ToString(IIf(item.DataItem("PUC_TYPE") = "R", "Credit", "Cash"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, Convert.ToString(Me.TrimString(item.DataItem("PUC_BILLNO")), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(6, Convert.ToString(New GenFunction().GetDateString(item.DataItem("PUD_BILLDATE"), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(7, Convert.ToString(Me.TrimString(item.DataItem("PUN_AMOUNT")), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(8, Convert.ToString(Me.TrimString(item.DataItem("PUN_TAX")), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(9, Convert.ToString(Me.TrimString(item.DataItem("PUN_OTHRAMT")), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(10, Convert.ToString(Me.TrimString(item.DataItem("PUN_CESS")), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(11, Convert.ToString(item.DataItem("PUN_CASHDISCOUNT"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(12, Convert.ToString(item.DataItem("usc_name"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(13, Convert.ToString(IIf(item.DataItem("PUC_CANCEL") = "Y", "", "style='display:none;'"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(14, Convert.ToString(item.DataItem("GRNStatus"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(15, Convert.ToString(IIf(item.DataItem("PUC_CANCEL") = "N" And LCase(item.DataItem("GRNStatus")) <> "editable", "", "style='display:none;'"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(16, Convert.ToString(IIf(item.DataItem("PUC_CANCEL") = "N" And LCase(item.DataItem("GRNStatus")) = "cannot edit grn already posted into fa", "", "style='display:none;'"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "IMGedit"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px;width:16px;")
            button.CssClass = "NewButton"
            AddHandler button.DataBinding, AddressOf __DataBinding__control8
            Return button
        End Function

        Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim button As ImageButton = CType(sender, ImageButton)
            item = CType(button.BindingContainer, RepeaterItem)
            button.ImageUrl = Convert.ToString(IIf(LCase(item.DataItem("GRNStatus")) = "editable", "../Img/Edit.png", "../img/view.png"), CultureInfo.CurrentCulture)
            button.ToolTip = Convert.ToString(IIf(LCase(item.DataItem("GRNStatus")) = "editable", "Edit GRN", "Click to View"), CultureInfo.CurrentCulture)
            button.CommandName = Convert.ToString(IIf(LCase(item.DataItem("GRNStatus")) = "editable", "EditRow", "View"), CultureInfo.CurrentCulture)
            button.CommandArgument = Convert.ToString(item.DataItem("PUC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidStatus"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control9
            Return hidden
        End Function

        Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("GRNStatus"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, vbCrLf & "                                                    <img src=""../img/Tool-Print.png""  id=""btnPrint"" style=""padding:1px;"" class=""btnPrint NewButton""   title=""Print"" data-pucslno='")
            literal.SetStaticString(1, "' />" & vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control11
            Return literal
        End Function

        Public Sub __DataBind__control11(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("PUC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            cell.TemplateControl = Me
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 2%; text-align: center;")
            cell.ID = "tdPrint"
            Dim printLiteral As DataBoundLiteralControl = __BuildControl__control11()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(printLiteral)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim rowLiteral As DataBoundLiteralControl = __BuildControl__control7()
            Dim editButton As ImageButton
            Dim statusHidden As HtmlInputHidden
            Dim printCell As HtmlTableCell
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowLiteral)
            editButton = __BuildControl__control8()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                        "))
            statusHidden = __BuildControl__control9()
            parser.AddParsedSubObject(statusHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                "))
            printCell = __BuildControl__control10()
            parser.AddParsedSubObject(printCell)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </tr>" & vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </tbody></table>" & vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptGRNList() As Repeater
            Dim list As New Repeater()
            rptGRNList = list
            list.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4))
            list.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control6))
            list.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            list.ID = "rptGRNList"
            list.Visible = True
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnGRNeditRight() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnGRNeditRight = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnGRNeditRight"
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnGRNPrint() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnGRNPrint = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnGRNPrint"
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivRpt() As HtmlGenericControl
            Dim division As New HtmlGenericControl("div")
            divRpt = division
            division.ID = "divRpt"
            Dim grnList As Repeater
            Dim editRightHidden, printHidden As HtmlInputHidden
            Dim parser As IParserAccessor = division
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            grnList = __BuildControlrptGRNList()
            parser.AddParsedSubObject(grnList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            editRightHidden = __BuildControlhdnGRNeditRight()
            parser.AddParsedSubObject(editRightHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            printHidden = __BuildControlhdnGRNPrint()
            parser.AddParsedSubObject(printHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return division
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivContentClaims() As HtmlGenericControl
            Dim division As New HtmlGenericControl("div")
            DivContentClaims = division
            division.TemplateControl = Me
            division.ID = "DivContentClaims"
            CType(division, IAttributeAccessor).SetAttribute("style", " height: 100%; margin-top: 4px; background-position: center; overflow: auto; background-repeat: no-repeat; width: auto;")
            Dim reportDivision As HtmlGenericControl
            Dim parser As IParserAccessor = division
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            reportDivision = __BuildControldivRpt()
            parser.AddParsedSubObject(reportDivision)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return division
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34063, 2196, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(11, 10)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""width: 5%; text-align: left;"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%; text-align: left;"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(2, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%; text-align: left;"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(3, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 15%; text-align: left; max-width: 150px; text-overflow:ellipsis;"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(4, vbCrLf & "                                                    " & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%; text-align: left; "">" & vbCrLf & "                                                    ")
            literal.SetStaticString(5, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%; text-align: left; "">" & vbCrLf & "                                                    ")
            literal.SetStaticString(6, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%; text-align: right; padding-right: 10px;"" class=""roundIt"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(7, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%; text-align: left; "">" & vbCrLf & "                                                    ")
            literal.SetStaticString(8, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 5%; text-align: left; "">" & vbCrLf & "                                                    <div title='Cancelled GRN' ")
            literal.SetStaticString(9, vbCrLf & "                                                        class="" Cancel Legend LGShadow"">" & vbCrLf & "                                                        CN" & vbCrLf & "                                                    </div>" & vbCrLf & "                                                    <div title='Closed GRN' ")
            literal.SetStaticString(10, vbCrLf & "                                                        class="" Close Legend LGShadow"">" & vbCrLf & "                                                        CL" & vbCrLf & "                                                    </div>" & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 5%;"">" & vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control15
            Return literal
        End Function

        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, Convert.ToString(item.DataItem("GR_NO"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, Convert.ToString(New GenFunction().GetDateString(item.DataItem("GRD_DATE"), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, Convert.ToString(item.DataItem("SUC_NAME"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, Convert.ToString(New GenFunction().GetDateString(item.DataItem("GRD_DELDATE"), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, Convert.ToString(item.DataItem("GRC_DELNO"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(6, Convert.ToString(Me.TrimString(item.DataItem("GRN_AMOUNT")), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(7, Convert.ToString(item.DataItem("usc_name"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(8, Convert.ToString(IIf(item.DataItem("GRC_CANCEL") = "Y", "", "style='display:none;'"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(9, Convert.ToString(IIf(item.DataItem("GRC_CLOSED") = "Y", "", "style='display:none;'"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "IMGedit"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; margin-top: 1px;")
            AddHandler button.DataBinding, AddressOf __DataBinding__control16
            Return button
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim button As ImageButton = CType(sender, ImageButton)
            item = CType(button.BindingContainer, RepeaterItem)
            button.ImageUrl = Convert.ToString(IIf(item.DataItem("GRC_CANCEL") = "N" And item.DataItem("GRC_CLOSED") = "N", "../Img/Edit.png", "../img/view.png"), CultureInfo.CurrentCulture)
            button.ToolTip = Convert.ToString(IIf(item.DataItem("GRC_CANCEL") = "N" And item.DataItem("GRC_CLOSED") = "N", "Edit Temp GRN", "Click to View"), CultureInfo.CurrentCulture)
            button.CommandName = Convert.ToString(IIf(item.DataItem("GRC_CANCEL") = "N" And item.DataItem("GRC_CLOSED") = "N", "EditRow", "View"), CultureInfo.CurrentCulture)
            button.CssClass = Convert.ToString(IIf(item.DataItem("GRC_CANCEL") = "N" And item.DataItem("GRC_CLOSED") = "N", "NewButton btnEdit", "NewButton btnEdit1"), CultureInfo.CurrentCulture)
            CType(button, IAttributeAccessor).SetAttribute("data-GrcSlNo", Convert.ToString(item.DataItem("grc_slno"), CultureInfo.CurrentCulture))
            button.CommandArgument = Convert.ToString(item.DataItem("grc_slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidtempGRNStatus"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control17
            Return hidden
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("GRC_CLOSED"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            Dim rowLiteral As DataBoundLiteralControl = __BuildControl__control15()
            Dim editButton As ImageButton
            Dim statusHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowLiteral)
            editButton = __BuildControl__control16()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                                    " & vbCrLf & "                                        "))
            statusHidden = __BuildControl__control17()
            parser.AddParsedSubObject(statusHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </tbody></table>" & vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptTempGRNList() As Repeater
            Dim list As New Repeater()
            rptTempGRNList = list
            list.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
            list.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14))
            list.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control18))
            list.ID = "rptTempGRNList"
            list.Visible = True
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHidden1() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Hidden1 = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "Hidden1"
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivRptTempGrn() As HtmlGenericControl
            Dim division As New HtmlGenericControl("div")
            divRptTempGrn = division
            division.ID = "divRptTempGrn"
            CType(division, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            Dim tempGrnList As Repeater
            Dim extraHidden As HtmlInputHidden
            Dim parser As IParserAccessor = division
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            tempGrnList = __BuildControlrptTempGRNList()
            parser.AddParsedSubObject(tempGrnList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            extraHidden = __BuildControlHidden1()
            parser.AddParsedSubObject(extraHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return division
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivTempGRNList() As HtmlGenericControl
            Dim division As New HtmlGenericControl("div")
            divTempGRNList = division
            division.TemplateControl = Me
            division.ID = "divTempGRNList"
            CType(division, IAttributeAccessor).SetAttribute("style", "height: 100%; margin-top: 4px; background-position: center; overflow: auto; background-repeat: no-repeat; width: auto; display: flex;")
            Dim reportDivision As HtmlGenericControl
            Dim parser As IParserAccessor = division
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            reportDivision = __BuildControldivRptTempGrn()
            parser.AddParsedSubObject(reportDivision)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return division
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnGRNId() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnGRNId = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnGRNId"
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnInveDecimal() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnInveDecimal = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnInveDecimal"
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivCancelled() As HtmlGenericControl
            Dim division As New HtmlGenericControl("div")
            divCancelled = division
            division.TemplateControl = Me
            CType(division, IAttributeAccessor).SetAttribute("class", "SummaryCount Canceled")
            division.ID = "divCancelled"
            Dim parser As IParserAccessor = division
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        0" & vbCrLf & "                    "))
            Return division
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlradCancelled() As RadioButton
            Dim radio As New RadioButton()
            radCancelled = radio
            radio.TemplateControl = Me
            radio.ApplyStyleSheetSkin(Me)
            radio.GroupName = "Summary"
            radio.ID = "radCancelled"
            CType(radio, IAttributeAccessor).SetAttribute("Style", "display: none;")
            Return radio
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivtotReq() As HtmlGenericControl
            Dim division As New HtmlGenericControl("div")
            divtotReq = division
            division.TemplateControl = Me
            CType(division, IAttributeAccessor).SetAttribute("class", "SummaryCount Total")
            division.ID = "divtotReq"
            Dim parser As IParserAccessor = division
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        0" & vbCrLf & "                    "))
            Return division
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlradTotal() As RadioButton
            Dim radio As New RadioButton()
            radTotal = radio
            radio.TemplateControl = Me
            radio.ApplyStyleSheetSkin(Me)
            radio.GroupName = "Summary"
            radio.ID = "radTotal"
            CType(radio, IAttributeAccessor).SetAttribute("Style", "display: none;")
            Return radio
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnTotTxt() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnTotTxt = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnTotTxt"
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnNew() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnNew = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            CType(button, IAttributeAccessor).SetAttribute("style", "margin-right: -14px;margin-top: -1px;height: 28px;")
            button.ID = "btnNew"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton eventNew")
            button.Value = "Add New [Alt+N]"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim counterChangeInput, supplierInput, grnNoInput, poSearchInput As HtmlInputText
            Dim itemCodeHidden, supplierCodeHidden As HtmlInputHidden
            Dim grnSearchButton, tempGrnSearchButton As HtmlInputButton
            Dim infoDivision, contentClaimsDivision, tempGrnListDivision As HtmlGenericControl
            Dim selTypeHidden, grnIdHidden, inveDecimalHidden As HtmlInputHidden
            Dim cancelledDivision As HtmlGenericControl
            Dim cancelledRadio As RadioButton
            Dim totalDivision As HtmlGenericControl
            Dim totalRadio As RadioButton
            Dim totalTextHidden As HtmlInputHidden
            Dim addNewButton As HtmlInputButton
            Dim fromSpan As HtmlGenericControl
            Dim fromDateInput As HtmlInputText
            Dim toSpan As HtmlGenericControl
            Dim toDateInput As HtmlInputText
            Dim showButton As HtmlInputButton
            Dim titleHeader As HtmlGenericControl
            Dim itemSearchInput As HtmlInputText
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            counterChangeInput = __BuildControlbtnCounterChange()
            parser.AddParsedSubObject(counterChangeInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""DivSerach""  style=""position: absolute;margin-left: 274px;margin-top: -37px;width: auto;"" >" & vbCrLf & "                "))
            selTypeHidden = __BuildControlhdnseltype()
            parser.AddParsedSubObject(selTypeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            fromSpan = __BuildControlSpan1()
            parser.AddParsedSubObject(fromSpan)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            fromDateInput = __BuildControltxtFrmDate()
            parser.AddParsedSubObject(fromDateInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            toSpan = __BuildControlSpan2()
            parser.AddParsedSubObject(toSpan)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            toDateInput = __BuildControltxtToDate()
            parser.AddParsedSubObject(toDateInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            showButton = __BuildControlbtnShow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(36259, 339, True))
            titleHeader = __BuildControltitleGRN()
            parser.AddParsedSubObject(titleHeader)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(36598, 779, True))
            itemSearchInput = __BuildControltxtItemSearch()
            parser.AddParsedSubObject(itemSearchInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            Supplier" & vbCrLf & "                                            "))
            supplierInput = __BuildControltxtsup()
            parser.AddParsedSubObject(supplierInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            GRN#" & vbCrLf & "                                            "))
            grnNoInput = __BuildControltxtgrnno()
            parser.AddParsedSubObject(grnNoInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            PO#" & vbCrLf & "                                            "))
            poSearchInput = __BuildControltxtsearch()
            parser.AddParsedSubObject(poSearchInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37377, 1344, True))
            itemCodeHidden = __BuildControlhdnItemcode()
            parser.AddParsedSubObject(itemCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            supplierCodeHidden = __BuildControlhdnsucode()
            parser.AddParsedSubObject(supplierCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            </div>" & vbCrLf & "                      " & vbCrLf & "                        "))
            grnSearchButton = __BuildControlbtnGRNSearch()
            parser.AddParsedSubObject(grnSearchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            tempGrnSearchButton = __BuildControlbtnTempGRNSearch()
            parser.AddParsedSubObject(tempGrnSearchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  " & vbCrLf & "                        " & vbCrLf & "                  " & vbCrLf & "                            "))
            infoDivision = __BuildControlinfodiv()
            parser.AddParsedSubObject(infoDivision)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            contentClaimsDivision = __BuildControlDivContentClaims()
            parser.AddParsedSubObject(contentClaimsDivision)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            tempGrnListDivision = __BuildControldivTempGRNList()
            parser.AddParsedSubObject(tempGrnListDivision)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     " & vbCrLf & "                        "))
            grnIdHidden = __BuildControlhdnGRNId()
            parser.AddParsedSubObject(grnIdHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(38721, 461, True))
            inveDecimalHidden = __BuildControlhdnInveDecimal()
            parser.AddParsedSubObject(inveDecimalHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(39182, 491, True))
            cancelledDivision = __BuildControldivCancelled()
            parser.AddParsedSubObject(cancelledDivision)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class='SummaryNote Canceled'>" & vbCrLf & "                        Cancelled GRN" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
            cancelledRadio = __BuildControlradCancelled()
            parser.AddParsedSubObject(cancelledRadio)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                " & vbCrLf & "                <div id=""DivTot"" class='SummaryMain'>" & vbCrLf & "                    "))
            totalDivision = __BuildControldivtotReq()
            parser.AddParsedSubObject(totalDivision)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class='SummaryNote Total'>" & vbCrLf & "                        <b class='DocName'>Total GRN</b>" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
            totalRadio = __BuildControlradTotal()
            parser.AddParsedSubObject(totalRadio)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            totalTextHidden = __BuildControlhdnTotTxt()
            parser.AddParsedSubObject(totalTextHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(39673, 1258, True))
            addNewButton = __BuildControlbtnNew()
            parser.AddParsedSubObject(addNewButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel2 = panel
            panel.TemplateControl = Me
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            panel.ID = "UpdatePanel2"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divLoadStatus"" class=""divLoadStatus"" style=""display: none;"">" & vbCrLf & "        Refreshing...." & vbCrLf & "    </div>" & vbCrLf & "    "))
            progress = __BuildControlUpdateProgress1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            panel = __BuildControlUpdatePanel2()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_grnlistview_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/PharmacyStore/PharmacyStore.master"
            __ctrl.EnableEventValidation = False
            InitializeCulture()
            AddContentTemplate("Masterhead", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            AddContentTemplate("DoctorContentPlaceHolder", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -827805937
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
