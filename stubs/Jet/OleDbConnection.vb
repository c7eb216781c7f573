' Stand-in for System.Data.OleDb.OleDbConnection with the Jet 4.0 provider (Mono's OleDb throws
' NotImplementedException). It opens the SQLite file named by the connection string's Data Source
' through Mono.Data.Sqlite; the other keys (Provider, the database password) are ignored.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim strPath As String = ""
            For Each strPart As String In connectionString.Split(";"c)
                Dim intEquals As Integer = strPart.IndexOf("="c)
                If intEquals > 0 AndAlso String.Compare(strPart.Substring(0, intEquals).Trim(), "Data Source", True) = 0 Then
                    ' The program builds its paths with "\" as the folder separator.
                    strPath = strPart.Substring(intEquals + 1).Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            ' Like Jet, opening a file that is not there is an error, not a new empty database.
            Sqlite = New SqliteConnection("Data Source=" & strPath & ";FailIfMissing=True")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose()
            Sqlite.Dispose()
        End Sub

    End Class

End Namespace
