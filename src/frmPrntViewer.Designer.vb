<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrntViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrntViewer))
        Me.crvPrintViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tbrMain = New System.Windows.Forms.ToolBar
        Me.TbarBtnClose = New System.Windows.Forms.ToolBarButton
        Me.TbarSep2 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnPreviousPage = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnNextPage = New System.Windows.Forms.ToolBarButton
        Me.TbarSep1 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnZoom = New System.Windows.Forms.ToolBarButton
        Me.TbarSep3 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnExport = New System.Windows.Forms.ToolBarButton
        Me._Sep = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnPrint = New System.Windows.Forms.ToolBarButton
        Me.SuspendLayout()
        '
        'crvPrintViewer
        '
        Me.crvPrintViewer.ActiveViewIndex = -1
        Me.crvPrintViewer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.crvPrintViewer.DisplayGroupTree = False
        Me.crvPrintViewer.DisplayToolbar = False
        Me.crvPrintViewer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.crvPrintViewer.Location = New System.Drawing.Point(0, 26)
        Me.crvPrintViewer.Name = "crvPrintViewer"
        Me.crvPrintViewer.ReportSource = Nothing
        Me.crvPrintViewer.Size = New System.Drawing.Size(532, 394)
        Me.crvPrintViewer.TabIndex = 0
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
        Me.tbrMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TbarBtnPreviousPage, Me.TbarBtnNextPage, Me.TbarSep1, Me.TbarBtnZoom, Me.TbarSep3, Me.TbarBtnExport, Me._Sep, Me.TbarBtnPrint, Me.TbarSep2, Me.TbarBtnClose})
        Me.tbrMain.DropDownArrows = True
        Me.tbrMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbrMain.ImageList = Me.ImageList1
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.ShowToolTips = True
        Me.tbrMain.Size = New System.Drawing.Size(532, 25)
        Me.tbrMain.TabIndex = 10
        Me.tbrMain.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'TbarBtnClose
        '
        Me.TbarBtnClose.ImageIndex = 4
        Me.TbarBtnClose.Tag = "Close"
        Me.TbarBtnClose.Text = "Close"
        Me.TbarBtnClose.ToolTipText = "Close"
        '
        'TbarSep2
        '
        Me.TbarSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        'TbarBtnExport
        '
        Me.TbarBtnExport.ImageIndex = 5
        Me.TbarBtnExport.Tag = "Export"
        Me.TbarBtnExport.Text = " Export"
        Me.TbarBtnExport.ToolTipText = "Export"
        '
        '_Sep
        '
        Me._Sep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnPrint
        '
        Me.TbarBtnPrint.ImageIndex = 3
        Me.TbarBtnPrint.Tag = "Print"
        Me.TbarBtnPrint.ToolTipText = "Print"
        '
        'frmPrntViewer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(532, 422)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.tbrMain, Me.crvPrintViewer})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrntViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Preview"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TbarBtnExport As System.Windows.Forms.ToolBarButton
    Friend WithEvents _Sep As System.Windows.Forms.ToolBarButton
    Friend WithEvents crvPrintViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents TbarBtnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrMain As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TbarBtnZoom As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnNextPage As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnPreviousPage As System.Windows.Forms.ToolBarButton

End Class
