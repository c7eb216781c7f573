' Stand-in for System.Data.OleDb.OleDbDataAdapter (Jet 4.0 provider): fills through a SQLite
' data adapter, which opens and closes the connection itself.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        ''' <summary>
        ''' Read-only here, unlike the public class, which lets SelectCommand be set.
        ''' </summary>
        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Using cmd As SqliteCommand = SelectCommand.ToSqlite(), da As New SqliteDataAdapter(cmd)
                Return da.Fill(dataSet)
            End Using
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd As SqliteCommand = SelectCommand.ToSqlite(), da As New SqliteDataAdapter(cmd)
                Return da.Fill(dataSet, srcTable)
            End Using
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using cmd As SqliteCommand = SelectCommand.ToSqlite(), da As New SqliteDataAdapter(cmd)
                Return da.Fill(dataTable)
            End Using
        End Function

        Public Sub Dispose()
            SelectCommand.Connection.Dispose()
        End Sub

    End Class

End Namespace
