' Stand-in for System.Data.OleDb.OleDbCommand (Jet 4.0 provider). It hands the SQL to SQLite with
' the Jet constructs the program uses translated, and binds the parameters to the ? markers by
' position, whatever their names.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand

        ' The program's Date/Time columns. Dates are kept as text in this form, which
        ' Mono.Data.Sqlite reads back as a Date and which sorts in date order.
        Private Shared ReadOnly DateColumns As String() = {"Date", "DateTime", "StartDate", "EndDate", "ReminderDate"}
        Private Const IsoDate As String = "yyyy-MM-dd HH:mm:ss"

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose()
        End Sub

        ' The SQLite command: the translated SQL and one unnamed parameter per ? marker, in order.
        ' Dates go in as ISO text and Booleans as 1/0.
        Friend Function ToSqlite() As SqliteCommand
            Dim dateMarkers As New List(Of Integer)
            Dim cmd As New SqliteCommand(Translate(CommandText, dateMarkers), Connection.Sqlite)
            For i As Integer = 0 To Parameters.List.Count - 1
                Dim value As Object = Parameters.List(i).Value
                If value Is Nothing Then
                    value = DBNull.Value
                ElseIf TypeOf value Is Date Then
                    value = CDate(value).ToString(IsoDate, CultureInfo.InvariantCulture)
                ElseIf TypeOf value Is Boolean Then
                    value = If(CBool(value), 1, 0)
                ElseIf TypeOf value Is String AndAlso dateMarkers.Contains(i) Then
                    value = ToIsoDate(CStr(value))
                End If
                Dim param As New SqliteParameter()
                param.Value = value
                cmd.Parameters.Add(param)
            Next
            Return cmd
        End Function

        ' Rewrites, outside quoted literals: DELETE * FROM, & concatenation, chr() and UCase(),
        ' @@IDENTITY, #m/d/yyyy# dates. Text dates in the current culture that go into a Date/Time column (an
        ' INSERT's VALUES item or "column = '...'") become ISO text, and '' becomes NULL, as Jet
        ' converts them on the way in. dateMarkers gets the indexes of the ? markers that fill a
        ' Date/Time column in an INSERT.
        Private Shared Function Translate(ByVal sql As String, ByVal dateMarkers As List(Of Integer)) As String
            ' Even items are SQL text, odd items the quoted literals between them.
            Dim parts() As String = Regex.Split(sql, "('(?:[^']|'')*')")
            Dim insert As Match = Regex.Match(parts(0), "^\s*INSERT\s+INTO\s+[^(]*\(([^)]*)\)\s*VALUES\s*\(", RegexOptions.IgnoreCase)
            ' For an INSERT, the columns that its VALUES items fill, in order.
            Dim columns() As String = If(insert.Success, insert.Groups(1).Value.Split(","c), Nothing)
            Dim assignsDate As String = "[\s.\[](" & String.Join("|", DateColumns) & ")\]?\s*=\s*$"
            Dim valueIndex As Integer = 0
            Dim marker As Integer = 0

            For i As Integer = 0 To parts.Length - 1
                If i Mod 2 = 0 Then
                    ' Counts the VALUES items and the ? markers.
                    For j As Integer = If(i = 0, insert.Length, 0) To parts(i).Length - 1
                        Select Case parts(i)(j)
                            Case ","c
                                valueIndex += 1
                            Case "?"c
                                If columns IsNot Nothing AndAlso IsDateColumn(columns(valueIndex)) Then dateMarkers.Add(marker)
                                marker += 1
                        End Select
                    Next
                    Dim text As String = parts(i)
                    text = Regex.Replace(text, "\bDELETE\s*\*\s*FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
                    text = text.Replace("&", "||")
                    text = Regex.Replace(text, "\bchr\(", "char(", RegexOptions.IgnoreCase)
                    text = Regex.Replace(text, "\bucase\(", "upper(", RegexOptions.IgnoreCase)
                    text = Regex.Replace(text, "@@IDENTITY\b", "last_insert_rowid()", RegexOptions.IgnoreCase)
                    text = Regex.Replace(text, "#(\d{1,2})/(\d{1,2})/(\d{4})#",
                                         Function(m) "'" & New Date(CInt(m.Groups(3).Value), CInt(m.Groups(1).Value), CInt(m.Groups(2).Value)).ToString(IsoDate, CultureInfo.InvariantCulture) & "'")
                    parts(i) = text
                ElseIf (columns IsNot Nothing AndAlso IsDateColumn(columns(valueIndex))) OrElse Regex.IsMatch(parts(i - 1), assignsDate, RegexOptions.IgnoreCase) Then
                    Dim value As Object = ToIsoDate(parts(i).Substring(1, parts(i).Length - 2).Replace("''", "'"))
                    parts(i) = If(value Is DBNull.Value, "NULL", "'" & CStr(value).Replace("'", "''") & "'")
                End If
            Next
            Return String.Concat(parts)
        End Function

        Private Shared Function IsDateColumn(ByVal column As String) As Boolean
            Return Array.Exists(DateColumns, Function(c) String.Compare(c, column.Trim().Trim("["c, "]"c), True) = 0)
        End Function

        ' "" becomes NULL and a date in the current culture ISO text; anything else is left as it is.
        Private Shared Function ToIsoDate(ByVal text As String) As Object
            Dim d As Date
            If text = "" Then Return DBNull.Value
            If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d.ToString(IsoDate, CultureInfo.InvariantCulture)
            Return text
        End Function

    End Class

End Namespace
