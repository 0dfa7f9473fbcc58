Imports System.Configuration
Imports System.Data
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Runs one query against the hospital database named by the "Hospital" connection string.
    ''' </summary>
    Friend Module DataHelper
        Friend Function GetDataTable(ByVal cmd As SqliteCommand) As DataTable
            Using con As New SqliteConnection(ConfigurationManager.ConnectionStrings("Hospital").ConnectionString)
                con.Open()
                cmd.Connection = con
                Dim dt As New DataTable
                Using adapter As New SqliteDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
                Return dt
            End Using
        End Function
    End Module
End Namespace
