' Shows a print preview in place of the main form. Show(printDocument) binds the document, hides
' the main form and shows this one. Load then copies the main form's size or window state, and
' OnClosed copies them back and shows the main form again. FormMainInstance must be set before
' Show, because the load, show and close paths all use m_frmMainForm. Toolbar buttons are
' dispatched by their Tag to paging, zoom, page setup and print.
Partial Public Class frmPrintPreview

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ' ***************************************************************************
    ' *************************** MODULE VARIABLES ******************************
    ' ***************************************************************************
    Private m_frmMainForm As frmMainNew
    ''' <summary>
    ''' Starts True because Show turns AutoZoom on, so the first Zoom click switches to actual size.
    ''' </summary>
    Private m_blnBestFit As Boolean = True

    ' ***************************************************************************
    ' **************************** METHODS **************************************
    ' ***************************************************************************
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            m_frmMainForm = Value
        End Set
    End Property


    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' Bounds are copied only in the Normal state, so a maximized or minimized preview leaves
        ' the main form's restore size alone.
        m_frmMainForm.WindowState = Me.WindowState

        If (Me.WindowState = FormWindowState.Normal) Then
            m_frmMainForm.Bounds = Me.Bounds
        End If

        m_frmMainForm.Show()

        MyBase.OnClosed(e)
    End Sub

    Public Overloads Sub Show(ByVal printDocument As System.Drawing.Printing.PrintDocument)
        PrintPreviewControl1.Document = printDocument
        PrintPreviewControl1.AutoZoom = True
        Me.Text = "Print Preview - " & printDocument.DocumentName
        ' The main form is hidden rather than closed, so OnClosed can show it again.
        m_frmMainForm.Hide()
        Me.Show()
    End Sub

    Private Sub frmPrintPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This is the mirror of OnClosed, so the preview opens at the main window's size and
        ' state. It is done once loaded, after the form has scaled itself.
        If m_frmMainForm.WindowState = FormWindowState.Normal Then
            Me.Bounds = m_frmMainForm.Bounds
        Else
            Me.WindowState = m_frmMainForm.WindowState
        End If
    End Sub

    Private Sub tbrMain_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbrMain.ButtonClick
        Dim printDoc As System.Drawing.Printing.PrintDocument
        ' Dispatches on the button's Tag string; a tag with no matching case does nothing.
        Select Case e.Button.Tag
            Case "Close"
                Me.Close()

            Case "PreviousPage"
                ' The check keeps StartPage at zero or above when paging back.
                If PrintPreviewControl1.StartPage > 0 Then
                    PrintPreviewControl1.StartPage = PrintPreviewControl1.StartPage - 1
                End If

            Case "NextPage"
                PrintPreviewControl1.StartPage = PrintPreviewControl1.StartPage + 1

            Case "Zoom"
                ' Toggles between best fit and Zoom = 1 (100%). Switching back restores AutoZoom
                ' and a single page per view.
                If m_blnBestFit Then
                    PrintPreviewControl1.AutoZoom = False
                    PrintPreviewControl1.Zoom = 1
                    m_blnBestFit = Not m_blnBestFit
                Else
                    PrintPreviewControl1.AutoZoom = True
                    PrintPreviewControl1.Rows = 1
                    PrintPreviewControl1.Columns = 1
                    m_blnBestFit = Not m_blnBestFit
                End If

            Case "PageSetup"
                PageSetupDialog.Document = PrintPreviewControl1.Document
                If PageSetupDialog.ShowDialog(Me) = DialogResult.OK Then
                    ' The same document is assigned again and the preview is invalidated, so the
                    ' pages are redrawn with the new settings.
                    printDoc = PrintPreviewControl1.Document
                    PrintPreviewControl1.Document = printDoc
                    PrintPreviewControl1.InvalidatePreview()
                End If

            Case "Print"
                ' Closing after printing returns to the main form through OnClosed.
                PrintPreviewControl1.Document.Print()
                Me.Close()

        End Select
    End Sub
End Class
