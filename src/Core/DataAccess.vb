Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Opens connections to the store's database, named PharmacyStore in web.config, and fills
    ''' DataTables from parameterised queries.
    ''' </summary>
    Friend Class DataAccess

        ''' <summary>
        ''' Returns the connection already open; the caller owns it and must dispose it, as
        ''' SaveSelectionProcessLevels does with Using so its transaction runs on this one
        ''' connection.
        ''' </summary>
        Public Shared Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyStore").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' Each call opens its own connection, and the Using blocks close it before the table is
        ''' returned, so no connection outlives the call; with no parameters the ParamArray is empty
        ''' and nothing is added.
        ''' </summary>
        Public Shared Function GetDataTable(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim _Dt As DataTable = New DataTable
            Using con As NpgsqlConnection = OpenConnection()
                Using cmd As New NpgsqlCommand(sql, con)
                    cmd.Parameters.AddRange(parameters)
                    Using adapter As New NpgsqlDataAdapter(cmd)
                        adapter.Fill(_Dt)
                    End Using
                End Using
            End Using
            Return _Dt
        End Function

    End Class

End Namespace
