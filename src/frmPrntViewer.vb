''' <summary>
''' Shows a report in a viewer that takes the main form's place while open. Load copies the main
''' form's size or window state, hides it and shows this form; OnClosed copies the state back and
''' shows the main form again. FormMainInstance must be set before the form loads, since Load and
''' OnClosed use it without a null check. The toolbar drives paging, zoom, export and print.
''' </summary>
Public Class frmPrntViewer

    Dim m_frmMainForm As frmMainNew
    ''' <summary>
    ''' Tracks which of the two zoom levels is shown; True matches the Zoom(2) applied in Load.
    ''' </summary>
    Dim m_blnBestFit As Boolean = True

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With crvPrintViewer
            .ShowGroupTreeButton = False
            .ShowRefreshButton = False
            .ShowCloseButton = False
            .ShowTextSearchButton = False
            .ShowGotoPageButton = False
        End With

    End Sub

    WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            m_frmMainForm = Value
        End Set
    End Property

    Private Sub frmPrntViewer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub frmPrntViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With crvPrintViewer
            ' The viewer's own toolbar is hidden, so tbrMain supplies these commands instead.
            .DisplayToolbar = False
            .EnableDrillDown = False
            .DisplayGroupTree = False
            .Zoom(2)
        End With

        ' Bounds are copied only in Normal state; a maximized or minimized main form passes its
        ' state instead.
        If m_frmMainForm.WindowState = FormWindowState.Normal Then
            Me.Bounds = m_frmMainForm.Bounds
        Else
            Me.WindowState = m_frmMainForm.WindowState
        End If

        m_frmMainForm.Hide()
        Me.Show()
    End Sub

    'Gestione eventi
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        m_frmMainForm.WindowState = Me.WindowState
        ' Bounds are copied back only from a Normal window, so the main form never takes a
        ' maximized size as its own.
        If Me.WindowState = FormWindowState.Normal Then
            m_frmMainForm.Bounds = Me.Bounds
        End If
        m_frmMainForm.Show()
        MyBase.OnClosed(e)
    End Sub

    Private Sub tbrMain_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbrMain.ButtonClick
        Select Case e.Button.Tag
            Case "Close"
                Me.Close()
            Case "PreviousPage"
                crvPrintViewer.ShowPreviousPage()
            Case "NextPage"
                crvPrintViewer.ShowNextPage()

            Case "Zoom"
                ' Each click swaps between 100 percent and the Zoom(2) level, then flips the flag
                ' to match.
                If m_blnBestFit Then
                    crvPrintViewer.Zoom(100)
                    m_blnBestFit = Not m_blnBestFit
                Else
                    crvPrintViewer.Zoom(2)
                    m_blnBestFit = Not m_blnBestFit
                End If
            Case "Export"
                crvPrintViewer.ExportReport()
            Case "Print"
                crvPrintViewer.PrintReport()
                ' Closing after printing runs OnClosed, which brings the main form back.
                Me.Close()
        End Select
    End Sub

End Class
