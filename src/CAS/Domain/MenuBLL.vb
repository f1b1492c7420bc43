Imports Npgsql
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Domain
    Public Class MenuBLL
        ''' <summary>
        ''' The menu entries (CMENU_UNIQUEID) of a module and menu type that the user holds in that HO; parent
        ''' narrows them only when not empty.
        ''' </summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal parent As String) As DataTable
            Return DataAccess.GetDataTable(
                "SELECT m.cmenu_uniqueid FROM menu m JOIN user_menu u ON u.cmenu_uniqueid = m.cmenu_uniqueid " &
                "WHERE u.hocode = @ho AND u.usercode = @user AND m.module_code = @module AND m.menu_type = @type " &
                "AND (@parent = '' OR m.parent_uniqueid = @parent) ORDER BY m.cmenu_uniqueid",
                New NpgsqlParameter("ho", hoCode), New NpgsqlParameter("user", userCode), New NpgsqlParameter("module", moduleCode),
                New NpgsqlParameter("type", menuType), New NpgsqlParameter("parent", parent))
        End Function
    End Class
End Namespace
