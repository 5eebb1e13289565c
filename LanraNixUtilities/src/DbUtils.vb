Imports System.Data.SQLite

''' <summary>
''' Runs SQL against the SQLite database named by a connection string. Parameter arrays may hold
''' Nothing entries (the callers size them before filling some slots); those are skipped.
''' </summary>
Public Module DbUtils

    Public Function ExecuteSqLiteDataset(connectionString As String, sql As String, Optional parameters As SQLiteParameter() = Nothing) As DataSet
        Dim ds As New DataSet
        Using conn As New SQLiteConnection(connectionString)
            Using cmd As SQLiteCommand = CreateCommand(conn, sql, parameters)
                Using adapter As New SQLiteDataAdapter(cmd)
                    adapter.Fill(ds)
                End Using
            End Using
        End Using
        Return ds
    End Function

    Public Function ExecuteSqLiteNonQuery(connectionString As String, sql As String, Optional parameters As SQLiteParameter() = Nothing) As Integer
        Using conn As New SQLiteConnection(connectionString)
            conn.Open()
            Using cmd As SQLiteCommand = CreateCommand(conn, sql, parameters)
                Return cmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

    Private Function CreateCommand(conn As SQLiteConnection, sql As String, parameters As SQLiteParameter()) As SQLiteCommand
        Dim cmd As New SQLiteCommand(sql, conn)
        If parameters IsNot Nothing Then
            For Each p As SQLiteParameter In parameters
                If p IsNot Nothing Then cmd.Parameters.Add(p)
            Next
        End If
        Return cmd
    End Function

End Module
