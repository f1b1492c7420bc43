Imports Npgsql
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.SqlDataLayer
    Public Class UserProfileDAL
        ''' <summary>
        ''' The user's rights on one menu entry of a module in that HO: Add only where the user holds it.
        ''' </summary>
        Public Function GetUserRightsByUniqueid(ByVal userCode As String, ByVal moduleCode As String, ByVal uniqueId As String, ByVal hoCode As String) As UserRightsDto
            Dim rows As DataTable = DataAccess.GetDataTable(
                "SELECT 1 FROM user_menu u JOIN menu m ON m.cmenu_uniqueid = u.cmenu_uniqueid " &
                "WHERE u.usercode = @user AND m.module_code = @module AND u.cmenu_uniqueid = @uid AND u.hocode = @ho AND u.add_right = 'Y'",
                New NpgsqlParameter("user", userCode), New NpgsqlParameter("module", moduleCode),
                New NpgsqlParameter("uid", uniqueId), New NpgsqlParameter("ho", hoCode))
            Return New UserRightsDto With {.Add = rows.Rows.Count > 0}
        End Function
    End Class
End Namespace
