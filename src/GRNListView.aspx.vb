' Code-behind for a page that lists goods-received records in two modes, GRN and temporary GRN,
' chosen by the hidden field hdnseltype ("GRN" or "TGRN"). The first request sets the date range
' to today, picks GRN mode and fills the GRN repeater. Later requests send Show and counter
' changes through btnShow_ServerClick, which picks FillRepeater or LoadTempGRNList from
' hdnseltype. Both loaders check the dd/MM/yyyy dates, query by the session store counter and the
' search fields, and can narrow the result to cancelled rows. They also reload the menu rights
' into ViewState("Rights") and set hidden flags that the ItemDataBound handlers read for each row,
' so those flags must be set before DataBind runs. EditDelRights shows the New button from the Add
' right for the current mode.
Imports System.IO
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware
Imports Cylaza.Mediware.CAS.Domain

Partial Class PharmacyStore_GRNListView
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared helper used for the session check, date parsing, script registration and logging.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Reused by FillRepeater; Page_Load and LoadTempGRNList create their own PharmacyStoreBLL
    ''' instances instead.
    ''' </summary>
    Dim _storeBLL As New CAS.Domain.PharmacyStoreBLL


    ''' <summary>
    ''' CheckSession runs first on every request. On postback this handler runs before any button
    ''' handler, so the title and highlight set below show the mode from before the click. The GRN
    ''' and temporary GRN search handlers then overwrite them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        _genFun.CheckSession()

        If Page.IsPostBack = False Then
            ' Rows(0) is read without a row check, so the settings table must hold at least one
            ' row or this line throws.
            Dim InDt As DataTable = New CAS.Domain.PharmacyStoreBLL().GetInventorySettingsForHospital()

            hdnInveDecimal.Value = InDt.Rows(0)("HON_DECIMAL")
            txtToDate.Value = Date.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' AddMonths(0) keeps the same date, so the default range is the single day of today.
            txtFrmDate.Value = Date.Now.AddMonths(0).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            LoadRights()
            hdnseltype.Value = "GRN"
            FillRepeater()
            EditDelRights()
        Else
            ' Rights and the New button are refreshed on every postback, so the row flags and
            ' EditDelRights read current data.
            LoadRights()
            EditDelRights()
        End If
        _genFun.RunScript(Me, "SetDataTable();", True)

        ' Any value other than "TGRN", including an empty one, gets the GRN title and highlight.
        If hdnseltype.Value = "GRN" Then
            titleGRN.InnerHtml = "GRN"
            _genFun.RunScript(Me, "$('#spnGRN').addClass('ActiveButton1');$('#spnTempGRN').removeClass('ActiveButton1');", True)
        ElseIf hdnseltype.Value = "TGRN" Then
            titleGRN.InnerHtml = "Temporary GRN"
            _genFun.RunScript(Me, "$('#spnTempGRN').addClass('ActiveButton1');$('#spnGRN').removeClass('ActiveButton1');", True)
        Else
            titleGRN.InnerHtml = "GRN"
            _genFun.RunScript(Me, "$('#spnGRN').addClass('ActiveButton1');$('#spnTempGRN').removeClass('ActiveButton1');", True)
        End If

    End Sub

    Protected Sub btnShow_ServerClick(sender As Object, e As EventArgs) Handles btnShow.ServerClick
        ' Any value other than "GRN", including an empty one, loads the temporary list.
        If hdnseltype.Value = "GRN" Then
            hdnseltype.Value = "GRN"
            FillRepeater()
        Else
            LoadTempGRNList()
        End If
    End Sub

    ''' <summary>
    ''' Fills rptGRNList and the summary counts. Any exception, including an invalid date, is logged
    ''' and shown to the user as a generic load error.
    ''' </summary>
    Private Sub FillRepeater()
        DivContentClaims.Visible = True
        divTempGRNList.Visible = False
        Try
            Dim dt As DataTable

            Dim d1 As Date

            Dim d2 As Date

            If _genFun.ConvertToDate(txtFrmDate.Value.Trim(), d1, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid From Date")
            End If

            If _genFun.ConvertToDate(txtToDate.Value.Trim(), d2, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid To Date")
            End If
            ' Example: From 10/05/2024 and To 09/05/2024 shows the warning, binds an empty table
            ' and leaves; the Finally block still hides the loading status.
            If d2 < d1 Then
                _genFun.RunScript(Me, "ShowError('Warning','From date cannot be greater than to date')", True)

                rptGRNList.DataSource = New DataTable
                rptGRNList.DataBind()
                Exit Sub
            End If

            ' The session store counter is passed as stored, together with the item code, search
            ' text, GRN number and hdnsucode filters.
            dt = _storeBLL.GetGRNList(Session("StoreCounter"), d1, d2, hdnItemcode.Value.Trim, txtsearch.Value.Trim, txtgrnno.Value, hdnsucode.Value)
            ' Holds a DataTable.Select expression over PUC_CANCEL, and is only non-empty when
            ' radCancelled is checked.
            Dim CancelFilter As New StringBuilder
            If radCancelled.Checked = True Then
                CancelFilter.Append(" PUC_CANCEL='Y'")
                _genFun.RunScript(Me, "$('.Canceled').addClass('SummaryActive');", True)
            Else
                _genFun.RunScript(Me, "$('.Total').addClass('SummaryActive');", True)
            End If
            Dim InDt As DataTable = _storeBLL.GetInventorySettingsForHospital()
            hdnInveDecimal.Value = InDt.Rows(0)("HON_DECIMAL")
            If dt.Rows.Count > 0 Then
                hdnGRNId.Value = "grn"
                LoadRights()
                ' Holds the menu table LoadRights just stored. A right counts as granted if any
                ' row carries its CMENU_UNIQUEID.
                Dim dtaccess As DataTable = ViewState("Rights")
                Dim editRightRows() As DataRow = dtaccess.Select("CMENU_UNIQUEID='ALLOW_EDIT_GRN'")
                If editRightRows.Count > 0 Then
                    hdnGRNeditRight.Value = "Y"
                Else
                    hdnGRNeditRight.Value = "N"
                End If
                Dim printRightRows() As DataRow = dtaccess.Select("CMENU_UNIQUEID='ALLOW_PRINT_GRN'")
                If printRightRows.Count > 0 Then
                    hdnGRNPrint.Value = "Y"
                Else
                    hdnGRNPrint.Value = "N"
                End If
                ' With both radios checked, the cancelled rows are bound and the grid is shown
                ' even if none match.
                If CancelFilter.ToString.Trim.Length > 0 And radTotal.Checked = True Then
                    rptGRNList.DataSource = dt.Select(CancelFilter.ToString.Trim)
                    rptGRNList.DataBind()
                    _genFun.RunScript(Me, "DecimalPlaceRounding();", False)
                    divRpt.Visible = True
                    infodiv.Visible = False
                ElseIf CancelFilter.ToString.Trim.Length > 0 Then
                    rptGRNList.DataSource = dt.Select(CancelFilter.ToString.Trim)
                    rptGRNList.DataBind()
                    _genFun.RunScript(Me, "DecimalPlaceRounding();", False)
                    If dt.Select(CancelFilter.ToString.Trim).Count > 0 Then
                        divRpt.Visible = True
                        infodiv.Visible = False
                    Else
                        divRpt.Visible = False
                        infodiv.Visible = True
                    End If
                Else
                    rptGRNList.DataSource = dt
                    rptGRNList.DataBind()
                    _genFun.RunScript(Me, "DecimalPlaceRounding();", False)
                    divRpt.Visible = True
                    infodiv.Visible = False
                End If
                ' Controls(0).Controls(0) reaches the header template, which must contain thPrint.
                ' This keeps the print header in step with the per-row tdPrint cells set in
                ' ItemDataBound.
                If hdnGRNPrint.Value = "N" Then
                    CType(rptGRNList.Controls(0).Controls(0).FindControl("thPrint"), System.Web.UI.HtmlControls.HtmlTableCell).Visible = False
                Else
                    CType(rptGRNList.Controls(0).Controls(0).FindControl("thPrint"), System.Web.UI.HtmlControls.HtmlTableCell).Visible = True
                End If
            Else
                ' The repeater is not rebound here, so any earlier rows stay in it but are hidden
                ' with divRpt.
                divRpt.Visible = False
                infodiv.Visible = True
            End If
            ' Counts come from the unfiltered table. Example: 10 rows with 3 cancelled show 3 and
            ' 10, whichever radio is checked.
            divCancelled.InnerText = dt.Select("PUC_CANCEL='Y'").Count
            divtotReq.InnerText = dt.Rows.Count

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")


            _genFun.RunScript(Me, "ShowError('Error','Failed to load List ');", True)
        Finally
            ' Runs on every path, including the early exit and errors, so the loading indicator is
            ' always cleared.
            _genFun.RunScript(Me, "$('#divLoadStatus').hide();", True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" for DBNull. The length test uses the trimmed text, but Substring cuts the
    ''' untrimmed text, so leading spaces count toward the 16 characters kept. Shorter values are
    ''' returned as they came.
    ''' </summary>
    Protected Function TrimString(ByVal Val As Object) As String

        If IsDBNull(Val) Then
            Return ""
        Else
            If Val.ToString.Trim.Length > 16 Then
                Return Val.ToString.Substring(0, 16)
            Else
                Return Val
            End If
        End If

    End Function

    ''' <summary>
    ''' Stores the user's menu data for the "PS"/"S" arguments in ViewState, where both list loaders
    ''' read it after calling this.
    ''' </summary>
    Private Sub LoadRights()
        Dim tmenu As New MenuBLL
        Dim tmenudata As DataTable
        tmenudata = tmenu.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "PS", "S", "")
        ViewState("Rights") = tmenudata
    End Sub

    ''' <summary>
    ''' "GRN" asks for GRN rights and every other value asks for TGRN rights; btnNew visibility
    ''' follows only the Add flag.
    ''' </summary>
    Private Sub EditDelRights()
        Dim vRights As CAS.Core.UserRightsDto
        Dim UserDAL As New CAS.SqlDataLayer.UserProfileDAL()
        If hdnseltype.Value = "GRN" Then
            vRights = UserDAL.GetUserRightsByUniqueid(Session("UserCode"), "PS", "GRN", Session("HoCode"))
        Else
            vRights = UserDAL.GetUserRightsByUniqueid(Session("UserCode"), "PS", "TGRN", Session("HoCode"))
        End If
        If vRights.Add = True Then
            btnNew.Visible = True
        Else
            btnNew.Visible = False
        End If
    End Sub
    Protected Sub btnCounterChange_ServerChange(sender As Object, e As EventArgs) Handles btnCounterChange.ServerChange
        ' Rights are reloaded before the list shown (hdnseltype, as Search takes it) is filled again for
        ' Session("StoreCounter").
        LoadRights()
        btnShow_ServerClick(sender, e)
        EditDelRights()
    End Sub
    ''' <summary>
    ''' CommandArgument is trimmed and passed to the client callGrn with 'E' for edit or 'V' for
    ''' view. Any other command name does nothing.
    ''' </summary>
    Protected Sub rptGRNList_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptGRNList.ItemCommand


        Dim CommandName As String = e.CommandName

        Select Case CommandName

            Case "EditRow"
                _genFun.RunScript(Me, "callGrn('" + Trim(e.CommandArgument) + "','E');", True)
            Case "View"
                _genFun.RunScript(Me, "callGrn('" + Trim(e.CommandArgument) + "','V');", True)
        End Select
    End Sub

    ''' <summary>
    ''' Header and footer items are skipped. Rows read the flags FillRepeater set before binding.
    ''' </summary>
    Protected Sub rptGRNList_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptGRNList.ItemDataBound

        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then

            'edit
            If hdnGRNeditRight.Value = "N" Then
                ' Without the edit right, the edit button becomes a view button, so ItemCommand
                ' receives "View" instead of "EditRow". With the right, the markup defaults stay.
                CType(e.Item.FindControl("IMGedit"), ImageButton).Visible = True
                CType(e.Item.FindControl("IMGedit"), ImageButton).ToolTip = "Click to View"
                CType(e.Item.FindControl("IMGedit"), ImageButton).CommandName = "View"
                CType(e.Item.FindControl("IMGedit"), ImageButton).ImageUrl = "../Img/view.png"

            End If
            If hdnGRNPrint.Value = "N" Then
                CType(e.Item.FindControl("tdPrint"), System.Web.UI.HtmlControls.HtmlTableCell).Visible = False
            Else
                CType(e.Item.FindControl("tdPrint"), System.Web.UI.HtmlControls.HtmlTableCell).Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' FillRepeater does not read hdnseltype, so setting the mode after it is harmless.
    ''' EditDelRights runs last so it reads the new "GRN" value.
    ''' </summary>
    Protected Sub btnGRNSearch_ServerClick(sender As Object, e As EventArgs) Handles btnGRNSearch.ServerClick
        FillRepeater()
        DivContentClaims.Visible = True
        divTempGRNList.Visible = False
        titleGRN.InnerHtml = "GRN"
        hdnseltype.Value = "GRN"
        _genFun.RunScript(Me, " $('DoctorContentPlaceHolder_hdnseltype').val('GRN');", False)
        _genFun.RunScript(Me, "$('#spnGRN').addClass('ActiveButton1');$('#spnTempGRN').removeClass('ActiveButton1');", True)
        EditDelRights()
    End Sub


    ''' <summary>
    ''' LoadTempGRNList does not switch panels itself, so the visibility changes here are what show
    ''' the temporary list. EditDelRights runs after the mode is set to "TGRN".
    ''' </summary>
    Protected Sub btnTempGRNSearch_ServerClick(sender As Object, e As EventArgs) Handles btnTempGRNSearch.ServerClick
        LoadTempGRNList()
        DivContentClaims.Visible = False
        divTempGRNList.Visible = True
        titleGRN.InnerHtml = "Temporary GRN"
        hdnseltype.Value = "TGRN"
        _genFun.RunScript(Me, "$('#spnTempGRN').addClass('ActiveButton1');$('#spnGRN').removeClass('ActiveButton1');", True)
        EditDelRights()
    End Sub

    ''' <summary>
    ''' Follows the same steps as FillRepeater over GRC_CANCEL, rptTempGRNList and divRptTempGrn. It
    ''' reads only the edit right and leaves hdnGRNPrint unchanged.
    ''' </summary>
    Private Sub LoadTempGRNList()

        Try
            Dim dt As DataTable

            Dim d1 As Date

            Dim d2 As Date

            If _genFun.ConvertToDate(txtFrmDate.Value.Trim(), d1, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid From Date")
            End If

            If _genFun.ConvertToDate(txtToDate.Value.Trim(), d2, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid To Date")
            End If
            ' Besides the warning and the empty bind, focus is moved back to the From date.
            If d2 < d1 Then
                _genFun.RunScript(Me, "ShowError('Warning','From date cannot be greater than to date')", True)
                txtFrmDate.Focus()
                rptTempGRNList.DataSource = New DataTable
                rptTempGRNList.DataBind()
                Exit Sub
            End If

            dt = New CAS.Domain.PharmacyStoreBLL().GetTempGRNList(Session("StoreCounter"), d1, d2, hdnItemcode.Value.Trim, txtsearch.Value.Trim, txtgrnno.Value, hdnsucode.Value)

            Dim CancelFilter As New StringBuilder
            If radCancelled.Checked = True Then
                CancelFilter.Append(" GRC_CANCEL='Y'")
                _genFun.RunScript(Me, "$('.Canceled').addClass('SummaryActive');", True)
            Else
                _genFun.RunScript(Me, "$('.Total').addClass('SummaryActive');", True)
            End If
            Dim InDt As DataTable = New CAS.Domain.PharmacyStoreBLL().GetInventorySettingsForHospital()
            hdnInveDecimal.Value = InDt.Rows(0)("HON_DECIMAL")
            If dt.Rows.Count > 0 Then
                ' Marks the loaded list as the temporary one, where FillRepeater writes "grn".
                hdnGRNId.Value = "tempgrn"
                LoadRights()
                Dim dtaccess As DataTable = ViewState("Rights")
                Dim editRightRows() As DataRow = dtaccess.Select("CMENU_UNIQUEID='ALLOW_EDIT_GRN'")
                If editRightRows.Count > 0 Then
                    hdnGRNeditRight.Value = "Y"
                Else
                    hdnGRNeditRight.Value = "N"
                End If
                If CancelFilter.ToString.Trim.Length > 0 And radTotal.Checked = True Then
                    rptTempGRNList.DataSource = dt.Select(CancelFilter.ToString.Trim)
                    rptTempGRNList.DataBind()
                    _genFun.RunScript(Me, "DecimalPlaceRounding();", False)
                    divRptTempGrn.Visible = True
                    infodiv.Visible = False
                ElseIf CancelFilter.ToString.Trim.Length > 0 Then
                    rptTempGRNList.DataSource = dt.Select(CancelFilter.ToString.Trim)
                    rptTempGRNList.DataBind()
                    _genFun.RunScript(Me, "DecimalPlaceRounding();", False)
                    If dt.Select(CancelFilter.ToString.Trim).Count > 0 Then
                        divRptTempGrn.Visible = True
                        infodiv.Visible = False
                    Else
                        divRptTempGrn.Visible = False
                        infodiv.Visible = True
                    End If
                Else
                    rptTempGRNList.DataSource = dt
                    rptTempGRNList.DataBind()
                    _genFun.RunScript(Me, "DecimalPlaceRounding();", False)
                    divRptTempGrn.Visible = True
                    infodiv.Visible = False
                End If

            Else
                ' Unlike FillRepeater, the empty result is bound, which clears earlier rows. Both
                ' grids are then hidden behind the info panel.
                rptTempGRNList.DataSource = dt
                rptTempGRNList.DataBind()
                divRptTempGrn.Visible = False
                divRpt.Visible = False
                infodiv.Visible = True
            End If
            divCancelled.InnerText = dt.Select("GRC_CANCEL='Y'").Count
            divtotReq.InnerText = dt.Rows.Count
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")


            _genFun.RunScript(Me, "ShowError('Error','Failed to load List ');", True)
        Finally
            _genFun.RunScript(Me, "$('#divLoadStatus').hide();", True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same edit-to-view swap as the GRN list but does not touch any print column.
    ''' </summary>
    Protected Sub rptTempGRNList_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptTempGRNList.ItemDataBound


        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then

            'edit
            If hdnGRNeditRight.Value = "N" Then
                CType(e.Item.FindControl("IMGedit"), ImageButton).Visible = True
                CType(e.Item.FindControl("IMGedit"), ImageButton).ToolTip = "Click to View"
                CType(e.Item.FindControl("IMGedit"), ImageButton).CommandName = "View"
                CType(e.Item.FindControl("IMGedit"), ImageButton).ImageUrl = "../Img/view.png"
            End If
        End If
    End Sub


    ''' <summary>
    ''' Page method called from client script. It trims the number and hands it to PatientBLL; a
    ''' null Ptno throws on Trim.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function PatientNoConvert(ByVal Ptno As String) As String
        Dim pt As New CAS.Domain.PatientBLL
        Return pt.PatientNumberConvert(Ptno.Trim)
    End Function
End Class
