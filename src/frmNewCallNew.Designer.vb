<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewCallNew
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
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdDial As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents chkRecordCall As System.Windows.Forms.CheckBox
    Public WithEvents cmdProperties As System.Windows.Forms.Button
    Public WithEvents cmbNumber As System.Windows.Forms.ComboBox
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdOptions As System.Windows.Forms.Button
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuWithhold As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltNet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWithholdAltNet As System.Windows.Forms.MenuItem
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdDial = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkRecordCall = New System.Windows.Forms.CheckBox
        Me.cmdProperties = New System.Windows.Forms.Button
        Me.cmbNumber = New System.Windows.Forms.ComboBox
        Me.lblName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdOptions = New System.Windows.Forms.Button
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuWithhold = New System.Windows.Forms.MenuItem
        Me.mnuAltNet = New System.Windows.Forms.MenuItem
        Me.mnuWithholdAltNet = New System.Windows.Forms.MenuItem
        Me.btnHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(337, 128)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "&Close"
        '
        'cmdDial
        '
        Me.cmdDial.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDial.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDial.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDial.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDial.Location = New System.Drawing.Point(252, 128)
        Me.cmdDial.Name = "cmdDial"
        Me.cmdDial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDial.TabIndex = 5
        Me.cmdDial.Text = "&Start Call"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkRecordCall, Me.cmdProperties, Me.cmbNumber, Me.lblName, Me.Label2, Me.Label1})
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(398, 112)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Number to dial"
        '
        'chkRecordCall
        '
        Me.chkRecordCall.BackColor = System.Drawing.SystemColors.Control
        Me.chkRecordCall.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRecordCall.Enabled = False
        Me.chkRecordCall.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRecordCall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRecordCall.Location = New System.Drawing.Point(69, 88)
        Me.chkRecordCall.Name = "chkRecordCall"
        Me.chkRecordCall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRecordCall.Size = New System.Drawing.Size(229, 16)
        Me.chkRecordCall.TabIndex = 5
        Me.chkRecordCall.Text = "&Record this telephone call"
        Me.chkRecordCall.Visible = False
        '
        'cmdProperties
        '
        Me.cmdProperties.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProperties.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdProperties.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProperties.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProperties.Location = New System.Drawing.Point(268, 22)
        Me.cmdProperties.Name = "cmdProperties"
        Me.cmdProperties.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProperties.Size = New System.Drawing.Size(116, 23)
        Me.cmdProperties.TabIndex = 2
        Me.cmdProperties.Text = "Dialing &Properties..."
        '
        'cmbNumber
        '
        Me.cmbNumber.BackColor = System.Drawing.SystemColors.Window
        Me.cmbNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbNumber.Location = New System.Drawing.Point(69, 60)
        Me.cmbNumber.Name = "cmbNumber"
        Me.cmbNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbNumber.Size = New System.Drawing.Size(191, 21)
        Me.cmbNumber.TabIndex = 3
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Window
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(69, 23)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(191, 21)
        Me.lblName.TabIndex = 10
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(14, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(53, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Name"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(59, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Number"
        '
        'cmdOptions
        '
        Me.cmdOptions.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOptions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOptions.Location = New System.Drawing.Point(154, 128)
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOptions.Size = New System.Drawing.Size(88, 23)
        Me.cmdOptions.TabIndex = 8
        Me.cmdOptions.Text = "&Dialing Options"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWithhold, Me.mnuAltNet, Me.mnuWithholdAltNet})
        '
        'mnuWithhold
        '
        Me.mnuWithhold.Index = 0
        Me.mnuWithhold.Text = "Dial withholding own number"
        '
        'mnuAltNet
        '
        Me.mnuAltNet.Index = 1
        Me.mnuAltNet.Text = "Dial through alternate network"
        '
        'mnuWithholdAltNet
        '
        Me.mnuWithholdAltNet.Index = 2
        Me.mnuWithholdAltNet.Text = "Withhold number and dial through alternate network"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(69, 128)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 9
        Me.btnHelp.Text = "Help"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmNewCallNew
        '
        Me.AcceptButton = Me.cmdDial
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(422, 161)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnHelp, Me.cmdOptions, Me.cmdClose, Me.cmdDial, Me.Frame1})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewCallNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Call"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
