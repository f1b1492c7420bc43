Imports Cylaza.Mediware.CAS.SqlDataLayer

''' <summary>
''' The rules the page's jobs rest on, in the data classes, against PostgreSQL.
''' </summary>
<TestFixture>
Public Class DataLayerTests
    ''' <summary>
    ''' A fixed day keeps each range in these tests independent of the real date; the notes are
    ''' placed around it.
    ''' </summary>
    Private ReadOnly Day As New Date(2030, 1, 10)
    Private ReadOnly Store As New PharmacyStoreBLL

    ''' <summary>
    ''' Reads the column as an integer from each row, in the order the query returned the rows. A
    ''' DataTable finds a column by name regardless of case, so "PUC_SLNO" matches the lowercase
    ''' puc_slno that PostgreSQL returns.
    ''' </summary>
    Private Function Serials(ByVal table As DataTable, ByVal column As String) As Integer()
        Return table.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(column))).ToArray()
    End Function

    <Test>
    Public Sub GRNList_TakesWholeDaysBothEndsIncluded_OfTheCounterOnly()
        Dim data As New TestData
        data.AddGrn(Day.AddDays(-1))
        Dim first = data.AddGrn(Day)
        Dim last = data.AddGrn(Day.AddDays(2))
        data.AddGrn(Day.AddDays(3))
        Dim other As New TestData
        other.AddGrn(Day)

        ' The times are dropped before binding, so the range is day 10 to day 12. The notes on day
        ' 9 and day 13 fall outside it, and the note under the other TestData is expected to be
        ' excluded by the counter.
        Dim list = Store.GetGRNList(data.Counter, Day.AddHours(15), Day.AddDays(2).AddHours(1), "", "", "", "")

        Assert.That(Serials(list, "PUC_SLNO"), [Is].EqualTo({first, last}))
    End Sub

    <Test>
    Public Sub GRNList_EachFilterAppliesOnlyWhenGiven()
        Dim data As New TestData
        Dim withItem = data.AddGrn(Day)
        TestData.AddItem("grn_item", withItem, "ITEM1")
        Dim withPo = data.AddGrn(Day, "puc_pono", "'000123'")
        Dim withNumber = data.AddGrn(Day, "pu_no", "'000077'")
        Dim other As New TestData
        Dim withSupplier = data.AddGrn(Day)
        ' Moves this note, which stays on data's counter, to the other TestData's supplier, so
        ' that the supplier filter below can single it out.
        TestData.Exec("UPDATE grn SET suc_code = @s WHERE puc_slno = @n", New Npgsql.NpgsqlParameter("s", other.Supplier), New Npgsql.NpgsqlParameter("n", withSupplier))

        ' With every filter empty, all four notes of the day come back in serial order; each
        ' following call sets exactly one filter.
        Assert.That(Serials(Store.GetGRNList(data.Counter, Day, Day, "", "", "", ""), "PUC_SLNO"), [Is].EqualTo({withItem, withPo, withNumber, withSupplier}))
        Assert.That(Serials(Store.GetGRNList(data.Counter, Day, Day, "ITEM1", "", "", ""), "PUC_SLNO"), [Is].EqualTo({withItem}))
        Assert.That(Serials(Store.GetGRNList(data.Counter, Day, Day, "", "000123", "", ""), "PUC_SLNO"), [Is].EqualTo({withPo}))
        Assert.That(Serials(Store.GetGRNList(data.Counter, Day, Day, "", "", "000077", ""), "PUC_SLNO"), [Is].EqualTo({withNumber}))
        Assert.That(Serials(Store.GetGRNList(data.Counter, Day, Day, "", "", "", other.Supplier), "PUC_SLNO"), [Is].EqualTo({withSupplier}))
    End Sub

    <Test>
    Public Sub GRNList_StatusTellsWhyANoteCannotBeEdited()
        Dim data As New TestData
        ' The note that is posted, cancelled and approved must read as posted into FA, because the
        ' CASE tests FA posting first; the next two notes check the lower branches in turn.
        data.AddGrn(Day, "puc_faposted, puc_cancel, puc_approved", "'Y', 'Y', 'Y'")
        data.AddGrn(Day, "puc_cancel, puc_approved", "'Y', 'Y'")
        data.AddGrn(Day, "puc_approved", "'Y'")
        data.AddGrn(Day)

        Dim list = Store.GetGRNList(data.Counter, Day, Day, "", "", "", "")

        ' GRNStatus finds the lowercase grnstatus column because the lookup ignores case. The
        ' expected order relies on the notes' serials rising in the order they were added.
        Assert.That(list.Rows.Cast(Of DataRow)().Select(Function(r) r("GRNStatus")),
                    [Is].EqualTo({"Cannot edit GRN already posted into FA", "Cannot edit cancelled GRN", "Cannot edit approved GRN", "Editable"}))
    End Sub

    <Test>
    Public Sub TempGRNList_KeepsToTheRangeCounterAndFilters()
        Dim data As New TestData
        data.AddTempGrn(Day.AddDays(-1))
        Dim plain = data.AddTempGrn(Day)
        Dim withItem = data.AddTempGrn(Day.AddDays(1), "gr_no, grc_pono", "'000005', '000321'")
        TestData.AddItem("temp_grn_item", withItem, "ITEM2")
        data.AddTempGrn(Day.AddDays(2))
        Dim other As New TestData
        other.AddTempGrn(Day)

        ' The range day 10 to day 11 leaves out the notes on day 9 and day 12, and the other
        ' TestData's note is expected to be excluded by the counter.
        Assert.That(Serials(Store.GetTempGRNList(data.Counter, Day, Day.AddDays(1), "", "", "", ""), "grc_slno"), [Is].EqualTo({plain, withItem}))
        ' All four filters at once still keep the one note that meets each of them.
        Assert.That(Serials(Store.GetTempGRNList(data.Counter, Day, Day.AddDays(1), "ITEM2", "000321", "000005", data.Supplier), "grc_slno"), [Is].EqualTo({withItem}))
        ' This expects the other TestData's supplier to differ from data's, so no temporary note
        ' of data's counter matches it.
        Assert.That(Store.GetTempGRNList(data.Counter, Day, Day.AddDays(1), "", "", "", other.Supplier).Rows.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub MenuRights_AreTheEntriesTheUserHoldsInThatHO()
        Dim data As New TestData
        data.Grant("ALLOW_EDIT_GRN")
        ' Only this grant carries "Y"; the Add checks below show that this argument is what sets
        ' the Add right.
        data.Grant("GRN", "Y")

        Dim held = New MenuBLL().GetUserMenuData(TestData.Ho, data.User, "", "PS", "S", "")

        Assert.That(held.Select("CMENU_UNIQUEID='ALLOW_EDIT_GRN'").Length, [Is].EqualTo(1))
        Assert.That(held.Select("CMENU_UNIQUEID='ALLOW_PRINT_GRN'").Length, [Is].EqualTo(0))
        Assert.That(New MenuBLL().GetUserMenuData("HO2", data.User, "", "PS", "S", "").Rows.Count, [Is].EqualTo(0))
        ' A non-empty parent narrows the list, and no entry held here is expected to have the
        ' parent "NONE", so nothing comes back.
        Assert.That(New MenuBLL().GetUserMenuData(TestData.Ho, data.User, "", "PS", "S", "NONE").Rows.Count, [Is].EqualTo(0))

        Dim dal As New UserProfileDAL
        Assert.That(dal.GetUserRightsByUniqueid(data.User, "PS", "GRN", TestData.Ho).Add, [Is].True)
        ' The entry is held but was granted without "Y", so Add is False. TGRN below is not
        ' granted at all, and HO2 holds no grant for this user.
        Assert.That(dal.GetUserRightsByUniqueid(data.User, "PS", "ALLOW_EDIT_GRN", TestData.Ho).Add, [Is].False)
        Assert.That(dal.GetUserRightsByUniqueid(data.User, "PS", "TGRN", TestData.Ho).Add, [Is].False)
        Assert.That(dal.GetUserRightsByUniqueid(data.User, "PS", "GRN", "HO2").Add, [Is].False)
    End Sub

    <Test>
    Public Sub PatientNumber_ShortFormIsWidenedAndFullFormKept()
        Dim patients As New PatientBLL
        ' "42" is all digits, so it is widened. The expected value holds only if the settings row
        ' has prefix PT and width 6, since "42".PadLeft(6, "0"c) gives "000042".
        Assert.That(patients.PatientNumberConvert("42"), [Is].EqualTo("PT000042"))
        Assert.That(patients.PatientNumberConvert("PT000042"), [Is].EqualTo("PT000042"))
    End Sub

    <Test>
    Public Sub GenFunction_RejectsBadDatesAndShowsNoDateAsEmpty()
        Dim value As Date
        ' TryParseExact fails for a day that does not exist (31 February) and for text that does
        ' not follow the given format exactly.
        Assert.That(New GenFunction().ConvertToDate("31/02/2030", value, "dd/MM/yyyy"), [Is].False)
        Assert.That(New GenFunction().ConvertToDate("2030-01-10", value, "dd/MM/yyyy"), [Is].False)
        Assert.That(New GenFunction().GetDateString(DBNull.Value, "dd/MM/yyyy"), [Is].EqualTo(""))
    End Sub
End Class
