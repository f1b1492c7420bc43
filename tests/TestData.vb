Imports Npgsql
Imports Cylaza.Mediware.CAS.SqlDataLayer

''' <summary>
''' Each test's own rows: a store counter, supplier and user of its own, so tests never see each other's notes.
''' </summary>
Public Class TestData
    ''' <summary>
    ''' Counter is "C" plus the first 12 hex digits of a new GUID, so each instance gets its own
    ''' 13-character code; Supplier and User add one letter to it.
    ''' </summary>
    Public ReadOnly Counter As String = "C" & Guid.NewGuid().ToString("N").Substring(0, 12)
    Public ReadOnly Supplier As String = Counter & "S"
    Public ReadOnly User As String = Counter & "U"
    Public Const Ho As String = "HO1"

    Public Sub New()
        ' Both rows are inserted by column position, and each name is built from its code, such as
        ' the counter code followed by " counter".
        Exec("INSERT INTO store_counter VALUES (@c, @c || ' counter'); INSERT INTO supplier VALUES (@s, @s || ' supplier')",
             New NpgsqlParameter("c", Counter), New NpgsqlParameter("s", Supplier))
    End Sub

    ''' <summary>Adds a GRN dated on day, with the given column values; returns its serial.</summary>
    Public Function AddGrn(ByVal day As Date, Optional ByVal columns As String = "", Optional ByVal values As String = "") As Integer
        ' GRNs keep their number in pu_no and their date in pud_date, and puc_slno is returned as
        ' the serial.
        Return AddNote("grn", "pu_no", "pud_date", "puc_slno", day, columns, values)
    End Function

    Public Function AddTempGrn(ByVal day As Date, Optional ByVal columns As String = "", Optional ByVal values As String = "") As Integer
        Return AddNote("temp_grn", "gr_no", "grd_date", "grc_slno", day, columns, values)
    End Function

    Private Function AddNote(ByVal table As String, ByVal number As String, ByVal dateColumn As String, ByVal serial As String, ByVal day As Date, ByVal columns As String, ByVal values As String) As Integer
        ' With no number column given, '000000' is put first: columns "x" and values "1" become
        ' "pu_no, x" and "'000000', 1".
        If Not columns.Contains(number) Then columns = number & If(columns = "", "", ", " & columns) : values = "'000000'" & If(values = "", "", ", " & values)
        ' The column and value text goes into the SQL as written, and only the counter, supplier
        ' and date are parameters.
        Return CInt(Scalar(String.Format("INSERT INTO {0} (usc_code, suc_code, {1}, {2}) VALUES (@c, @s, @d, {3}) RETURNING {4}",
                                         table, dateColumn, columns, values, serial),
                           New NpgsqlParameter("c", Counter), New NpgsqlParameter("s", Supplier), New NpgsqlParameter("d", NpgsqlTypes.NpgsqlDbType.Date) With {.Value = day}))
    End Function

    ''' <summary>Puts the item on the note of that serial; table is grn_item or temp_grn_item.</summary>
    Public Shared Sub AddItem(ByVal table As String, ByVal serial As Integer, ByVal itemCode As String)
        ' The row is inserted by position: the note serial first, then the item code.
        Exec("INSERT INTO " & table & " VALUES (@n, @i)", New NpgsqlParameter("n", serial), New NpgsqlParameter("i", itemCode))
    End Sub

    Public Sub Grant(ByVal menuId As String, Optional ByVal addRight As String = "N")
        ' The grant row is written under the Ho code for this instance's user.
        Exec("INSERT INTO user_menu VALUES (@h, @u, @m, @a)", New NpgsqlParameter("h", Ho), New NpgsqlParameter("u", User),
             New NpgsqlParameter("m", menuId), New NpgsqlParameter("a", addRight))
    End Sub

    Public Shared Sub Exec(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter)
        ' The command runs through the same call as queries, and its result table is dropped.
        DataAccess.GetDataTable(sql, parameters)
    End Sub

    Public Shared Function Scalar(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As Object
        ' This reads the first column of the first row, so a statement that returns no rows fails
        ' here.
        Return DataAccess.GetDataTable(sql, parameters).Rows(0)(0)
    End Function
End Class
