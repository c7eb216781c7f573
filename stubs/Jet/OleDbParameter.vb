' Stand-in for System.Data.OleDb.OleDbParameter, OleDbParameterCollection and OleDbType
' (Jet 4.0 provider). Parameters bind to the ? markers by position; their names and declared
' types are not used for binding (see OleDbCommand).
Imports System.Collections.Generic

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        SmallInt = 2
        [Integer] = 3
        [Date] = 7
        [Boolean] = 11
        DBTimeStamp = 135
        VarWChar = 202
        LongVarWChar = 203
    End Enum

    Public Class OleDbParameter

        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        ''' <summary>
        ''' Only the name and value are kept here; the public class keeps the other arguments too.
        ''' </summary>
        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer,
                       ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte,
                       ByVal scale As Byte, ByVal srcColumn As String, ByVal srcVersion As DataRowVersion, ByVal value As Object)
            Me.New(parameterName, value)
        End Sub

    End Class

    Public Class OleDbParameterCollection

        Friend ReadOnly List As New List(Of OleDbParameter)

        Public Function Add(ByVal value As OleDbParameter) As OleDbParameter
            List.Add(value)
            Return value
        End Function

        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, Nothing))
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        ''' <summary>
        ''' An unknown name gives Nothing here, unlike the public class, which throws.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                Return List.Find(Function(p) p.ParameterName = parameterName)
            End Get
        End Property

    End Class

End Namespace
