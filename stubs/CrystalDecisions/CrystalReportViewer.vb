' Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms.CrystalReportViewer),
' which cannot be had. It shows the rows of the report set as ReportSource in a read-only grid;
' page moves scroll the grid by a screenful, Export saves the report's text lines to a file and
' Print prints them on the default printer. Only the members the Filo program uses.
Imports CrystalDecisions.CrystalReports.Engine

Namespace Global.CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private WithEvents grdRows As New DataGridView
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
            Else
                grdRows.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            End If
        End Sub

        Public Sub ShowPreviousPage()
            If grdRows.RowCount > 0 Then
                grdRows.FirstDisplayedScrollingRowIndex = Math.Max(0, grdRows.FirstDisplayedScrollingRowIndex - Math.Max(1, grdRows.DisplayedRowCount(False)))
            End If
        End Sub

        Public Sub ShowNextPage()
            If grdRows.RowCount > 0 Then
                grdRows.FirstDisplayedScrollingRowIndex = Math.Min(grdRows.RowCount - 1, grdRows.FirstDisplayedScrollingRowIndex + Math.Max(1, grdRows.DisplayedRowCount(False)))
            End If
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
