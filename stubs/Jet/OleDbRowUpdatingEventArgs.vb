' Stand-in for System.Data.OleDb.OleDbRowUpdatingEventArgs (Jet 4.0 provider). Only its type and
' the two members a handler reads; nothing raises it.
Namespace Global.System.Data.OleDb

    Public Class OleDbRowUpdatingEventArgs

        Public ReadOnly Property StatementType As StatementType
        Public ReadOnly Property Command As OleDbCommand

    End Class

End Namespace
