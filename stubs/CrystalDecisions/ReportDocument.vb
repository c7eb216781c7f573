' Stand-in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine), which cannot be had.
' A report here is plain: it keeps the data set given to SetDataSource and the title set through
' SummaryInfo, and prints the rows of one of its tables as lines of text on the default printer.
' The program's typed reports (crNotes, crContacts ...) choose the table, the columns and the layout.
' Only the members the Filo program uses.
Imports System.Collections.Generic
Imports System.Drawing.Printing

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class SummaryInfo
        Public Property ReportTitle As String = ""
    End Class

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private mdsData As DataSet
        Private mobjSummaryInfo As New SummaryInfo

        ' The table of the data set whose rows the report prints.
        Protected Overridable ReadOnly Property TableName As String
            Get
                Return mdsData.Tables(0).TableName
            End Get
        End Property

        ' The columns printed, in order.
        Protected Overridable ReadOnly Property Columns As String()
            Get
                Dim names As New List(Of String)
                For Each col As DataColumn In mdsData.Tables(TableName).Columns
                    names.Add(col.ColumnName)
                Next
                Return names.ToArray()
            End Get
        End Property

        ' False: one line per row under a line of column names. True: one line per field.
        Protected Overridable ReadOnly Property Detailed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            mdsData = dataSet
        End Sub

        Public ReadOnly Property SummaryInfo() As SummaryInfo
            Get
                Return mobjSummaryInfo
            End Get
        End Property

        ' The report's rows: its columns only, every value as the text that is printed.
        Friend Function ReportTable() As DataTable
            Dim names() As String = Columns
            Dim table As New DataTable(TableName)
            For Each name As String In names
                table.Columns.Add(name, GetType(String))
            Next
            For Each row As DataRow In mdsData.Tables(TableName).Rows
                Dim values(names.Length - 1) As Object
                For i As Integer = 0 To names.Length - 1
                    values(i) = FieldText(row(names(i)))
                Next
                table.Rows.Add(values)
            Next
            Return table
        End Function

        ' The report as lines of text of at most width characters: the title, then the rows. A list
        ' gives each column an equal share of the line; a detailed report a line (or more) per field.
        Friend Function ReportLines(ByVal width As Integer) As List(Of String)
            Dim table As DataTable = ReportTable()
            Dim lines As New List(Of String)
            AddWrapped(lines, SummaryInfo.ReportTitle, width)
            lines.Add("")
            If Detailed Then
                For Each row As DataRow In table.Rows
                    For Each col As DataColumn In table.Columns
                        Dim parts() As String = CStr(row(col)).Split(CChar(vbLf))
                        AddWrapped(lines, col.ColumnName & ": " & parts(0), width)
                        For i As Integer = 1 To parts.Length - 1
                            AddWrapped(lines, "    " & parts(i), width)
                        Next
                    Next
                    lines.Add("")
                Next
            Else
                Dim size As Integer = Math.Max(2, width \ Math.Max(1, table.Columns.Count))
                Dim line As String = ""
                For Each col As DataColumn In table.Columns
                    line &= Left(col.ColumnName, size - 1).PadRight(size)
                Next
                lines.Add(line.TrimEnd())
                For Each row As DataRow In table.Rows
                    line = ""
                    For Each col As DataColumn In table.Columns
                        line &= Left(CStr(row(col)).Replace(vbLf, " "), size - 1).PadRight(size)
                    Next
                    lines.Add(line.TrimEnd())
                Next
            End If
            Return lines
        End Function

        Private Shared Sub AddWrapped(ByVal lines As List(Of String), ByVal text As String, ByVal width As Integer)
            Do
                lines.Add(Left(text, width))
                text = Mid(text, width + 1)
            Loop While text <> ""
        End Sub

        ' Text of one field: notes stored as RTF are printed as their plain text.
        Private Function FieldText(ByVal value As Object) As String
            If IsDBNull(value) Then Return ""
            If TypeOf value Is Date Then Return CDate(value).ToShortDateString()
            Dim text As String = CStr(value).Replace(vbCr, "")
            If text.StartsWith("{\rtf") Then
                Using rtf As New RichTextBox
                    rtf.Rtf = text
                    text = rtf.Text.Replace(vbCr, "").TrimEnd(CChar(vbLf))
                End Using
            End If
            Return text
        End Function

        ' Prints on the default printer in a fixed-width font. Page numbers start at 1; 0 as start or
        ' end page means from the first or to the last page.
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim lines As List(Of String) = Nothing
            Dim index As Integer = 0
            Dim page As Integer = 0

            Using doc As New PrintDocument, font As New Font(FontFamily.GenericMonospace, 8)
                doc.DocumentName = SummaryInfo.ReportTitle
                doc.PrinterSettings.Copies = CShort(nCopies)
                doc.PrinterSettings.Collate = collated
                AddHandler doc.PrintPage, _
                    Sub(sender As Object, e As PrintPageEventArgs)
                        ' Mono prints text drawn in the default unit (hundredths of an inch) at
                        ' the wrong place, and text drawn into a rectangle not at all. So the page
                        ' is drawn in points, each line at a point, with the character size
                        ' measured and the lines cut to the width.
                        e.Graphics.PageUnit = GraphicsUnit.Point
                        Dim size As SizeF = e.Graphics.MeasureString(New String("M"c, 50), font)
                        Dim lineHeight As Single = size.Height
                        Dim perPage As Integer = Math.Max(1, CInt(Int(e.MarginBounds.Height * 0.72 / lineHeight)))
                        If lines Is Nothing Then
                            lines = ReportLines(Math.Max(10, CInt(Int(e.MarginBounds.Width * 0.72 / (size.Width / 50)))))
                            If startPageN > 1 Then
                                index = Math.Min(lines.Count, (startPageN - 1) * perPage)
                                page = startPageN - 1
                            End If
                        End If
                        page += 1
                        Dim y As Single = e.MarginBounds.Top * 0.72F
                        For i As Integer = 1 To perPage
                            If index >= lines.Count Then Exit For
                            e.Graphics.DrawString(lines(index), font, Brushes.Black, e.MarginBounds.Left * 0.72F, y)
                            y += lineHeight
                            index += 1
                        Next
                        e.HasMorePages = index < lines.Count AndAlso (endPageN = 0 OrElse page < endPageN)
                    End Sub
                doc.Print()
            End Using
        End Sub

    End Class

    ' The base of the program's typed reports.
    Public Class ReportClass
        Inherits ReportDocument
    End Class

End Namespace
