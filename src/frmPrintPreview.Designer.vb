Partial Class frmPrintPreview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbrMain As System.Windows.Forms.ToolBar
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents CurrentPage As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TotalPages As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ZoomFactor As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TbarBtnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnPageSetup As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnZoom As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnNextPage As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents TbarBtnPreviousPage As System.Windows.Forms.ToolBarButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrintPreview))
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.CurrentPage = New System.Windows.Forms.StatusBarPanel
        Me.TotalPages = New System.Windows.Forms.StatusBarPanel
        Me.ZoomFactor = New System.Windows.Forms.StatusBarPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tbrMain = New System.Windows.Forms.ToolBar
        Me.TbarBtnPreviousPage = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnNextPage = New System.Windows.Forms.ToolBarButton
        Me.TbarSep1 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnZoom = New System.Windows.Forms.ToolBarButton
        Me.TbarSep3 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnPrint = New System.Windows.Forms.ToolBarButton
        Me.TbarSep2 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnClose = New System.Windows.Forms.ToolBarButton
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog
        Me.TbarBtnPageSetup = New System.Windows.Forms.ToolBarButton
        Me.TbarSep4 = New System.Windows.Forms.ToolBarButton
        CType(Me.CurrentPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotalPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 371)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.CurrentPage, Me.TotalPages, Me.ZoomFactor})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(511, 21)
        Me.StatusBar1.TabIndex = 2
        Me.StatusBar1.Text = "StatusBar1"
        '
        'CurrentPage
        '
        Me.CurrentPage.Text = "Current Page No: 1"
        Me.CurrentPage.Width = 150
        '
        'TotalPages
        '
        Me.TotalPages.Text = "Total Page No: 1"
        Me.TotalPages.Width = 150
        '
        'ZoomFactor
        '
        Me.ZoomFactor.Text = "Zoom Factor: Whole Page"
        Me.ZoomFactor.Width = 150
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1})
        Me.TabControl1.Location = New System.Drawing.Point(1, 26)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(510, 345)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.PrintPreviewControl1})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(502, 319)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "MainReport"
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = False
        Me.PrintPreviewControl1.BackColor = System.Drawing.Color.DarkGray
        Me.PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(502, 319)
        Me.PrintPreviewControl1.TabIndex = 5
        Me.PrintPreviewControl1.Zoom = 0.30000001192092896
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbrMain
        '
        Me.tbrMain.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbrMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TbarBtnPreviousPage, Me.TbarBtnNextPage, Me.TbarSep1, Me.TbarBtnZoom, Me.TbarSep3, Me.TbarBtnPageSetup, Me.TbarSep4, Me.TbarBtnPrint, Me.TbarSep2, Me.TbarBtnClose})
        Me.tbrMain.DropDownArrows = True
        Me.tbrMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbrMain.ImageList = Me.ImageList1
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.ShowToolTips = True
        Me.tbrMain.Size = New System.Drawing.Size(511, 25)
        Me.tbrMain.TabIndex = 9
        Me.tbrMain.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'TbarBtnPreviousPage
        '
        Me.TbarBtnPreviousPage.ImageIndex = 0
        Me.TbarBtnPreviousPage.Tag = "PreviousPage"
        Me.TbarBtnPreviousPage.ToolTipText = "Previous Page"
        '
        'TbarBtnNextPage
        '
        Me.TbarBtnNextPage.ImageIndex = 1
        Me.TbarBtnNextPage.Tag = "NextPage"
        Me.TbarBtnNextPage.ToolTipText = "Next Page"
        '
        'TbarSep1
        '
        Me.TbarSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnZoom
        '
        Me.TbarBtnZoom.ImageIndex = 2
        Me.TbarBtnZoom.Tag = "Zoom"
        Me.TbarBtnZoom.Text = " Zoom"
        Me.TbarBtnZoom.ToolTipText = "Zoom"
        '
        'TbarSep3
        '
        Me.TbarSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnPrint
        '
        Me.TbarBtnPrint.ImageIndex = 3
        Me.TbarBtnPrint.Tag = "Print"
        Me.TbarBtnPrint.ToolTipText = "Print"
        '
        'TbarSep2
        '
        Me.TbarSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnClose
        '
        Me.TbarBtnClose.ImageIndex = 4
        Me.TbarBtnClose.Tag = "Close"
        Me.TbarBtnClose.Text = "Close"
        Me.TbarBtnClose.ToolTipText = "Close"
        '
        'TbarBtnPageSetup
        '
        Me.TbarBtnPageSetup.ImageIndex = 5
        Me.TbarBtnPageSetup.Tag = "PageSetup"
        Me.TbarBtnPageSetup.Text = "Page Setup"
        Me.TbarBtnPageSetup.ToolTipText = "Page Setup"
        '
        'TbarSep4
        '
        Me.TbarSep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'frmPrintPreview
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(511, 392)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.tbrMain, Me.TabControl1, Me.StatusBar1})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Preview"
        CType(Me.CurrentPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotalPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
