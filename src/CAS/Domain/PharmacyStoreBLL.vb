Imports Npgsql
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Holds no fields. Each method runs one query through DataAccess.GetDataTable. The two GRN
    ''' lists share ListParameters, so the same seven arguments fill the same named placeholders in
    ''' both queries.
    ''' </summary>
    Public Class PharmacyStoreBLL

        ''' <summary>
        ''' The hospital's settings rows; the page reads HON_DECIMAL (inventory decimals) from the first.
        ''' </summary>
        Public Function GetInventorySettingsForHospital() As DataTable
            ' Takes no hospital argument and applies no filter, so every column of every
            ' hospital_settings row comes back and the caller picks the row.
            Return DataAccess.GetDataTable("SELECT * FROM hospital_settings")
        End Function

        ''' <summary>
        ''' The GRNs of a store counter dated fromDate to toDate (whole days, both ends included). Each filter
        ''' applies only when not empty: the note holds the item, its PO number, its GRN number, its supplier.
        ''' </summary>
        Public Function GetGRNList(ByVal storeCounter As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal itemCode As String, ByVal poNo As String, ByVal grnNo As String, ByVal supplierCode As String) As DataTable
            ' Each optional filter is written as (@x = '' OR ...), so an empty string switches it
            ' off. The item filter uses EXISTS, so a note with that item on several lines still
            ' appears once. The inner joins drop any note whose supplier or counter row is
            ' missing. grnstatus tests FA posting, then cancellation, then approval, so a note
            ' that is posted, cancelled and approved reads as posted into FA. Rows come in
            ' puc_slno order.
            Return DataAccess.GetDataTable(
                "SELECT g.puc_slno, g.pu_no, s.suc_name, g.puc_type, g.puc_billno, g.pud_billdate, g.pun_amount, g.pun_tax, " &
                "g.pun_othramt, g.pun_cess, g.pun_cashdiscount, c.usc_name, g.puc_cancel, " &
                "CASE WHEN g.puc_faposted = 'Y' THEN 'Cannot edit GRN already posted into FA' " &
                "WHEN g.puc_cancel = 'Y' THEN 'Cannot edit cancelled GRN' " &
                "WHEN g.puc_approved = 'Y' THEN 'Cannot edit approved GRN' ELSE 'Editable' END AS grnstatus " &
                "FROM grn g JOIN supplier s ON s.suc_code = g.suc_code JOIN store_counter c ON c.usc_code = g.usc_code " &
                "WHERE g.usc_code = @counter AND g.pud_date BETWEEN @from AND @to " &
                "AND (@item = '' OR EXISTS (SELECT 1 FROM grn_item i WHERE i.puc_slno = g.puc_slno AND i.itc_code = @item)) " &
                "AND (@po = '' OR g.puc_pono = @po) AND (@grnno = '' OR g.pu_no = @grnno) AND (@supplier = '' OR g.suc_code = @supplier) " &
                "ORDER BY g.puc_slno",
                ListParameters(storeCounter, fromDate, toDate, itemCode, poNo, grnNo, supplierCode))
        End Function

        ''' <summary>
        ''' The temporary GRNs, with the same arguments and filters as GetGRNList.
        ''' </summary>
        Public Function GetTempGRNList(ByVal storeCounter As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal itemCode As String, ByVal poNo As String, ByVal grnNo As String, ByVal supplierCode As String) As DataTable
            ' Follows the same plan as GetGRNList over temp_grn and temp_grn_item, dated by
            ' grd_date and ordered by grc_slno. It builds no status text; grc_cancel and
            ' grc_closed come back as they are for the caller to read.
            Return DataAccess.GetDataTable(
                "SELECT g.grc_slno, g.gr_no, g.grd_date, s.suc_name, g.grd_deldate, g.grc_delno, g.grn_amount, c.usc_name, " &
                "g.grc_cancel, g.grc_closed " &
                "FROM temp_grn g JOIN supplier s ON s.suc_code = g.suc_code JOIN store_counter c ON c.usc_code = g.usc_code " &
                "WHERE g.usc_code = @counter AND g.grd_date BETWEEN @from AND @to " &
                "AND (@item = '' OR EXISTS (SELECT 1 FROM temp_grn_item i WHERE i.grc_slno = g.grc_slno AND i.itc_code = @item)) " &
                "AND (@po = '' OR g.grc_pono = @po) AND (@grnno = '' OR g.gr_no = @grnno) AND (@supplier = '' OR g.suc_code = @supplier) " &
                "ORDER BY g.grc_slno",
                ListParameters(storeCounter, fromDate, toDate, itemCode, poNo, grnNo, supplierCode))
        End Function

        Private Function ListParameters(ByVal storeCounter As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal itemCode As String, ByVal poNo As String, ByVal grnNo As String, ByVal supplierCode As String) As NpgsqlParameter()
            ' .Date drops the time and the parameters are typed as Date, so BETWEEN covers whole
            ' days. For example, day 10 at 15:00 to day 12 at 01:00 becomes day 10 to day 12, both
            ' ends included. The text filters go in as given, and an empty string switches their
            ' filter off.
            Return {New NpgsqlParameter("counter", storeCounter),
                    New NpgsqlParameter("from", NpgsqlTypes.NpgsqlDbType.Date) With {.Value = fromDate.Date},
                    New NpgsqlParameter("to", NpgsqlTypes.NpgsqlDbType.Date) With {.Value = toDate.Date},
                    New NpgsqlParameter("item", itemCode), New NpgsqlParameter("po", poNo),
                    New NpgsqlParameter("grnno", grnNo), New NpgsqlParameter("supplier", supplierCode)}
        End Function
    End Class
End Namespace
