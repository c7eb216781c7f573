' Stand-in for System.Data.OleDb.OleDbDataReader (Jet 4.0 provider): wraps the SQLite reader of
' an OleDbCommand.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader

        Private ReadOnly mReader As SqliteDataReader
        Private ReadOnly mCommand As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            mCommand = command
            mReader = command.ExecuteReader()
        End Sub

        Public Function Read() As Boolean
            Return mReader.Read()
        End Function

        ''' <summary>
        ''' Only the by-name indexer exists here; the public class also indexes by ordinal.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mReader(name)
            End Get
        End Property

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return mReader.GetValue(ordinal)
        End Function

        Public Sub Close()
            mReader.Close()
            mCommand.Dispose()
        End Sub

    End Class

End Namespace
