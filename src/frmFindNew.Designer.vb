<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFindNew))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabFindContacts = New System.Windows.Forms.TabPage
        Me.chkExactMatch_0 = New System.Windows.Forms.CheckBox
        Me.cmbField_0 = New System.Windows.Forms.ComboBox
        Me.cmbFind_0 = New System.Windows.Forms.ComboBox
        Me._Label1_0 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.tabFindNotes = New System.Windows.Forms.TabPage
        Me.cmbFind_1 = New System.Windows.Forms.ComboBox
        Me.chkExactMatch_1 = New System.Windows.Forms.CheckBox
        Me.cmbField_1 = New System.Windows.Forms.ComboBox
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me.tabFindCatalogue = New System.Windows.Forms.TabPage
        Me.cmbFind_2 = New System.Windows.Forms.ComboBox
        Me.chkAllMatches = New System.Windows.Forms.CheckBox
        Me._Label1_5 = New System.Windows.Forms.Label
        Me.cmdFindNext = New System.Windows.Forms.Button
        Me.cmdNewSearch = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ContextMenuLView = New System.Windows.Forms.ContextMenu
        Me.mnuCM_Open = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuCM_Cancel = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.btnHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.TabControl1.SuspendLayout()
        Me.tabFindContacts.SuspendLayout()
        Me.tabFindNotes.SuspendLayout()
        Me.tabFindCatalogue.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabFindContacts, Me.tabFindNotes, Me.tabFindCatalogue})
        Me.TabControl1.Location = New System.Drawing.Point(11, 13)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(337, 164)
        Me.TabControl1.TabIndex = 0
        '
        'tabFindContacts
        '
        Me.tabFindContacts.BackColor = System.Drawing.SystemColors.Menu
        Me.tabFindContacts.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkExactMatch_0, Me.cmbField_0, Me.cmbFind_0, Me._Label1_0, Me._Label1_1})
        Me.tabFindContacts.Location = New System.Drawing.Point(4, 22)
        Me.tabFindContacts.Name = "tabFindContacts"
        Me.tabFindContacts.Size = New System.Drawing.Size(329, 138)
        Me.tabFindContacts.TabIndex = 0
        Me.tabFindContacts.Text = "Find in Contacts"
        '
        'chkExactMatch_0
        '
        Me.chkExactMatch_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkExactMatch_0.Location = New System.Drawing.Point(16, 112)
        Me.chkExactMatch_0.Name = "chkExactMatch_0"
        Me.chkExactMatch_0.Size = New System.Drawing.Size(101, 17)
        Me.chkExactMatch_0.TabIndex = 2
        Me.chkExactMatch_0.Text = "Exact Match"
        '
        'cmbField_0
        '
        Me.cmbField_0.BackColor = System.Drawing.SystemColors.Window
        Me.cmbField_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbField_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbField_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbField_0.Location = New System.Drawing.Point(16, 79)
        Me.cmbField_0.Name = "cmbField_0"
        Me.cmbField_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbField_0.Size = New System.Drawing.Size(289, 21)
        Me.cmbField_0.TabIndex = 1
        '
        'cmbFind_0
        '
        Me.cmbFind_0.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFind_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFind_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFind_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFind_0.Location = New System.Drawing.Point(16, 26)
        Me.cmbFind_0.Name = "cmbFind_0"
        Me.cmbFind_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFind_0.Size = New System.Drawing.Size(289, 21)
        Me.cmbFind_0.TabIndex = 0
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(16, 9)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(243, 16)
        Me._Label1_0.TabIndex = 28
        Me._Label1_0.Text = "Loo&k for:"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(16, 61)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(72, 17)
        Me._Label1_1.TabIndex = 27
        Me._Label1_1.Text = "I&n:"
        '
        'tabFindNotes
        '
        Me.tabFindNotes.BackColor = System.Drawing.SystemColors.Menu
        Me.tabFindNotes.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbFind_1, Me.chkExactMatch_1, Me.cmbField_1, Me._Label1_2, Me._Label1_3})
        Me.tabFindNotes.Location = New System.Drawing.Point(4, 22)
        Me.tabFindNotes.Name = "tabFindNotes"
        Me.tabFindNotes.Size = New System.Drawing.Size(329, 138)
        Me.tabFindNotes.TabIndex = 1
        Me.tabFindNotes.Text = "Find in Notes"
        '
        'cmbFind_1
        '
        Me.cmbFind_1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFind_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFind_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFind_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFind_1.Location = New System.Drawing.Point(16, 26)
        Me.cmbFind_1.Name = "cmbFind_1"
        Me.cmbFind_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFind_1.Size = New System.Drawing.Size(289, 21)
        Me.cmbFind_1.TabIndex = 0
        '
        'chkExactMatch_1
        '
        Me.chkExactMatch_1.BackColor = System.Drawing.SystemColors.Menu
        Me.chkExactMatch_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkExactMatch_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkExactMatch_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExactMatch_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExactMatch_1.Location = New System.Drawing.Point(16, 112)
        Me.chkExactMatch_1.Name = "chkExactMatch_1"
        Me.chkExactMatch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExactMatch_1.Size = New System.Drawing.Size(101, 17)
        Me.chkExactMatch_1.TabIndex = 2
        Me.chkExactMatch_1.Text = "Exact &Match"
        '
        'cmbField_1
        '
        Me.cmbField_1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbField_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbField_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbField_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbField_1.Location = New System.Drawing.Point(16, 79)
        Me.cmbField_1.Name = "cmbField_1"
        Me.cmbField_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbField_1.Size = New System.Drawing.Size(289, 21)
        Me.cmbField_1.TabIndex = 1
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.Color.Transparent
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(16, 61)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(72, 17)
        Me._Label1_2.TabIndex = 22
        Me._Label1_2.Text = "I&n:"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.Color.Transparent
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(16, 9)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(243, 16)
        Me._Label1_3.TabIndex = 21
        Me._Label1_3.Text = "Loo&k for:"
        '
        'tabFindCatalogue
        '
        Me.tabFindCatalogue.BackColor = System.Drawing.SystemColors.Menu
        Me.tabFindCatalogue.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbFind_2, Me.chkAllMatches, Me._Label1_5})
        Me.tabFindCatalogue.Location = New System.Drawing.Point(4, 22)
        Me.tabFindCatalogue.Name = "tabFindCatalogue"
        Me.tabFindCatalogue.Size = New System.Drawing.Size(329, 138)
        Me.tabFindCatalogue.TabIndex = 2
        Me.tabFindCatalogue.Text = "Find in File Cabinets"
        '
        'cmbFind_2
        '
        Me.cmbFind_2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFind_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFind_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFind_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFind_2.Location = New System.Drawing.Point(16, 26)
        Me.cmbFind_2.Name = "cmbFind_2"
        Me.cmbFind_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFind_2.Size = New System.Drawing.Size(289, 21)
        Me.cmbFind_2.TabIndex = 0
        '
        'chkAllMatches
        '
        Me.chkAllMatches.BackColor = System.Drawing.SystemColors.Menu
        Me.chkAllMatches.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAllMatches.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAllMatches.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllMatches.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllMatches.Location = New System.Drawing.Point(16, 112)
        Me.chkAllMatches.Name = "chkAllMatches"
        Me.chkAllMatches.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAllMatches.Size = New System.Drawing.Size(121, 17)
        Me.chkAllMatches.TabIndex = 1
        Me.chkAllMatches.Text = "Show All &Matches"
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.Transparent
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.Location = New System.Drawing.Point(16, 9)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(243, 16)
        Me._Label1_5.TabIndex = 14
        Me._Label1_5.Text = "Loo&k for:"
        '
        'cmdFindNext
        '
        Me.cmdFindNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFindNext.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdFindNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdFindNext.Location = New System.Drawing.Point(360, 35)
        Me.cmdFindNext.Name = "cmdFindNext"
        Me.cmdFindNext.TabIndex = 0
        Me.cmdFindNext.Text = "Find Now"
        '
        'cmdNewSearch
        '
        Me.cmdNewSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNewSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNewSearch.Location = New System.Drawing.Point(360, 64)
        Me.cmdNewSearch.Name = "cmdNewSearch"
        Me.cmdNewSearch.TabIndex = 1
        Me.cmdNewSearch.Text = "New Search"
        '
        'cmdStop
        '
        Me.cmdStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdStop.Location = New System.Drawing.Point(360, 93)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.TabIndex = 2
        Me.cmdStop.Text = "Stop"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(360, 151)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Close"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.ContextMenu = Me.ContextMenuLView
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(11, 183)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(432, 153)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 4
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ContextMenuLView
        '
        Me.ContextMenuLView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCM_Open, Me.MenuItem3, Me.mnuCM_Cancel})
        '
        'mnuCM_Open
        '
        Me.mnuCM_Open.Index = 0
        Me.mnuCM_Open.Text = "Open"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'mnuCM_Cancel
        '
        Me.mnuCM_Cancel.Index = 2
        Me.mnuCM_Cancel.Text = "Cancel"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 341)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(454, 23)
        Me.StatusBar1.TabIndex = 5
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Text = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 220
        '
        'ErrorProvider1
        '
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(360, 122)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "Help"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmFindNew
        '
        Me.AcceptButton = Me.cmdFindNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(454, 364)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnHelp, Me.StatusBar1, Me.ListView1, Me.cmdClose, Me.cmdStop, Me.cmdNewSearch, Me.cmdFindNext, Me.TabControl1})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFindNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find"
        Me.TabControl1.ResumeLayout(False)
        Me.tabFindContacts.ResumeLayout(False)
        Me.tabFindNotes.ResumeLayout(False)
        Me.tabFindCatalogue.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents tabFindContacts As System.Windows.Forms.TabPage
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents tabFindNotes As System.Windows.Forms.TabPage
    Friend WithEvents cmdNewSearch As System.Windows.Forms.Button
    Friend WithEvents cmdFindNext As System.Windows.Forms.Button
    Friend WithEvents tabFindCatalogue As System.Windows.Forms.TabPage
    Friend WithEvents mnuCM_Cancel As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents chkAllMatches As System.Windows.Forms.CheckBox
    Friend WithEvents chkExactMatch_0 As System.Windows.Forms.CheckBox
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuLView As System.Windows.Forms.ContextMenu
    Public WithEvents cmbField_0 As System.Windows.Forms.ComboBox
    Public WithEvents cmbFind_0 As System.Windows.Forms.ComboBox
    Public WithEvents cmbFind_1 As System.Windows.Forms.ComboBox
    Public WithEvents cmbFind_2 As System.Windows.Forms.ComboBox
    Public WithEvents chkExactMatch_1 As System.Windows.Forms.CheckBox
    Public WithEvents cmbField_1 As System.Windows.Forms.ComboBox
    Friend WithEvents mnuCM_Open As System.Windows.Forms.MenuItem
End Class
