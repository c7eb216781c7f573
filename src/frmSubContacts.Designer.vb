Option Strict Off
Option Explicit On 
Partial Class frmSubContacts
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents btnWeb As System.Windows.Forms.Button
	Public WithEvents btnEmail As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
	Public WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
	Public WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblBttomLine As System.Windows.Forms.Label
	Public WithEvents _Label84_0 As System.Windows.Forms.Label
	Public WithEvents Label81 As System.Windows.Forms.Label
	Public WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	Public WithEvents Label85 As System.Windows.Forms.Label
	Public WithEvents Label82 As System.Windows.Forms.Label
	Public WithEvents txtWeb As System.Windows.Forms.TextBox
	Public WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents lstNames As System.Windows.Forms.ListBox
	Public WithEvents txtDial_1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents btnDial0 As System.Windows.Forms.Button
	Public WithEvents txtEmail As System.Windows.Forms.TextBox
	Public WithEvents btnDial2 As System.Windows.Forms.Button
	Public WithEvents btnDial3 As System.Windows.Forms.Button
	Public WithEvents txtDial_2 As System.Windows.Forms.TextBox
	Public WithEvents btnDial1 As System.Windows.Forms.Button
	Public WithEvents btnDial4 As System.Windows.Forms.Button
	Public WithEvents txtDial_0 As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public WithEvents txtDial_3 As System.Windows.Forms.TextBox
	Public WithEvents txtDial_4 As System.Windows.Forms.TextBox
	Public WithEvents txtFax As System.Windows.Forms.TextBox
	Public WithEvents txtAddress As System.Windows.Forms.TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSubContacts))
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.txtDial_2 = New System.Windows.Forms.TextBox
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.txtDial_4 = New System.Windows.Forms.TextBox
        Me.txtDial_0 = New System.Windows.Forms.TextBox
        Me.txtDial_1 = New System.Windows.Forms.TextBox
        Me.txtDial_3 = New System.Windows.Forms.TextBox
        Me.txtWeb = New System.Windows.Forms.TextBox
        Me.btnEmail = New System.Windows.Forms.Button
        Me.btnWeb = New System.Windows.Forms.Button
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblBttomLine = New System.Windows.Forms.Label
        Me.lstNames = New System.Windows.Forms.ListBox
        Me.btnDial0 = New System.Windows.Forms.Button
        Me.btnDial2 = New System.Windows.Forms.Button
        Me.btnDial3 = New System.Windows.Forms.Button
        Me.btnDial1 = New System.Windows.Forms.Button
        Me.btnDial4 = New System.Windows.Forms.Button
        Me._Label84_0 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(305, 324)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 19
        Me.btnDelete.Text = "Delete"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(389, 324)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 20
        Me.btnSave.Text = "Save"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(472, 324)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "Close"
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(221, 324)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 18
        Me.btnAdd.Text = "Add"
        '
        'txtDial_2
        '
        Me.txtDial_2.AcceptsReturn = True
        Me.txtDial_2.AutoSize = False
        Me.txtDial_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtDial_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDial_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDial_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDial_2.Location = New System.Drawing.Point(300, 162)
        Me.txtDial_2.MaxLength = 30
        Me.txtDial_2.Name = "txtDial_2"
        Me.txtDial_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDial_2.Size = New System.Drawing.Size(222, 19)
        Me.txtDial_2.TabIndex = 7
        Me.txtDial_2.Text = ""
        '
        'txtAddress
        '
        Me.txtAddress.AcceptsReturn = True
        Me.txtAddress.AutoSize = False
        Me.txtAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress.Location = New System.Drawing.Point(300, 40)
        Me.txtAddress.MaxLength = 255
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress.Size = New System.Drawing.Size(222, 65)
        Me.txtAddress.TabIndex = 2
        Me.txtAddress.Text = ""
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.AutoSize = False
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(300, 258)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(222, 19)
        Me.txtEmail.TabIndex = 14
        Me.txtEmail.Text = ""
        '
        'txtFax
        '
        Me.txtFax.AcceptsReturn = True
        Me.txtFax.AutoSize = False
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Location = New System.Drawing.Point(300, 234)
        Me.txtFax.MaxLength = 30
        Me.txtFax.Name = "txtFax"
        Me.txtFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFax.Size = New System.Drawing.Size(222, 19)
        Me.txtFax.TabIndex = 13
        Me.txtFax.Text = ""
        '
        'txtDial_4
        '
        Me.txtDial_4.AcceptsReturn = True
        Me.txtDial_4.AutoSize = False
        Me.txtDial_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtDial_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDial_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDial_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDial_4.Location = New System.Drawing.Point(300, 210)
        Me.txtDial_4.MaxLength = 30
        Me.txtDial_4.Name = "txtDial_4"
        Me.txtDial_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDial_4.Size = New System.Drawing.Size(222, 19)
        Me.txtDial_4.TabIndex = 11
        Me.txtDial_4.Text = ""
        '
        'txtDial_0
        '
        Me.txtDial_0.AcceptsReturn = True
        Me.txtDial_0.AutoSize = False
        Me.txtDial_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtDial_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDial_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDial_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDial_0.Location = New System.Drawing.Point(300, 114)
        Me.txtDial_0.MaxLength = 30
        Me.txtDial_0.Name = "txtDial_0"
        Me.txtDial_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDial_0.Size = New System.Drawing.Size(222, 19)
        Me.txtDial_0.TabIndex = 3
        Me.txtDial_0.Text = ""
        '
        'txtDial_1
        '
        Me.txtDial_1.AcceptsReturn = True
        Me.txtDial_1.AutoSize = False
        Me.txtDial_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtDial_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDial_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDial_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDial_1.Location = New System.Drawing.Point(300, 138)
        Me.txtDial_1.MaxLength = 30
        Me.txtDial_1.Name = "txtDial_1"
        Me.txtDial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDial_1.Size = New System.Drawing.Size(222, 19)
        Me.txtDial_1.TabIndex = 5
        Me.txtDial_1.Text = ""
        '
        'txtDial_3
        '
        Me.txtDial_3.AcceptsReturn = True
        Me.txtDial_3.AutoSize = False
        Me.txtDial_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtDial_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDial_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDial_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDial_3.Location = New System.Drawing.Point(300, 186)
        Me.txtDial_3.MaxLength = 30
        Me.txtDial_3.Name = "txtDial_3"
        Me.txtDial_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDial_3.Size = New System.Drawing.Size(222, 19)
        Me.txtDial_3.TabIndex = 9
        Me.txtDial_3.Text = ""
        '
        'txtWeb
        '
        Me.txtWeb.AcceptsReturn = True
        Me.txtWeb.AutoSize = False
        Me.txtWeb.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWeb.Location = New System.Drawing.Point(300, 282)
        Me.txtWeb.MaxLength = 100
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeb.Size = New System.Drawing.Size(222, 19)
        Me.txtWeb.TabIndex = 16
        Me.txtWeb.Text = ""
        '
        'btnEmail
        '
        Me.btnEmail.BackColor = System.Drawing.SystemColors.Control
        Me.btnEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEmail.Location = New System.Drawing.Point(524, 260)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEmail.Size = New System.Drawing.Size(22, 16)
        Me.btnEmail.TabIndex = 15
        Me.btnEmail.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnEmail, "Send email")
        '
        'btnWeb
        '
        Me.btnWeb.BackColor = System.Drawing.SystemColors.Control
        Me.btnWeb.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnWeb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWeb.Location = New System.Drawing.Point(524, 284)
        Me.btnWeb.Name = "btnWeb"
        Me.btnWeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWeb.Size = New System.Drawing.Size(22, 16)
        Me.btnWeb.TabIndex = 17
        Me.btnWeb.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnWeb, "Open Internet site")
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(234, 234)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label83.Size = New System.Drawing.Size(62, 19)
        Me.Label83.TabIndex = 103
        Me.Label83.Text = "&Fax"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(234, 41)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(62, 19)
        Me.Label32.TabIndex = 96
        Me.Label32.Text = "&Address"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.AutoSize = False
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(300, 13)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(222, 19)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(234, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(62, 19)
        Me.Label31.TabIndex = 91
        Me.Label31.Text = "Name"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblTopLine.Location = New System.Drawing.Point(12, 314)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(534, 1)
        Me.lblTopLine.TabIndex = 104
        '
        'lblBttomLine
        '
        Me.lblBttomLine.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblBttomLine.Location = New System.Drawing.Point(12, 315)
        Me.lblBttomLine.Name = "lblBttomLine"
        Me.lblBttomLine.Size = New System.Drawing.Size(534, 1)
        Me.lblBttomLine.TabIndex = 105
        '
        'lstNames
        '
        Me.lstNames.IntegralHeight = False
        Me.lstNames.Location = New System.Drawing.Point(12, 13)
        Me.lstNames.Name = "lstNames"
        Me.lstNames.Size = New System.Drawing.Size(205, 288)
        Me.lstNames.TabIndex = 0
        '
        'btnDial0
        '
        Me.btnDial0.BackColor = System.Drawing.SystemColors.Control
        Me.btnDial0.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDial0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDial0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDial0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDial0.Location = New System.Drawing.Point(524, 116)
        Me.btnDial0.Name = "btnDial0"
        Me.btnDial0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDial0.Size = New System.Drawing.Size(22, 16)
        Me.btnDial0.TabIndex = 4
        Me.btnDial0.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnDial0, "Dial")
        '
        'btnDial2
        '
        Me.btnDial2.BackColor = System.Drawing.SystemColors.Control
        Me.btnDial2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDial2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDial2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDial2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDial2.Location = New System.Drawing.Point(524, 164)
        Me.btnDial2.Name = "btnDial2"
        Me.btnDial2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDial2.Size = New System.Drawing.Size(22, 16)
        Me.btnDial2.TabIndex = 8
        Me.btnDial2.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnDial2, "Dial")
        '
        'btnDial3
        '
        Me.btnDial3.BackColor = System.Drawing.SystemColors.Control
        Me.btnDial3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDial3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDial3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDial3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDial3.Location = New System.Drawing.Point(524, 188)
        Me.btnDial3.Name = "btnDial3"
        Me.btnDial3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDial3.Size = New System.Drawing.Size(22, 16)
        Me.btnDial3.TabIndex = 10
        Me.btnDial3.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnDial3, "Dial")
        '
        'btnDial1
        '
        Me.btnDial1.BackColor = System.Drawing.SystemColors.Control
        Me.btnDial1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDial1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDial1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDial1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDial1.Location = New System.Drawing.Point(524, 140)
        Me.btnDial1.Name = "btnDial1"
        Me.btnDial1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDial1.Size = New System.Drawing.Size(22, 16)
        Me.btnDial1.TabIndex = 6
        Me.btnDial1.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnDial1, "Dial")
        '
        'btnDial4
        '
        Me.btnDial4.BackColor = System.Drawing.SystemColors.Control
        Me.btnDial4.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDial4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDial4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDial4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDial4.Location = New System.Drawing.Point(524, 212)
        Me.btnDial4.Name = "btnDial4"
        Me.btnDial4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDial4.Size = New System.Drawing.Size(22, 16)
        Me.btnDial4.TabIndex = 12
        Me.btnDial4.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnDial4, "Dial")
        '
        '_Label84_0
        '
        Me._Label84_0.BackColor = System.Drawing.Color.Transparent
        Me._Label84_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label84_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label84_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label84_0.Location = New System.Drawing.Point(234, 114)
        Me._Label84_0.Name = "_Label84_0"
        Me._Label84_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label84_0.Size = New System.Drawing.Size(62, 19)
        Me._Label84_0.TabIndex = 107
        Me._Label84_0.Text = "Tel Home &1"
        Me._Label84_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label81.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(234, 138)
        Me.Label81.Name = "Label81"
        Me.Label81.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label81.Size = New System.Drawing.Size(62, 19)
        Me.Label81.TabIndex = 108
        Me.Label81.Text = "Tel Home &2"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label85.Location = New System.Drawing.Point(234, 162)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label85.Size = New System.Drawing.Size(62, 19)
        Me.Label85.TabIndex = 109
        Me.Label85.Text = "Tel Work &1"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(234, 186)
        Me.Label82.Name = "Label82"
        Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label82.Size = New System.Drawing.Size(62, 19)
        Me.Label82.TabIndex = 110
        Me.Label82.Text = "Tel Work &2"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label86.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label86.Location = New System.Drawing.Point(234, 210)
        Me.Label86.Name = "Label86"
        Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label86.Size = New System.Drawing.Size(62, 19)
        Me.Label86.TabIndex = 111
        Me.Label86.Text = "&Mobile/Cell"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(234, 258)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(62, 19)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Email"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(234, 282)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(62, 19)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Web"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(137, 324)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 114
        Me.btnHelp.Text = "Help"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmSubContacts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(559, 358)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnHelp, Me.Label2, Me.Label1, Me.Label86, Me.Label82, Me.Label85, Me.Label81, Me._Label84_0, Me.lstNames, Me.lblBttomLine, Me.lblTopLine, Me.txtDial_2, Me.txtAddress, Me.txtEmail, Me.txtFax, Me.txtDial_4, Me.txtDial_0, Me.txtDial_1, Me.txtDial_3, Me.txtWeb, Me.btnEmail, Me.btnWeb, Me.Label83, Me.Label32, Me.txtName, Me.Label31, Me.btnAdd, Me.btnClose, Me.btnSave, Me.btnDelete, Me.btnDial0, Me.btnDial2, Me.btnDial3, Me.btnDial1, Me.btnDial4})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSubContacts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Additional Addresses"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
