Partial Class frmDeleteGroupNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Public WithEvents cboNotesGroup As System.Windows.Forms.ComboBox
    Public WithEvents cboAddGroup As System.Windows.Forms.ComboBox
    Friend WithEvents tabNoteGroup As System.Windows.Forms.TabPage
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents tabAddGroup As System.Windows.Forms.TabPage

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabAddGroup = New System.Windows.Forms.TabPage
        Me.cboAddGroup = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabNoteGroup = New System.Windows.Forms.TabPage
        Me.cboNotesGroup = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.TabControl1.SuspendLayout()
        Me.tabAddGroup.SuspendLayout()
        Me.tabNoteGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabAddGroup, Me.tabNoteGroup})
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(9, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(289, 136)
        Me.TabControl1.TabIndex = 0
        '
        'tabAddGroup
        '
        Me.tabAddGroup.BackColor = System.Drawing.SystemColors.Menu
        Me.tabAddGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboAddGroup, Me.Label1})
        Me.tabAddGroup.Location = New System.Drawing.Point(4, 22)
        Me.tabAddGroup.Name = "tabAddGroup"
        Me.tabAddGroup.Size = New System.Drawing.Size(281, 110)
        Me.tabAddGroup.TabIndex = 0
        Me.tabAddGroup.Text = "Delete Address Group"
        '
        'cboAddGroup
        '
        Me.cboAddGroup.BackColor = System.Drawing.SystemColors.Window
        Me.cboAddGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAddGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAddGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAddGroup.Location = New System.Drawing.Point(46, 64)
        Me.cboAddGroup.Name = "cboAddGroup"
        Me.cboAddGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAddGroup.Size = New System.Drawing.Size(186, 21)
        Me.cboAddGroup.Sorted = True
        Me.cboAddGroup.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(46, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(198, 29)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Please select the Address Group you want to delete."
        '
        'tabNoteGroup
        '
        Me.tabNoteGroup.BackColor = System.Drawing.SystemColors.Menu
        Me.tabNoteGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboNotesGroup, Me.Label2})
        Me.tabNoteGroup.Location = New System.Drawing.Point(4, 22)
        Me.tabNoteGroup.Name = "tabNoteGroup"
        Me.tabNoteGroup.Size = New System.Drawing.Size(281, 110)
        Me.tabNoteGroup.TabIndex = 1
        Me.tabNoteGroup.Text = "Delete Notes Group"
        '
        'cboNotesGroup
        '
        Me.cboNotesGroup.BackColor = System.Drawing.SystemColors.Window
        Me.cboNotesGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNotesGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNotesGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNotesGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNotesGroup.Location = New System.Drawing.Point(46, 64)
        Me.cboNotesGroup.Name = "cboNotesGroup"
        Me.cboNotesGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNotesGroup.Size = New System.Drawing.Size(186, 21)
        Me.cboNotesGroup.Sorted = True
        Me.cboNotesGroup.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(46, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(198, 34)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Please select the Notes Group you want to delete."
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(221, 150)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(76, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Close"
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDelete.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(136, 150)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(76, 23)
        Me.cmdDelete.TabIndex = 0
        Me.cmdDelete.Text = "&Delete"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(52, 150)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "Help"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmDeleteGroupNew
        '
        Me.AcceptButton = Me.cmdDelete
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(305, 179)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnHelp, Me.cmdCancel, Me.cmdDelete, Me.TabControl1})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeleteGroupNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delete Group"
        Me.TabControl1.ResumeLayout(False)
        Me.tabAddGroup.ResumeLayout(False)
        Me.tabNoteGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
