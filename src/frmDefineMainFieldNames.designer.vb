Partial Class frmDefineMainFieldNames
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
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
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFld9 = New System.Windows.Forms.Label()
        Me.lblFld8 = New System.Windows.Forms.Label()
        Me.lblFld7 = New System.Windows.Forms.Label()
        Me.lblFld6 = New System.Windows.Forms.Label()
        Me.lblFld5 = New System.Windows.Forms.Label()
        Me.lblFld4 = New System.Windows.Forms.Label()
        Me.lblFld3 = New System.Windows.Forms.Label()
        Me.lblFld2 = New System.Windows.Forms.Label()
        Me.lblFld1 = New System.Windows.Forms.Label()
        Me.lblNumber9 = New System.Windows.Forms.Label()
        Me.lblNumber8 = New System.Windows.Forms.Label()
        Me.lblNumber7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFld9 = New System.Windows.Forms.TextBox()
        Me.txtFld8 = New System.Windows.Forms.TextBox()
        Me.txtFld7 = New System.Windows.Forms.TextBox()
        Me.txtFld6 = New System.Windows.Forms.TextBox()
        Me.txtFld5 = New System.Windows.Forms.TextBox()
        Me.txtFld4 = New System.Windows.Forms.TextBox()
        Me.txtFld3 = New System.Windows.Forms.TextBox()
        Me.txtFld2 = New System.Windows.Forms.TextBox()
        Me.txtFld1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(112, 428)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 11
        Me.btnHelp.Text = "Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(276, 428)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "&Cancel"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(194, 428)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "&Save"
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.SystemColors.Control
        Me.lblCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(10, 8)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(340, 42)
        Me.lblCaption.TabIndex = 135
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label4, Me.lblFld9, Me.lblFld8, Me.lblFld7, Me.lblFld6, Me.lblFld5, Me.lblFld4, Me.lblFld3, Me.lblFld2, Me.lblFld1, Me.lblNumber9, Me.lblNumber8, Me.lblNumber7, Me.Label6, Me.Label7, Me.Label8, Me.Label18, Me.Label19, Me.Label20, Me.txtFld9, Me.txtFld8, Me.txtFld7, Me.txtFld6, Me.txtFld5, Me.txtFld4, Me.txtFld3, Me.txtFld2, Me.txtFld1, Me.Label21, Me.Label22})
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(10, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 360)
        Me.GroupBox1.TabIndex = 136
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Chnage Field Names"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Location = New System.Drawing.Point(223, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 1)
        Me.Label1.TabIndex = 177
        Me.Label1.Text = "Label1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(223, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 20)
        Me.Label4.TabIndex = 176
        Me.Label4.Text = "Default Name"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblFld9
        '
        Me.lblFld9.Location = New System.Drawing.Point(228, 327)
        Me.lblFld9.Name = "lblFld9"
        Me.lblFld9.TabIndex = 175
        Me.lblFld9.Text = "(Fax)"
        Me.lblFld9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFld8
        '
        Me.lblFld8.Location = New System.Drawing.Point(228, 293)
        Me.lblFld8.Name = "lblFld8"
        Me.lblFld8.TabIndex = 174
        Me.lblFld8.Text = "(Mobile)"
        Me.lblFld8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFld7
        '
        Me.lblFld7.Location = New System.Drawing.Point(228, 259)
        Me.lblFld7.Name = "lblFld7"
        Me.lblFld7.TabIndex = 173
        Me.lblFld7.Text = "(Tel Work 2)"
        Me.lblFld7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFld6
        '
        Me.lblFld6.Location = New System.Drawing.Point(228, 225)
        Me.lblFld6.Name = "lblFld6"
        Me.lblFld6.TabIndex = 172
        Me.lblFld6.Text = "(Tel Work 1)"
        Me.lblFld6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFld5
        '
        Me.lblFld5.Location = New System.Drawing.Point(228, 191)
        Me.lblFld5.Name = "lblFld5"
        Me.lblFld5.TabIndex = 171
        Me.lblFld5.Text = "(Tel Home 2)"
        Me.lblFld5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFld4
        '
        Me.lblFld4.Location = New System.Drawing.Point(228, 157)
        Me.lblFld4.Name = "lblFld4"
        Me.lblFld4.TabIndex = 170
        Me.lblFld4.Text = "(Tel Home 1)"
        Me.lblFld4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFld3
        '
        Me.lblFld3.Location = New System.Drawing.Point(228, 123)
        Me.lblFld3.Name = "lblFld3"
        Me.lblFld3.TabIndex = 169
        Me.lblFld3.Text = "(Post Code/Zip)"
        Me.lblFld3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFld2
        '
        Me.lblFld2.Location = New System.Drawing.Point(228, 89)
        Me.lblFld2.Name = "lblFld2"
        Me.lblFld2.TabIndex = 168
        Me.lblFld2.Text = "(Country)"
        Me.lblFld2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFld1
        '
        Me.lblFld1.Location = New System.Drawing.Point(228, 55)
        Me.lblFld1.Name = "lblFld1"
        Me.lblFld1.TabIndex = 167
        Me.lblFld1.Text = "(City/State)"
        Me.lblFld1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNumber9
        '
        Me.lblNumber9.AutoSize = True
        Me.lblNumber9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber9.Location = New System.Drawing.Point(10, 327)
        Me.lblNumber9.Name = "lblNumber9"
        Me.lblNumber9.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber9.TabIndex = 166
        Me.lblNumber9.Text = "9."
        '
        'lblNumber8
        '
        Me.lblNumber8.AutoSize = True
        Me.lblNumber8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber8.Location = New System.Drawing.Point(10, 295)
        Me.lblNumber8.Name = "lblNumber8"
        Me.lblNumber8.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber8.TabIndex = 165
        Me.lblNumber8.Text = "8."
        '
        'lblNumber7
        '
        Me.lblNumber7.AutoSize = True
        Me.lblNumber7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber7.Location = New System.Drawing.Point(10, 263)
        Me.lblNumber7.Name = "lblNumber7"
        Me.lblNumber7.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber7.TabIndex = 164
        Me.lblNumber7.Text = "7."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 227)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 20)
        Me.Label6.TabIndex = 163
        Me.Label6.Text = "6."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 193)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 20)
        Me.Label7.TabIndex = 162
        Me.Label7.Text = "5."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 159)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 20)
        Me.Label8.TabIndex = 161
        Me.Label8.Text = "4."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(10, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 20)
        Me.Label18.TabIndex = 160
        Me.Label18.Text = "3."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(10, 89)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(20, 20)
        Me.Label19.TabIndex = 159
        Me.Label19.Text = "2."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(10, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 20)
        Me.Label20.TabIndex = 158
        Me.Label20.Text = "1."
        '
        'txtFld9
        '
        Me.txtFld9.Location = New System.Drawing.Point(44, 327)
        Me.txtFld9.MaxLength = 20
        Me.txtFld9.Name = "txtFld9"
        Me.txtFld9.Size = New System.Drawing.Size(168, 21)
        Me.txtFld9.TabIndex = 155
        Me.txtFld9.Text = ""
        '
        'txtFld8
        '
        Me.txtFld8.Location = New System.Drawing.Point(44, 293)
        Me.txtFld8.MaxLength = 20
        Me.txtFld8.Name = "txtFld8"
        Me.txtFld8.Size = New System.Drawing.Size(168, 21)
        Me.txtFld8.TabIndex = 154
        Me.txtFld8.Text = ""
        '
        'txtFld7
        '
        Me.txtFld7.Location = New System.Drawing.Point(44, 259)
        Me.txtFld7.MaxLength = 20
        Me.txtFld7.Name = "txtFld7"
        Me.txtFld7.Size = New System.Drawing.Size(168, 21)
        Me.txtFld7.TabIndex = 153
        Me.txtFld7.Text = ""
        '
        'txtFld6
        '
        Me.txtFld6.Location = New System.Drawing.Point(44, 225)
        Me.txtFld6.MaxLength = 20
        Me.txtFld6.Name = "txtFld6"
        Me.txtFld6.Size = New System.Drawing.Size(168, 21)
        Me.txtFld6.TabIndex = 152
        Me.txtFld6.Text = ""
        '
        'txtFld5
        '
        Me.txtFld5.Location = New System.Drawing.Point(44, 191)
        Me.txtFld5.MaxLength = 20
        Me.txtFld5.Name = "txtFld5"
        Me.txtFld5.Size = New System.Drawing.Size(168, 21)
        Me.txtFld5.TabIndex = 151
        Me.txtFld5.Text = ""
        '
        'txtFld4
        '
        Me.txtFld4.Location = New System.Drawing.Point(44, 157)
        Me.txtFld4.MaxLength = 20
        Me.txtFld4.Name = "txtFld4"
        Me.txtFld4.Size = New System.Drawing.Size(168, 21)
        Me.txtFld4.TabIndex = 150
        Me.txtFld4.Text = ""
        '
        'txtFld3
        '
        Me.txtFld3.Location = New System.Drawing.Point(44, 123)
        Me.txtFld3.MaxLength = 20
        Me.txtFld3.Name = "txtFld3"
        Me.txtFld3.Size = New System.Drawing.Size(168, 21)
        Me.txtFld3.TabIndex = 149
        Me.txtFld3.Text = ""
        '
        'txtFld2
        '
        Me.txtFld2.Location = New System.Drawing.Point(44, 89)
        Me.txtFld2.MaxLength = 20
        Me.txtFld2.Name = "txtFld2"
        Me.txtFld2.Size = New System.Drawing.Size(168, 21)
        Me.txtFld2.TabIndex = 148
        Me.txtFld2.Text = ""
        '
        'txtFld1
        '
        Me.txtFld1.Location = New System.Drawing.Point(44, 55)
        Me.txtFld1.MaxLength = 20
        Me.txtFld1.Name = "txtFld1"
        Me.txtFld1.Size = New System.Drawing.Size(168, 21)
        Me.txtFld1.TabIndex = 147
        Me.txtFld1.Text = ""
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label21.Location = New System.Drawing.Point(44, 35)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(169, 1)
        Me.Label21.TabIndex = 157
        Me.Label21.Text = "Label21"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(44, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(153, 20)
        Me.Label22.TabIndex = 156
        Me.Label22.Text = "New Field Name"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'frmDefineMainFieldNames
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(360, 459)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.lblCaption, Me.btnHelp, Me.btnCancel, Me.btnSave})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDefineMainFieldNames"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Define Main Field Names"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblFld1 As System.Windows.Forms.Label
    Friend WithEvents lblFld2 As System.Windows.Forms.Label
    Friend WithEvents lblFld3 As System.Windows.Forms.Label
    Friend WithEvents txtFld3 As System.Windows.Forms.TextBox
    Friend WithEvents lblFld4 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtFld4 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFld5 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents lblFld9 As System.Windows.Forms.Label
    Friend WithEvents lblFld8 As System.Windows.Forms.Label
    Friend WithEvents lblFld7 As System.Windows.Forms.Label
    Friend WithEvents txtFld6 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblFld6 As System.Windows.Forms.Label
    Friend WithEvents txtFld7 As System.Windows.Forms.TextBox
    Friend WithEvents txtFld2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFld5 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblNumber9 As System.Windows.Forms.Label
    Friend WithEvents txtFld1 As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber8 As System.Windows.Forms.Label
    Friend WithEvents lblNumber7 As System.Windows.Forms.Label
    Friend WithEvents txtFld8 As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFld9 As System.Windows.Forms.TextBox
End Class
