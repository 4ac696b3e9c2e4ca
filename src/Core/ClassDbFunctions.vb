Imports System.Configuration
Imports System.Data
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' The data-access helper of the BLL classes. It opens the connection named "MRD" in
    ''' web.config's connectionStrings.
    ''' </summary>
    Public Class ClassDbFunctions

        ''' <summary>
        ''' Each call opens a new connection that the caller then owns and must dispose;
        ''' GetDataTable and SaveMissingChart both close theirs with Using.
        ''' </summary>
        Public Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("MRD").ConnectionString)
            con.Open()
            Return con
        End Function

        Public Function GetDataTable(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim dt As New DataTable
            ' The connection and command are disposed on leaving this block, after Fill has read
            ' every row into dt.
            Using con As NpgsqlConnection = OpenConnection(), cmd As New NpgsqlCommand(sql, con)
                cmd.Parameters.AddRange(parameters)
                Using adapter As New NpgsqlDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
            End Using
            ' dt holds its rows in memory, so it stays usable after the connection is closed.
            Return dt
        End Function

    End Class
End Namespace
