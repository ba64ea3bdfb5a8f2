Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The patient records database, named by the "CAS" connection string of web.config.
    ''' </summary>
    Friend Module CASData

        ''' <summary>
        ''' Returns an open connection that the caller must dispose, as Fill and Save do with Using.
        ''' </summary>
        Friend Function Connect() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' Runs one query on its own connection, closed once the table is filled; no matching row
        ''' gives an empty table, which the look-up handler writes as {}.
        ''' </summary>
        Friend Function Fill(ByVal sql As String, ByVal ParamArray parameters As NpgsqlParameter()) As DataTable
            Dim dt As New DataTable
            Using con As NpgsqlConnection = Connect(), cmd As New NpgsqlCommand(sql, con)
                cmd.Parameters.AddRange(parameters)
                Using da As New NpgsqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

    End Module

End Namespace
