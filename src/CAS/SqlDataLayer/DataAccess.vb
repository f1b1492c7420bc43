Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.SqlDataLayer
    ''' <summary>
    ''' Runs a query against PostgreSQL, with the connection string named "ConnectionString" in the config
    ''' file, and returns its rows.
    ''' </summary>
    Public Class DataAccess
        Public Shared Function GetDataTable(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                Using command As New NpgsqlCommand(sql, connection)
                    command.Parameters.AddRange(parameters)
                    Dim table As New DataTable
                    Using adapter As New NpgsqlDataAdapter(command)
                        adapter.Fill(table)
                    End Using
                    Return table
                End Using
            End Using
        End Function
    End Class
End Namespace
