Partial Class frmReminder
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReminder))
        Me.lvwReminders = New System.Windows.Forms.ListView
        Me.chdDesc = New System.Windows.Forms.ColumnHeader
        Me.chdDateTime = New System.Windows.Forms.ColumnHeader
        Me.lblReminderText = New System.Windows.Forms.Label
        Me.btnDismissAll = New System.Windows.Forms.Button
        Me.lblDateTime = New System.Windows.Forms.Label
        Me.btnSnooze = New System.Windows.Forms.Button
        Me.cboSnooze = New System.Windows.Forms.ComboBox
        Me.lblLineBottom = New System.Windows.Forms.Label
        Me.lblLineTop = New System.Windows.Forms.Label
        Me.btnDismiss = New System.Windows.Forms.Button
        Me.btnOpen = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'lvwReminders
        '
        Me.lvwReminders.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdDesc, Me.chdDateTime})
        Me.lvwReminders.FullRowSelect = True
        Me.lvwReminders.HideSelection = False
        Me.lvwReminders.Location = New System.Drawing.Point(10, 60)
        Me.lvwReminders.MultiSelect = False
        Me.lvwReminders.Name = "lvwReminders"
        Me.lvwReminders.Size = New System.Drawing.Size(396, 196)
        Me.lvwReminders.TabIndex = 0
        Me.lvwReminders.View = System.Windows.Forms.View.Details
        '
        'chdDesc
        '
        Me.chdDesc.Text = "Description"
        Me.chdDesc.Width = 252
        '
        'chdDateTime
        '
        Me.chdDateTime.Text = "Date and Time"
        Me.chdDateTime.Width = 140
        '
        'lblReminderText
        '
        Me.lblReminderText.BackColor = System.Drawing.SystemColors.Control
        Me.lblReminderText.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReminderText.Location = New System.Drawing.Point(10, 9)
        Me.lblReminderText.Name = "lblReminderText"
        Me.lblReminderText.Size = New System.Drawing.Size(394, 23)
        Me.lblReminderText.TabIndex = 1
        '
        'btnDismissAll
        '
        Me.btnDismissAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDismissAll.Location = New System.Drawing.Point(416, 88)
        Me.btnDismissAll.Name = "btnDismissAll"
        Me.btnDismissAll.TabIndex = 6
        Me.btnDismissAll.Text = "Dismiss All"
        '
        'lblDateTime
        '
        Me.lblDateTime.Location = New System.Drawing.Point(10, 34)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.Size(391, 18)
        Me.lblDateTime.TabIndex = 3
        '
        'btnSnooze
        '
        Me.btnSnooze.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSnooze.Location = New System.Drawing.Point(331, 284)
        Me.btnSnooze.Name = "btnSnooze"
        Me.btnSnooze.TabIndex = 2
        Me.btnSnooze.Text = "Snooze"
        '
        'cboSnooze
        '
        Me.cboSnooze.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSnooze.Location = New System.Drawing.Point(10, 284)
        Me.cboSnooze.MaxDropDownItems = 13
        Me.cboSnooze.Name = "cboSnooze"
        Me.cboSnooze.Size = New System.Drawing.Size(245, 21)
        Me.cboSnooze.TabIndex = 1
        '
        'lblLineBottom
        '
        Me.lblLineBottom.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblLineBottom.Location = New System.Drawing.Point(10, 273)
        Me.lblLineBottom.Name = "lblLineBottom"
        Me.lblLineBottom.Size = New System.Drawing.Size(395, 1)
        Me.lblLineBottom.TabIndex = 10
        '
        'lblLineTop
        '
        Me.lblLineTop.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblLineTop.Location = New System.Drawing.Point(10, 272)
        Me.lblLineTop.Name = "lblLineTop"
        Me.lblLineTop.Size = New System.Drawing.Size(395, 1)
        Me.lblLineTop.TabIndex = 10
        '
        'btnDismiss
        '
        Me.btnDismiss.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDismiss.Location = New System.Drawing.Point(416, 60)
        Me.btnDismiss.Name = "btnDismiss"
        Me.btnDismiss.TabIndex = 3
        Me.btnDismiss.Text = "Dismiss"
        '
        'btnOpen
        '
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpen.Location = New System.Drawing.Point(416, 118)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.TabIndex = 4
        Me.btnOpen.Text = "Open"
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(416, 150)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "Delete"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(416, 180)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 13
        Me.btnHelp.Text = "Help"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmReminder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(502, 321)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnHelp, Me.btnDelete, Me.btnOpen, Me.btnDismiss, Me.lblLineBottom, Me.btnSnooze, Me.cboSnooze, Me.lblDateTime, Me.btnDismissAll, Me.lblReminderText, Me.lvwReminders, Me.lblLineTop})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReminder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reminder"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblReminderText As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lvwReminders As System.Windows.Forms.ListView
    Friend WithEvents chdDesc As System.Windows.Forms.ColumnHeader
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnDismiss As System.Windows.Forms.Button
    Friend WithEvents lblLineTop As System.Windows.Forms.Label
    Friend WithEvents lblLineBottom As System.Windows.Forms.Label
    Friend WithEvents chdDateTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboSnooze As System.Windows.Forms.ComboBox
    Friend WithEvents btnSnooze As System.Windows.Forms.Button
    Friend WithEvents lblDateTime As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnDismissAll As System.Windows.Forms.Button

End Class
