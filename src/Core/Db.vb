Imports System.Configuration
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The module's database: the SQLite file that the connection string "CAS" in Web.config names.
    ''' </summary>
    Friend Module Db

        Function Connect() As SqliteConnection
            Dim con As New SqliteConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' Runs a query whose values are the parameters @p0, @p1, ... in the order given.
        ''' </summary>
        Function Fill(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using con As SqliteConnection = Connect(), cmd As New SqliteCommand(sql, con)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                dt.Load(cmd.ExecuteReader())
            End Using
            Return dt
        End Function

    End Module

End Namespace
