' Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms.CrystalReportViewer),
' which cannot be had. It shows the rows of the report set as ReportSource in a read-only grid;
' page moves go a screenful of rows up or down, Export saves the report's text lines to a file and
' Print prints them on the default printer. Only the members the Filo program uses.
Imports CrystalDecisions.CrystalReports.Engine

Namespace Global.CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private grdRows As New DataGridView
        Private mobjReportSource As Object

        ' Kept for the program's settings; this viewer has no toolbar, group tree or drill-down.
        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property DisplayToolbar As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ShowGotoPageButton As Boolean
        Public Property EnableDrillDown As Boolean

        Public Sub New()
            grdRows.Dock = DockStyle.Fill
            grdRows.ReadOnly = True
            grdRows.AllowUserToAddRows = False
            grdRows.AllowUserToDeleteRows = False
            grdRows.RowHeadersVisible = False
            grdRows.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Controls.Add(grdRows)
        End Sub

        ' A ReportDocument, or Nothing.
        Public Property ReportSource() As Object
            Get
                Return mobjReportSource
            End Get
            Set(ByVal Value As Object)
                mobjReportSource = Value
                If Value Is Nothing Then
                    grdRows.DataSource = Nothing
                Else
                    grdRows.DataSource = CType(Value, ReportDocument).ReportTable()
                End If
            End Set
        End Property

        ' 1 (page width) and 2 (whole page) fit the columns to the width; any other level
        ' (a percentage) sizes the columns to their contents.
        Public Sub Zoom(ByVal zoomLevel As Integer)
            If zoomLevel <= 2 Then
                grdRows.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                ' Mono spreads the columns over the width again only when the grid is resized.
                grdRows.Width += 1
                grdRows.Width -= 1
            Else
                grdRows.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            End If
        End Sub

        ' A page is a screenful of rows: the current row moves by that many, which scrolls it
        ' into view.
        Public Sub ShowPreviousPage()
            MoveRows(-1)
        End Sub

        Public Sub ShowNextPage()
            MoveRows(1)
        End Sub

        Private Sub MoveRows(ByVal direction As Integer)
            If grdRows.RowCount = 0 OrElse grdRows.CurrentCell Is Nothing Then Exit Sub
            Dim row As Integer = grdRows.CurrentCell.RowIndex + direction * Math.Max(1, grdRows.DisplayedRowCount(False))
            grdRows.CurrentCell = grdRows(grdRows.CurrentCell.ColumnIndex, Math.Max(0, Math.Min(grdRows.RowCount - 1, row)))
        End Sub

        ' Asks for a file and writes the report's text lines to it.
        Public Sub ExportReport()
            If mobjReportSource Is Nothing Then Exit Sub
            Using dlg As New SaveFileDialog
                dlg.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
                dlg.FileName = CType(mobjReportSource, ReportDocument).SummaryInfo.ReportTitle & ".txt"
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    System.IO.File.WriteAllLines(dlg.FileName, CType(mobjReportSource, ReportDocument).ReportLines(100).ToArray())
                End If
            End Using
        End Sub

        Public Sub PrintReport()
            If mobjReportSource Is Nothing Then Exit Sub
            CType(mobjReportSource, ReportDocument).PrintToPrinter(1, True, 0, 0)
        End Sub

    End Class

End Namespace
