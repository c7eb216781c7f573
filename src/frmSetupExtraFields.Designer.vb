Partial Class frmSetupExtraFields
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
        Me.lblHeadName = New System.Windows.Forms.Label()
        Me.lblHeadType = New System.Windows.Forms.Label()
        Me.lblHeadAlign = New System.Windows.Forms.Label()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.lblNumber1 = New System.Windows.Forms.Label()
        Me.txtName1 = New System.Windows.Forms.TextBox()
        Me.cboType1 = New System.Windows.Forms.ComboBox()
        Me.cboAlign1 = New System.Windows.Forms.ComboBox()
        Me.lblNumber2 = New System.Windows.Forms.Label()
        Me.txtName2 = New System.Windows.Forms.TextBox()
        Me.cboType2 = New System.Windows.Forms.ComboBox()
        Me.cboAlign2 = New System.Windows.Forms.ComboBox()
        Me.lblNumber3 = New System.Windows.Forms.Label()
        Me.txtName3 = New System.Windows.Forms.TextBox()
        Me.cboType3 = New System.Windows.Forms.ComboBox()
        Me.cboAlign3 = New System.Windows.Forms.ComboBox()
        Me.lblNumber4 = New System.Windows.Forms.Label()
        Me.txtName4 = New System.Windows.Forms.TextBox()
        Me.cboType4 = New System.Windows.Forms.ComboBox()
        Me.cboAlign4 = New System.Windows.Forms.ComboBox()
        Me.lblNumber5 = New System.Windows.Forms.Label()
        Me.txtName5 = New System.Windows.Forms.TextBox()
        Me.cboType5 = New System.Windows.Forms.ComboBox()
        Me.cboAlign5 = New System.Windows.Forms.ComboBox()
        Me.lblNumber6 = New System.Windows.Forms.Label()
        Me.txtName6 = New System.Windows.Forms.TextBox()
        Me.cboType6 = New System.Windows.Forms.ComboBox()
        Me.cboAlign6 = New System.Windows.Forms.ComboBox()
        Me.lblNumber7 = New System.Windows.Forms.Label()
        Me.txtName7 = New System.Windows.Forms.TextBox()
        Me.cboType7 = New System.Windows.Forms.ComboBox()
        Me.cboAlign7 = New System.Windows.Forms.ComboBox()
        Me.lblNumber8 = New System.Windows.Forms.Label()
        Me.txtName8 = New System.Windows.Forms.TextBox()
        Me.cboType8 = New System.Windows.Forms.ComboBox()
        Me.cboAlign8 = New System.Windows.Forms.ComboBox()
        Me.lblNumber9 = New System.Windows.Forms.Label()
        Me.txtName9 = New System.Windows.Forms.TextBox()
        Me.cboType9 = New System.Windows.Forms.ComboBox()
        Me.cboAlign9 = New System.Windows.Forms.ComboBox()
        Me.lblNumber10 = New System.Windows.Forms.Label()
        Me.txtName10 = New System.Windows.Forms.TextBox()
        Me.cboType10 = New System.Windows.Forms.ComboBox()
        Me.cboAlign10 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(202, 418)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 33
        Me.btnHelp.Text = "Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(366, 418)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 32
        Me.btnCancel.Text = "&Cancel"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(284, 418)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 31
        Me.btnSave.Text = "&Save"
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.SystemColors.Control
        Me.lblCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(10, 8)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(430, 42)
        Me.lblCaption.TabIndex = 34
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblHeadName, Me.lblHeadType, Me.lblHeadAlign, Me.lblLine, Me.lblNumber1, Me.txtName1, Me.cboType1, Me.cboAlign1, Me.lblNumber2, Me.txtName2, Me.cboType2, Me.cboAlign2, Me.lblNumber3, Me.txtName3, Me.cboType3, Me.cboAlign3, Me.lblNumber4, Me.txtName4, Me.cboType4, Me.cboAlign4, Me.lblNumber5, Me.txtName5, Me.cboType5, Me.cboAlign5, Me.lblNumber6, Me.txtName6, Me.cboType6, Me.cboAlign6, Me.lblNumber7, Me.txtName7, Me.cboType7, Me.cboAlign7, Me.lblNumber8, Me.txtName8, Me.cboType8, Me.cboAlign8, Me.lblNumber9, Me.txtName9, Me.cboType9, Me.cboAlign9, Me.lblNumber10, Me.txtName10, Me.cboType10, Me.cboAlign10})
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(10, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 350)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Extra Fields"
        '
        'lblHeadName
        '
        Me.lblHeadName.Location = New System.Drawing.Point(44, 11)
        Me.lblHeadName.Name = "lblHeadName"
        Me.lblHeadName.Size = New System.Drawing.Size(168, 20)
        Me.lblHeadName.TabIndex = 35
        Me.lblHeadName.Text = "Field Name"
        Me.lblHeadName.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblHeadType
        '
        Me.lblHeadType.Location = New System.Drawing.Point(222, 11)
        Me.lblHeadType.Name = "lblHeadType"
        Me.lblHeadType.Size = New System.Drawing.Size(90, 20)
        Me.lblHeadType.TabIndex = 36
        Me.lblHeadType.Text = "Type"
        Me.lblHeadType.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblHeadAlign
        '
        Me.lblHeadAlign.Location = New System.Drawing.Point(322, 11)
        Me.lblHeadAlign.Name = "lblHeadAlign"
        Me.lblHeadAlign.Size = New System.Drawing.Size(90, 20)
        Me.lblHeadAlign.TabIndex = 37
        Me.lblHeadAlign.Text = "Alignment"
        Me.lblHeadAlign.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblLine.Location = New System.Drawing.Point(44, 35)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(368, 1)
        Me.lblLine.TabIndex = 38
        '
        'lblNumber1
        '
        Me.lblNumber1.AutoSize = True
        Me.lblNumber1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber1.Location = New System.Drawing.Point(10, 45)
        Me.lblNumber1.Name = "lblNumber1"
        Me.lblNumber1.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber1.TabIndex = 39
        Me.lblNumber1.Text = "1."
        '
        'txtName1
        '
        Me.txtName1.Location = New System.Drawing.Point(44, 45)
        Me.txtName1.MaxLength = 30
        Me.txtName1.Name = "txtName1"
        Me.txtName1.Size = New System.Drawing.Size(168, 21)
        Me.txtName1.TabIndex = 1
        Me.txtName1.Text = ""
        '
        'cboType1
        '
        Me.cboType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType1.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType1.Location = New System.Drawing.Point(222, 45)
        Me.cboType1.Name = "cboType1"
        Me.cboType1.Size = New System.Drawing.Size(90, 21)
        Me.cboType1.TabIndex = 2
        '
        'cboAlign1
        '
        Me.cboAlign1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign1.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign1.Location = New System.Drawing.Point(322, 45)
        Me.cboAlign1.Name = "cboAlign1"
        Me.cboAlign1.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign1.TabIndex = 3
        '
        'lblNumber2
        '
        Me.lblNumber2.AutoSize = True
        Me.lblNumber2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber2.Location = New System.Drawing.Point(10, 75)
        Me.lblNumber2.Name = "lblNumber2"
        Me.lblNumber2.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber2.TabIndex = 40
        Me.lblNumber2.Text = "2."
        '
        'txtName2
        '
        Me.txtName2.Location = New System.Drawing.Point(44, 75)
        Me.txtName2.MaxLength = 30
        Me.txtName2.Name = "txtName2"
        Me.txtName2.Size = New System.Drawing.Size(168, 21)
        Me.txtName2.TabIndex = 4
        Me.txtName2.Text = ""
        '
        'cboType2
        '
        Me.cboType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType2.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType2.Location = New System.Drawing.Point(222, 75)
        Me.cboType2.Name = "cboType2"
        Me.cboType2.Size = New System.Drawing.Size(90, 21)
        Me.cboType2.TabIndex = 5
        '
        'cboAlign2
        '
        Me.cboAlign2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign2.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign2.Location = New System.Drawing.Point(322, 75)
        Me.cboAlign2.Name = "cboAlign2"
        Me.cboAlign2.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign2.TabIndex = 6
        '
        'lblNumber3
        '
        Me.lblNumber3.AutoSize = True
        Me.lblNumber3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber3.Location = New System.Drawing.Point(10, 105)
        Me.lblNumber3.Name = "lblNumber3"
        Me.lblNumber3.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber3.TabIndex = 41
        Me.lblNumber3.Text = "3."
        '
        'txtName3
        '
        Me.txtName3.Location = New System.Drawing.Point(44, 105)
        Me.txtName3.MaxLength = 30
        Me.txtName3.Name = "txtName3"
        Me.txtName3.Size = New System.Drawing.Size(168, 21)
        Me.txtName3.TabIndex = 7
        Me.txtName3.Text = ""
        '
        'cboType3
        '
        Me.cboType3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType3.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType3.Location = New System.Drawing.Point(222, 105)
        Me.cboType3.Name = "cboType3"
        Me.cboType3.Size = New System.Drawing.Size(90, 21)
        Me.cboType3.TabIndex = 8
        '
        'cboAlign3
        '
        Me.cboAlign3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign3.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign3.Location = New System.Drawing.Point(322, 105)
        Me.cboAlign3.Name = "cboAlign3"
        Me.cboAlign3.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign3.TabIndex = 9
        '
        'lblNumber4
        '
        Me.lblNumber4.AutoSize = True
        Me.lblNumber4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber4.Location = New System.Drawing.Point(10, 135)
        Me.lblNumber4.Name = "lblNumber4"
        Me.lblNumber4.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber4.TabIndex = 42
        Me.lblNumber4.Text = "4."
        '
        'txtName4
        '
        Me.txtName4.Location = New System.Drawing.Point(44, 135)
        Me.txtName4.MaxLength = 30
        Me.txtName4.Name = "txtName4"
        Me.txtName4.Size = New System.Drawing.Size(168, 21)
        Me.txtName4.TabIndex = 10
        Me.txtName4.Text = ""
        '
        'cboType4
        '
        Me.cboType4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType4.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType4.Location = New System.Drawing.Point(222, 135)
        Me.cboType4.Name = "cboType4"
        Me.cboType4.Size = New System.Drawing.Size(90, 21)
        Me.cboType4.TabIndex = 11
        '
        'cboAlign4
        '
        Me.cboAlign4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign4.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign4.Location = New System.Drawing.Point(322, 135)
        Me.cboAlign4.Name = "cboAlign4"
        Me.cboAlign4.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign4.TabIndex = 12
        '
        'lblNumber5
        '
        Me.lblNumber5.AutoSize = True
        Me.lblNumber5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber5.Location = New System.Drawing.Point(10, 165)
        Me.lblNumber5.Name = "lblNumber5"
        Me.lblNumber5.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber5.TabIndex = 43
        Me.lblNumber5.Text = "5."
        '
        'txtName5
        '
        Me.txtName5.Location = New System.Drawing.Point(44, 165)
        Me.txtName5.MaxLength = 30
        Me.txtName5.Name = "txtName5"
        Me.txtName5.Size = New System.Drawing.Size(168, 21)
        Me.txtName5.TabIndex = 13
        Me.txtName5.Text = ""
        '
        'cboType5
        '
        Me.cboType5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType5.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType5.Location = New System.Drawing.Point(222, 165)
        Me.cboType5.Name = "cboType5"
        Me.cboType5.Size = New System.Drawing.Size(90, 21)
        Me.cboType5.TabIndex = 14
        '
        'cboAlign5
        '
        Me.cboAlign5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign5.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign5.Location = New System.Drawing.Point(322, 165)
        Me.cboAlign5.Name = "cboAlign5"
        Me.cboAlign5.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign5.TabIndex = 15
        '
        'lblNumber6
        '
        Me.lblNumber6.AutoSize = True
        Me.lblNumber6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber6.Location = New System.Drawing.Point(10, 195)
        Me.lblNumber6.Name = "lblNumber6"
        Me.lblNumber6.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber6.TabIndex = 44
        Me.lblNumber6.Text = "6."
        '
        'txtName6
        '
        Me.txtName6.Location = New System.Drawing.Point(44, 195)
        Me.txtName6.MaxLength = 30
        Me.txtName6.Name = "txtName6"
        Me.txtName6.Size = New System.Drawing.Size(168, 21)
        Me.txtName6.TabIndex = 16
        Me.txtName6.Text = ""
        '
        'cboType6
        '
        Me.cboType6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType6.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType6.Location = New System.Drawing.Point(222, 195)
        Me.cboType6.Name = "cboType6"
        Me.cboType6.Size = New System.Drawing.Size(90, 21)
        Me.cboType6.TabIndex = 17
        '
        'cboAlign6
        '
        Me.cboAlign6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign6.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign6.Location = New System.Drawing.Point(322, 195)
        Me.cboAlign6.Name = "cboAlign6"
        Me.cboAlign6.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign6.TabIndex = 18
        '
        'lblNumber7
        '
        Me.lblNumber7.AutoSize = True
        Me.lblNumber7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber7.Location = New System.Drawing.Point(10, 225)
        Me.lblNumber7.Name = "lblNumber7"
        Me.lblNumber7.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber7.TabIndex = 45
        Me.lblNumber7.Text = "7."
        '
        'txtName7
        '
        Me.txtName7.Location = New System.Drawing.Point(44, 225)
        Me.txtName7.MaxLength = 30
        Me.txtName7.Name = "txtName7"
        Me.txtName7.Size = New System.Drawing.Size(168, 21)
        Me.txtName7.TabIndex = 19
        Me.txtName7.Text = ""
        '
        'cboType7
        '
        Me.cboType7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType7.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType7.Location = New System.Drawing.Point(222, 225)
        Me.cboType7.Name = "cboType7"
        Me.cboType7.Size = New System.Drawing.Size(90, 21)
        Me.cboType7.TabIndex = 20
        '
        'cboAlign7
        '
        Me.cboAlign7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign7.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign7.Location = New System.Drawing.Point(322, 225)
        Me.cboAlign7.Name = "cboAlign7"
        Me.cboAlign7.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign7.TabIndex = 21
        '
        'lblNumber8
        '
        Me.lblNumber8.AutoSize = True
        Me.lblNumber8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber8.Location = New System.Drawing.Point(10, 255)
        Me.lblNumber8.Name = "lblNumber8"
        Me.lblNumber8.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber8.TabIndex = 46
        Me.lblNumber8.Text = "8."
        '
        'txtName8
        '
        Me.txtName8.Location = New System.Drawing.Point(44, 255)
        Me.txtName8.MaxLength = 30
        Me.txtName8.Name = "txtName8"
        Me.txtName8.Size = New System.Drawing.Size(168, 21)
        Me.txtName8.TabIndex = 22
        Me.txtName8.Text = ""
        '
        'cboType8
        '
        Me.cboType8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType8.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType8.Location = New System.Drawing.Point(222, 255)
        Me.cboType8.Name = "cboType8"
        Me.cboType8.Size = New System.Drawing.Size(90, 21)
        Me.cboType8.TabIndex = 23
        '
        'cboAlign8
        '
        Me.cboAlign8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign8.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign8.Location = New System.Drawing.Point(322, 255)
        Me.cboAlign8.Name = "cboAlign8"
        Me.cboAlign8.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign8.TabIndex = 24
        '
        'lblNumber9
        '
        Me.lblNumber9.AutoSize = True
        Me.lblNumber9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber9.Location = New System.Drawing.Point(10, 285)
        Me.lblNumber9.Name = "lblNumber9"
        Me.lblNumber9.Size = New System.Drawing.Size(20, 20)
        Me.lblNumber9.TabIndex = 47
        Me.lblNumber9.Text = "9."
        '
        'txtName9
        '
        Me.txtName9.Location = New System.Drawing.Point(44, 285)
        Me.txtName9.MaxLength = 30
        Me.txtName9.Name = "txtName9"
        Me.txtName9.Size = New System.Drawing.Size(168, 21)
        Me.txtName9.TabIndex = 25
        Me.txtName9.Text = ""
        '
        'cboType9
        '
        Me.cboType9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType9.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType9.Location = New System.Drawing.Point(222, 285)
        Me.cboType9.Name = "cboType9"
        Me.cboType9.Size = New System.Drawing.Size(90, 21)
        Me.cboType9.TabIndex = 26
        '
        'cboAlign9
        '
        Me.cboAlign9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign9.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign9.Location = New System.Drawing.Point(322, 285)
        Me.cboAlign9.Name = "cboAlign9"
        Me.cboAlign9.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign9.TabIndex = 27
        '
        'lblNumber10
        '
        Me.lblNumber10.AutoSize = True
        Me.lblNumber10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber10.Location = New System.Drawing.Point(10, 315)
        Me.lblNumber10.Name = "lblNumber10"
        Me.lblNumber10.Size = New System.Drawing.Size(29, 20)
        Me.lblNumber10.TabIndex = 48
        Me.lblNumber10.Text = "10."
        '
        'txtName10
        '
        Me.txtName10.Location = New System.Drawing.Point(44, 315)
        Me.txtName10.MaxLength = 30
        Me.txtName10.Name = "txtName10"
        Me.txtName10.Size = New System.Drawing.Size(168, 21)
        Me.txtName10.TabIndex = 28
        Me.txtName10.Text = ""
        '
        'cboType10
        '
        Me.cboType10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType10.Items.AddRange(New Object() {"Text", "Phone", "Date"})
        Me.cboType10.Location = New System.Drawing.Point(222, 315)
        Me.cboType10.Name = "cboType10"
        Me.cboType10.Size = New System.Drawing.Size(90, 21)
        Me.cboType10.TabIndex = 29
        '
        'cboAlign10
        '
        Me.cboAlign10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlign10.Items.AddRange(New Object() {"Left", "Right"})
        Me.cboAlign10.Location = New System.Drawing.Point(322, 315)
        Me.cboAlign10.Name = "cboAlign10"
        Me.cboAlign10.Size = New System.Drawing.Size(90, 21)
        Me.cboAlign10.TabIndex = 30
        '
        'frmSetupExtraFields
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(450, 451)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.lblCaption, Me.btnHelp, Me.btnCancel, Me.btnSave})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetupExtraFields"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Up Extra Fields"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeadName As System.Windows.Forms.Label
    Friend WithEvents lblHeadType As System.Windows.Forms.Label
    Friend WithEvents lblHeadAlign As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents lblNumber1 As System.Windows.Forms.Label
    Friend WithEvents txtName1 As System.Windows.Forms.TextBox
    Friend WithEvents cboType1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumber2 As System.Windows.Forms.Label
    Friend WithEvents txtName2 As System.Windows.Forms.TextBox
    Friend WithEvents cboType2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumber3 As System.Windows.Forms.Label
    Friend WithEvents txtName3 As System.Windows.Forms.TextBox
    Friend WithEvents cboType3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumber4 As System.Windows.Forms.Label
    Friend WithEvents txtName4 As System.Windows.Forms.TextBox
    Friend WithEvents cboType4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumber5 As System.Windows.Forms.Label
    Friend WithEvents txtName5 As System.Windows.Forms.TextBox
    Friend WithEvents cboType5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign5 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumber6 As System.Windows.Forms.Label
    Friend WithEvents txtName6 As System.Windows.Forms.TextBox
    Friend WithEvents cboType6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign6 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumber7 As System.Windows.Forms.Label
    Friend WithEvents txtName7 As System.Windows.Forms.TextBox
    Friend WithEvents cboType7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign7 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumber8 As System.Windows.Forms.Label
    Friend WithEvents txtName8 As System.Windows.Forms.TextBox
    Friend WithEvents cboType8 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign8 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumber9 As System.Windows.Forms.Label
    Friend WithEvents txtName9 As System.Windows.Forms.TextBox
    Friend WithEvents cboType9 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign9 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumber10 As System.Windows.Forms.Label
    Friend WithEvents txtName10 As System.Windows.Forms.TextBox
    Friend WithEvents cboType10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlign10 As System.Windows.Forms.ComboBox
End Class
