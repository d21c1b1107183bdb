Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Settings read from the same database that DbAccess opens.
    ''' </summary>
    Public Class SettingsBLL

        ''' <summary>MDC_SCREEN, MDC_FIELD of the mandatory fields of a module.</summary>
        Public Function GetMandatoryFieldsForModule(ByVal moduleCode As String) As DataTable
            ' A module with no entries gives an empty table.
            Return DbAccess.GetDataTable("SELECT MDC_SCREEN AS ""MDC_SCREEN"", MDC_FIELD AS ""MDC_FIELD"" FROM MANDATORY_FIELDS WHERE MDC_MODULE = @module", New NpgsqlParameter("module", moduleCode))
        End Function

    End Class

    ''' <summary>Connection to the laundry database named by the LaundryConnection setting.</summary>
    Friend Module DbAccess

        ''' <summary>
        ''' The connection string is read on every call and the connection is returned already open.
        ''' The caller owns it and must dispose it.
        ''' </summary>
        Friend Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(System.Configuration.ConfigurationManager.AppSettings("LaundryConnection"))
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' Each call opens and closes its own connection, so these reads never join another
        ''' caller's transaction.
        ''' </summary>
        Friend Function GetDataTable(ByVal sql As String, ByVal ParamArray params() As NpgsqlParameter) As DataTable
            Using con As NpgsqlConnection = OpenConnection(), cmd As New NpgsqlCommand(sql, con)
                cmd.Parameters.AddRange(params)
                Dim dt As New DataTable
                Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' Load reads every row before the reader closes. The column names come from
                    ' the query's aliases.
                    dt.Load(rdr)
                End Using
                Return dt
            End Using
        End Function

        Friend Function GetScalar(ByVal sql As String, ByVal ParamArray params() As NpgsqlParameter) As Object
            Using con As NpgsqlConnection = OpenConnection(), cmd As New NpgsqlCommand(sql, con)
                cmd.Parameters.AddRange(params)
                ' Returns the first column of the first row, or Nothing when the query yields no
                ' row.
                Return cmd.ExecuteScalar()
            End Using
        End Function

    End Module

End Namespace
