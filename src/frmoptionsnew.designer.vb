Partial Class frmOptionsNew
#Region "Windows Form Designer generated code "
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
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.TabMain = New System.Windows.Forms.TabControl
        Me.tabDialing = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.optFilosDialer = New System.Windows.Forms.RadioButton
        Me.optWindowsDialer = New System.Windows.Forms.RadioButton
        Me.Frame14 = New System.Windows.Forms.GroupBox
        Me.chkEmailLogging = New System.Windows.Forms.CheckBox
        Me.chkAskBeforeLogging = New System.Windows.Forms.CheckBox
        Me.chkCallLoggging = New System.Windows.Forms.CheckBox
        Me.Frame12 = New System.Windows.Forms.GroupBox
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.txtDialingPrefix = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame13 = New System.Windows.Forms.GroupBox
        Me.txtWithholdingPrefix = New System.Windows.Forms.TextBox
        Me.txtAlternateNetworkPrefix = New System.Windows.Forms.TextBox
        Me.txtAltNetName = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me._Line1_0 = New System.Windows.Forms.Label
        Me._Line1_1 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.tabSecurity = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkAskPasswordFromWithin = New System.Windows.Forms.CheckBox
        Me.chkAskPassword = New System.Windows.Forms.CheckBox
        Me.tabUserInfo = New System.Windows.Forms.TabPage
        Me.Frame53 = New System.Windows.Forms.GroupBox
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.tabDataFile = New System.Windows.Forms.TabPage
        Me.Frame50 = New System.Windows.Forms.GroupBox
        Me.cmdDotBrowse = New System.Windows.Forms.Button
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tabOrganizer = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboOrganizerView = New System.Windows.Forms.ComboBox
        Me.chkShowOrganizerAtStartup = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboFirstWeekDay = New System.Windows.Forms.ComboBox
        Me.chkShowClocks = New System.Windows.Forms.CheckBox
        Me.chkCompressWeekendDays = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboAppointmentInterval = New System.Windows.Forms.ComboBox
        Me.jccEndTime = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.jccStartTime = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkSun = New System.Windows.Forms.CheckBox
        Me.chkSat = New System.Windows.Forms.CheckBox
        Me.chkFri = New System.Windows.Forms.CheckBox
        Me.chkThu = New System.Windows.Forms.CheckBox
        Me.chkWed = New System.Windows.Forms.CheckBox
        Me.chkMon = New System.Windows.Forms.CheckBox
        Me.chkTue = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.TabMain.SuspendLayout()
        Me.tabDialing.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Frame14.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.tabSecurity.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabUserInfo.SuspendLayout()
        Me.Frame53.SuspendLayout()
        Me.tabDataFile.SuspendLayout()
        Me.Frame50.SuspendLayout()
        Me.tabOrganizer.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(379, 272)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(464, 272)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'TabMain
        '
        Me.TabMain.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabDialing, Me.tabSecurity, Me.tabUserInfo, Me.tabDataFile, Me.tabOrganizer})
        Me.TabMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabMain.Location = New System.Drawing.Point(8, 8)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(533, 256)
        Me.TabMain.TabIndex = 0
        '
        'tabDialing
        '
        Me.tabDialing.BackColor = System.Drawing.SystemColors.Menu
        Me.tabDialing.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox6, Me.Frame14, Me.Frame12, Me.Frame13})
        Me.tabDialing.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.tabDialing.Location = New System.Drawing.Point(4, 22)
        Me.tabDialing.Name = "tabDialing"
        Me.tabDialing.Size = New System.Drawing.Size(525, 230)
        Me.tabDialing.TabIndex = 0
        Me.tabDialing.Text = "Dialing Out"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.AddRange(New System.Windows.Forms.Control() {Me.optFilosDialer, Me.optWindowsDialer})
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(8, 172)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(507, 48)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Dialing Options"
        '
        'optFilosDialer
        '
        Me.optFilosDialer.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optFilosDialer.Checked = True
        Me.optFilosDialer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optFilosDialer.Location = New System.Drawing.Point(21, 17)
        Me.optFilosDialer.Name = "optFilosDialer"
        Me.optFilosDialer.Size = New System.Drawing.Size(117, 24)
        Me.optFilosDialer.TabIndex = 0
        Me.optFilosDialer.TabStop = True
        Me.optFilosDialer.Text = "Use FiLO's dialer"
        '
        'optWindowsDialer
        '
        Me.optWindowsDialer.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optWindowsDialer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optWindowsDialer.Location = New System.Drawing.Point(160, 17)
        Me.optWindowsDialer.Name = "optWindowsDialer"
        Me.optWindowsDialer.Size = New System.Drawing.Size(128, 24)
        Me.optWindowsDialer.TabIndex = 0
        Me.optWindowsDialer.Text = "Use Windows' dialer"
        '
        'Frame14
        '
        Me.Frame14.BackColor = System.Drawing.SystemColors.Menu
        Me.Frame14.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkEmailLogging, Me.chkAskBeforeLogging, Me.chkCallLoggging})
        Me.Frame14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame14.Location = New System.Drawing.Point(8, 80)
        Me.Frame14.Name = "Frame14"
        Me.Frame14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame14.Size = New System.Drawing.Size(279, 88)
        Me.Frame14.TabIndex = 1
        Me.Frame14.TabStop = False
        Me.Frame14.Text = "Phone and Email Logging"
        '
        'chkEmailLogging
        '
        Me.chkEmailLogging.BackColor = System.Drawing.SystemColors.Menu
        Me.chkEmailLogging.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkEmailLogging.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEmailLogging.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEmailLogging.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chkEmailLogging.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmailLogging.Location = New System.Drawing.Point(22, 38)
        Me.chkEmailLogging.Name = "chkEmailLogging"
        Me.chkEmailLogging.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmailLogging.Size = New System.Drawing.Size(235, 21)
        Me.chkEmailLogging.TabIndex = 2
        Me.chkEmailLogging.Text = "Automatically log sent emails"
        '
        'chkAskBeforeLogging
        '
        Me.chkAskBeforeLogging.BackColor = System.Drawing.SystemColors.Menu
        Me.chkAskBeforeLogging.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAskBeforeLogging.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAskBeforeLogging.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAskBeforeLogging.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chkAskBeforeLogging.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAskBeforeLogging.Location = New System.Drawing.Point(22, 59)
        Me.chkAskBeforeLogging.Name = "chkAskBeforeLogging"
        Me.chkAskBeforeLogging.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAskBeforeLogging.Size = New System.Drawing.Size(235, 21)
        Me.chkAskBeforeLogging.TabIndex = 1
        Me.chkAskBeforeLogging.Text = "Ask before logging a telephone call or email"
        '
        'chkCallLoggging
        '
        Me.chkCallLoggging.BackColor = System.Drawing.SystemColors.Menu
        Me.chkCallLoggging.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCallLoggging.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCallLoggging.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCallLoggging.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chkCallLoggging.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCallLoggging.Location = New System.Drawing.Point(22, 17)
        Me.chkCallLoggging.Name = "chkCallLoggging"
        Me.chkCallLoggging.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCallLoggging.Size = New System.Drawing.Size(235, 21)
        Me.chkCallLoggging.TabIndex = 0
        Me.chkCallLoggging.Text = "Automatically log telephone calls"
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Menu
        Me.Frame12.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtCountry, Me.txtDialingPrefix, Me.Label1})
        Me.Frame12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(8, 5)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(279, 71)
        Me.Frame12.TabIndex = 0
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "Default Country"
        '
        'txtCountry
        '
        Me.txtCountry.Location = New System.Drawing.Point(78, 29)
        Me.txtCountry.MaxLength = 70
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(179, 21)
        Me.txtCountry.TabIndex = 1
        Me.txtCountry.Text = ""
        '
        'txtDialingPrefix
        '
        Me.txtDialingPrefix.AcceptsReturn = True
        Me.txtDialingPrefix.AutoSize = False
        Me.txtDialingPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtDialingPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDialingPrefix.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDialingPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDialingPrefix.Location = New System.Drawing.Point(40, 54)
        Me.txtDialingPrefix.MaxLength = 0
        Me.txtDialingPrefix.Name = "txtDialingPrefix"
        Me.txtDialingPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDialingPrefix.Size = New System.Drawing.Size(22, 14)
        Me.txtDialingPrefix.TabIndex = 0
        Me.txtDialingPrefix.Text = ""
        Me.txtDialingPrefix.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(53, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Country"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Menu
        Me.Frame13.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtWithholdingPrefix, Me.txtAlternateNetworkPrefix, Me.txtAltNetName, Me.Label32, Me.Label30, Me.Label31, Me._Line1_0, Me._Line1_1, Me.Label33})
        Me.Frame13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame13.Location = New System.Drawing.Point(296, 5)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13.Size = New System.Drawing.Size(218, 163)
        Me.Frame13.TabIndex = 2
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "Dialing Out"
        '
        'txtWithholdingPrefix
        '
        Me.txtWithholdingPrefix.AcceptsReturn = True
        Me.txtWithholdingPrefix.AutoSize = False
        Me.txtWithholdingPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtWithholdingPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWithholdingPrefix.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWithholdingPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWithholdingPrefix.Location = New System.Drawing.Point(162, 21)
        Me.txtWithholdingPrefix.MaxLength = 0
        Me.txtWithholdingPrefix.Name = "txtWithholdingPrefix"
        Me.txtWithholdingPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWithholdingPrefix.Size = New System.Drawing.Size(46, 19)
        Me.txtWithholdingPrefix.TabIndex = 0
        Me.txtWithholdingPrefix.Text = ""
        '
        'txtAlternateNetworkPrefix
        '
        Me.txtAlternateNetworkPrefix.AcceptsReturn = True
        Me.txtAlternateNetworkPrefix.AutoSize = False
        Me.txtAlternateNetworkPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlternateNetworkPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlternateNetworkPrefix.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlternateNetworkPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlternateNetworkPrefix.Location = New System.Drawing.Point(108, 95)
        Me.txtAlternateNetworkPrefix.MaxLength = 0
        Me.txtAlternateNetworkPrefix.Name = "txtAlternateNetworkPrefix"
        Me.txtAlternateNetworkPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlternateNetworkPrefix.Size = New System.Drawing.Size(100, 19)
        Me.txtAlternateNetworkPrefix.TabIndex = 1
        Me.txtAlternateNetworkPrefix.Text = ""
        '
        'txtAltNetName
        '
        Me.txtAltNetName.AcceptsReturn = True
        Me.txtAltNetName.AutoSize = False
        Me.txtAltNetName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAltNetName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAltNetName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltNetName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAltNetName.Location = New System.Drawing.Point(87, 129)
        Me.txtAltNetName.MaxLength = 0
        Me.txtAltNetName.Name = "txtAltNetName"
        Me.txtAltNetName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAltNetName.Size = New System.Drawing.Size(121, 19)
        Me.txtAltNetName.TabIndex = 2
        Me.txtAltNetName.Text = ""
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Menu
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(20, 62)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(144, 15)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "  Alternate Network Details "
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(10, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(137, 27)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "Number Withholding Prefix"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(10, 98)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(91, 15)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "Access Number"
        '
        '_Line1_0
        '
        Me._Line1_0.BackColor = System.Drawing.SystemColors.ControlDark
        Me._Line1_0.Location = New System.Drawing.Point(12, 69)
        Me._Line1_0.Name = "_Line1_0"
        Me._Line1_0.Size = New System.Drawing.Size(194, 1)
        Me._Line1_0.TabIndex = 17
        '
        '_Line1_1
        '
        Me._Line1_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me._Line1_1.Location = New System.Drawing.Point(12, 70)
        Me._Line1_1.Name = "_Line1_1"
        Me._Line1_1.Size = New System.Drawing.Size(194, 1)
        Me._Line1_1.TabIndex = 18
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(10, 131)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(78, 15)
        Me.Label33.TabIndex = 13
        Me.Label33.Text = "Network Name"
        '
        'tabSecurity
        '
        Me.tabSecurity.BackColor = System.Drawing.SystemColors.Menu
        Me.tabSecurity.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1})
        Me.tabSecurity.Location = New System.Drawing.Point(4, 22)
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.Size = New System.Drawing.Size(525, 230)
        Me.tabSecurity.TabIndex = 3
        Me.tabSecurity.Text = "Security"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Menu
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkAskPasswordFromWithin, Me.chkAskPassword})
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(8, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(507, 215)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Password"
        '
        'chkAskPasswordFromWithin
        '
        Me.chkAskPasswordFromWithin.BackColor = System.Drawing.SystemColors.Menu
        Me.chkAskPasswordFromWithin.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAskPasswordFromWithin.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAskPasswordFromWithin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAskPasswordFromWithin.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chkAskPasswordFromWithin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAskPasswordFromWithin.Location = New System.Drawing.Point(34, 84)
        Me.chkAskPasswordFromWithin.Name = "chkAskPasswordFromWithin"
        Me.chkAskPasswordFromWithin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAskPasswordFromWithin.Size = New System.Drawing.Size(205, 57)
        Me.chkAskPasswordFromWithin.TabIndex = 2
        Me.chkAskPasswordFromWithin.Text = "Ask for password when opening protected Address Books or Notebooks, regardless of" & _
        " the above setting."
        '
        'chkAskPassword
        '
        Me.chkAskPassword.BackColor = System.Drawing.SystemColors.Menu
        Me.chkAskPassword.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAskPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAskPassword.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAskPassword.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chkAskPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAskPassword.Location = New System.Drawing.Point(34, 21)
        Me.chkAskPassword.Name = "chkAskPassword"
        Me.chkAskPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAskPassword.Size = New System.Drawing.Size(205, 32)
        Me.chkAskPassword.TabIndex = 1
        Me.chkAskPassword.Text = "Ask for password when the program starts."
        '
        'tabUserInfo
        '
        Me.tabUserInfo.BackColor = System.Drawing.SystemColors.Menu
        Me.tabUserInfo.Controls.AddRange(New System.Windows.Forms.Control() {Me.Frame53})
        Me.tabUserInfo.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.tabUserInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabUserInfo.Name = "tabUserInfo"
        Me.tabUserInfo.Size = New System.Drawing.Size(525, 230)
        Me.tabUserInfo.TabIndex = 2
        Me.tabUserInfo.Text = "User Information"
        Me.tabUserInfo.Visible = False
        '
        'Frame53
        '
        Me.Frame53.BackColor = System.Drawing.SystemColors.Menu
        Me.Frame53.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtCompanyName, Me.txtUserName, Me.Label61, Me.Label60})
        Me.Frame53.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame53.Location = New System.Drawing.Point(8, 5)
        Me.Frame53.Name = "Frame53"
        Me.Frame53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame53.Size = New System.Drawing.Size(507, 215)
        Me.Frame53.TabIndex = 23
        Me.Frame53.TabStop = False
        Me.Frame53.Text = "User Information"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AcceptsReturn = True
        Me.txtCompanyName.AutoSize = False
        Me.txtCompanyName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyName.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.txtCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyName.Location = New System.Drawing.Point(91, 66)
        Me.txtCompanyName.MaxLength = 0
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyName.Size = New System.Drawing.Size(213, 20)
        Me.txtCompanyName.TabIndex = 1
        Me.txtCompanyName.Text = ""
        '
        'txtUserName
        '
        Me.txtUserName.AcceptsReturn = True
        Me.txtUserName.AutoSize = False
        Me.txtUserName.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserName.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.txtUserName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserName.Location = New System.Drawing.Point(91, 29)
        Me.txtUserName.MaxLength = 0
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserName.Size = New System.Drawing.Size(213, 20)
        Me.txtUserName.TabIndex = 0
        Me.txtUserName.Text = ""
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(11, 67)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(63, 19)
        Me.Label61.TabIndex = 26
        Me.Label61.Text = "Company"
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(11, 31)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(77, 19)
        Me.Label60.TabIndex = 25
        Me.Label60.Text = "Registered To"
        '
        'tabDataFile
        '
        Me.tabDataFile.BackColor = System.Drawing.SystemColors.Menu
        Me.tabDataFile.Controls.AddRange(New System.Windows.Forms.Control() {Me.Frame50})
        Me.tabDataFile.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.tabDataFile.Location = New System.Drawing.Point(4, 22)
        Me.tabDataFile.Name = "tabDataFile"
        Me.tabDataFile.Size = New System.Drawing.Size(525, 230)
        Me.tabDataFile.TabIndex = 1
        Me.tabDataFile.Text = "Data File Location"
        Me.tabDataFile.Visible = False
        '
        'Frame50
        '
        Me.Frame50.BackColor = System.Drawing.SystemColors.Menu
        Me.Frame50.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdDotBrowse, Me.txtPath, Me.Label2})
        Me.Frame50.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame50.Location = New System.Drawing.Point(8, 5)
        Me.Frame50.Name = "Frame50"
        Me.Frame50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame50.Size = New System.Drawing.Size(507, 215)
        Me.Frame50.TabIndex = 21
        Me.Frame50.TabStop = False
        Me.Frame50.Text = "Database Location (Path)"
        '
        'cmdDotBrowse
        '
        Me.cmdDotBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDotBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDotBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDotBrowse.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cmdDotBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDotBrowse.Location = New System.Drawing.Point(419, 94)
        Me.cmdDotBrowse.Name = "cmdDotBrowse"
        Me.cmdDotBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDotBrowse.TabIndex = 1
        Me.cmdDotBrowse.Text = "Browse..."
        '
        'txtPath
        '
        Me.txtPath.AcceptsReturn = True
        Me.txtPath.AutoSize = False
        Me.txtPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPath.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.txtPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPath.Location = New System.Drawing.Point(14, 70)
        Me.txtPath.MaxLength = 0
        Me.txtPath.Name = "txtPath"
        Me.txtPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPath.Size = New System.Drawing.Size(479, 20)
        Me.txtPath.TabIndex = 0
        Me.txtPath.Text = ""
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(15, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(471, 31)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Caption"
        '
        'tabOrganizer
        '
        Me.tabOrganizer.BackColor = System.Drawing.SystemColors.Menu
        Me.tabOrganizer.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox5, Me.GroupBox4, Me.GroupBox3, Me.GroupBox2})
        Me.tabOrganizer.Location = New System.Drawing.Point(4, 22)
        Me.tabOrganizer.Name = "tabOrganizer"
        Me.tabOrganizer.Size = New System.Drawing.Size(525, 230)
        Me.tabOrganizer.TabIndex = 4
        Me.tabOrganizer.Text = "Organizer"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label9, Me.cboOrganizerView, Me.chkShowOrganizerAtStartup})
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(8, 183)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(507, 37)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Startup"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(301, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 23)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Start with"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboOrganizerView
        '
        Me.cboOrganizerView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrganizerView.Items.AddRange(New Object() {"Day View", "Month View", "Week View", "Work Week View"})
        Me.cboOrganizerView.Location = New System.Drawing.Point(376, 11)
        Me.cboOrganizerView.Name = "cboOrganizerView"
        Me.cboOrganizerView.Size = New System.Drawing.Size(121, 20)
        Me.cboOrganizerView.TabIndex = 1
        '
        'chkShowOrganizerAtStartup
        '
        Me.chkShowOrganizerAtStartup.BackColor = System.Drawing.SystemColors.Menu
        Me.chkShowOrganizerAtStartup.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowOrganizerAtStartup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowOrganizerAtStartup.Location = New System.Drawing.Point(57, 10)
        Me.chkShowOrganizerAtStartup.Name = "chkShowOrganizerAtStartup"
        Me.chkShowOrganizerAtStartup.Size = New System.Drawing.Size(236, 24)
        Me.chkShowOrganizerAtStartup.TabIndex = 0
        Me.chkShowOrganizerAtStartup.Text = "Show Organizer when the program starts"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.cboFirstWeekDay, Me.chkShowClocks, Me.chkCompressWeekendDays, Me.Label8})
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(507, 74)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Week and Month View"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(48, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 19)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "First day of week"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboFirstWeekDay
        '
        Me.cboFirstWeekDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFirstWeekDay.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.cboFirstWeekDay.Location = New System.Drawing.Point(151, 44)
        Me.cboFirstWeekDay.Name = "cboFirstWeekDay"
        Me.cboFirstWeekDay.Size = New System.Drawing.Size(121, 20)
        Me.cboFirstWeekDay.TabIndex = 2
        '
        'chkShowClocks
        '
        Me.chkShowClocks.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowClocks.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowClocks.Location = New System.Drawing.Point(195, 16)
        Me.chkShowClocks.Name = "chkShowClocks"
        Me.chkShowClocks.Size = New System.Drawing.Size(209, 21)
        Me.chkShowClocks.TabIndex = 1
        Me.chkShowClocks.Text = "Show appointment time as clocks"
        Me.chkShowClocks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCompressWeekendDays
        '
        Me.chkCompressWeekendDays.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompressWeekendDays.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCompressWeekendDays.Location = New System.Drawing.Point(15, 16)
        Me.chkCompressWeekendDays.Name = "chkCompressWeekendDays"
        Me.chkCompressWeekendDays.Size = New System.Drawing.Size(149, 21)
        Me.chkCompressWeekendDays.TabIndex = 0
        Me.chkCompressWeekendDays.Text = "Compress weekend days"
        Me.chkCompressWeekendDays.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(273, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(214, 19)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "(applies to month view and calendar)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.cboAppointmentInterval, Me.jccEndTime, Me.jccStartTime, Me.Label6, Me.Label7})
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(8, 53)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(507, 46)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Day View"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(3, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 23)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Start time"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAppointmentInterval
        '
        Me.cboAppointmentInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAppointmentInterval.Items.AddRange(New Object() {"5 minutes", "10 minutes", "15 minutes", "30 minutes", "1 hour"})
        Me.cboAppointmentInterval.Location = New System.Drawing.Point(395, 15)
        Me.cboAppointmentInterval.Name = "cboAppointmentInterval"
        Me.cboAppointmentInterval.Size = New System.Drawing.Size(102, 21)
        Me.cboAppointmentInterval.TabIndex = 2
        '
        'jccEndTime
        '
        Me.jccEndTime.BindableValue = New Date(2003, 1, 18, 0, 0, 0, 0)
        Me.jccEndTime.CustomFormat = "h:mm tt"
        Me.jccEndTime.DateFormat = CType(4, Janus.Windows.CalendarCombo.DateFormat)
        '
        'jccEndTime.DropDownCalendar
        '
        Me.jccEndTime.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.jccEndTime.DropDownCalendar.TabIndex = 0
        Me.jccEndTime.Location = New System.Drawing.Point(240, 15)
        Me.jccEndTime.Name = "jccEndTime"
        Me.jccEndTime.ShowDropDown = False
        Me.jccEndTime.ShowUpDown = True
        Me.jccEndTime.Size = New System.Drawing.Size(91, 21)
        Me.jccEndTime.TabIndex = 1
        Me.jccEndTime.Value = New Date(2003, 1, 18, 0, 0, 0, 0)
        '
        'jccStartTime
        '
        Me.jccStartTime.BindableValue = New Date(2003, 1, 18, 0, 0, 0, 0)
        Me.jccStartTime.CustomFormat = "h:mm tt"
        Me.jccStartTime.DateFormat = CType(4, Janus.Windows.CalendarCombo.DateFormat)
        '
        'jccStartTime.DropDownCalendar
        '
        Me.jccStartTime.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.jccStartTime.DropDownCalendar.TabIndex = 0
        Me.jccStartTime.Location = New System.Drawing.Point(74, 15)
        Me.jccStartTime.Name = "jccStartTime"
        Me.jccStartTime.ShowDropDown = False
        Me.jccStartTime.ShowUpDown = True
        Me.jccStartTime.Size = New System.Drawing.Size(91, 21)
        Me.jccStartTime.TabIndex = 0
        Me.jccStartTime.Value = New Date(2003, 1, 18, 0, 0, 0, 0)
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(178, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "End time"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(330, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 23)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Interval"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkSun, Me.chkSat, Me.chkFri, Me.chkThu, Me.chkWed, Me.chkMon, Me.chkTue, Me.Label4})
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(507, 43)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Work Week View"
        '
        'chkSun
        '
        Me.chkSun.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSun.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSun.Location = New System.Drawing.Point(451, 17)
        Me.chkSun.Name = "chkSun"
        Me.chkSun.Size = New System.Drawing.Size(45, 17)
        Me.chkSun.TabIndex = 6
        Me.chkSun.Text = "Sun"
        Me.chkSun.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSat
        '
        Me.chkSat.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSat.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSat.Location = New System.Drawing.Point(395, 17)
        Me.chkSat.Name = "chkSat"
        Me.chkSat.Size = New System.Drawing.Size(45, 17)
        Me.chkSat.TabIndex = 5
        Me.chkSat.Text = "Sat"
        Me.chkSat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkFri
        '
        Me.chkFri.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFri.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkFri.Location = New System.Drawing.Point(343, 17)
        Me.chkFri.Name = "chkFri"
        Me.chkFri.Size = New System.Drawing.Size(45, 17)
        Me.chkFri.TabIndex = 4
        Me.chkFri.Text = "Fri"
        Me.chkFri.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkThu
        '
        Me.chkThu.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkThu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkThu.Location = New System.Drawing.Point(287, 17)
        Me.chkThu.Name = "chkThu"
        Me.chkThu.Size = New System.Drawing.Size(45, 17)
        Me.chkThu.TabIndex = 3
        Me.chkThu.Text = "Thu"
        Me.chkThu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkWed
        '
        Me.chkWed.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkWed.Location = New System.Drawing.Point(235, 17)
        Me.chkWed.Name = "chkWed"
        Me.chkWed.Size = New System.Drawing.Size(45, 17)
        Me.chkWed.TabIndex = 2
        Me.chkWed.Text = "Wed"
        Me.chkWed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkMon
        '
        Me.chkMon.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMon.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMon.Location = New System.Drawing.Point(127, 17)
        Me.chkMon.Name = "chkMon"
        Me.chkMon.Size = New System.Drawing.Size(45, 17)
        Me.chkMon.TabIndex = 0
        Me.chkMon.Text = "Mon"
        Me.chkMon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTue
        '
        Me.chkTue.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTue.Location = New System.Drawing.Point(179, 17)
        Me.chkTue.Name = "chkTue"
        Me.chkTue.Size = New System.Drawing.Size(45, 17)
        Me.chkTue.TabIndex = 1
        Me.chkTue.Text = "Tue"
        Me.chkTue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(19, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Work week:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(294, 272)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "Help"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmOptionsNew
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(548, 304)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnHelp, Me.cmdSave, Me.cmdCancel, Me.TabMain})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptionsNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.TabMain.ResumeLayout(False)
        Me.tabDialing.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.Frame14.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        Me.Frame13.ResumeLayout(False)
        Me.tabSecurity.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tabUserInfo.ResumeLayout(False)
        Me.Frame53.ResumeLayout(False)
        Me.tabDataFile.ResumeLayout(False)
        Me.Frame50.ResumeLayout(False)
        Me.tabOrganizer.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	Friend WithEvents TabMain As System.Windows.Forms.TabControl
	Public WithEvents Frame14 As System.Windows.Forms.GroupBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents chkCallLoggging As System.Windows.Forms.CheckBox
	Public WithEvents Label32 As System.Windows.Forms.Label
	Public WithEvents Frame12 As System.Windows.Forms.GroupBox
	Public WithEvents txtDialingPrefix As System.Windows.Forms.TextBox
	Public WithEvents Frame13 As System.Windows.Forms.GroupBox
	Public WithEvents txtUserName As System.Windows.Forms.TextBox
	Public WithEvents txtWithholdingPrefix As System.Windows.Forms.TextBox
	Public WithEvents txtAlternateNetworkPrefix As System.Windows.Forms.TextBox
	Public WithEvents txtAltNetName As System.Windows.Forms.TextBox
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents _Line1_0 As System.Windows.Forms.Label
	Public WithEvents _Line1_1 As System.Windows.Forms.Label
	Friend WithEvents txtCountry As System.Windows.Forms.TextBox
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents Frame50 As System.Windows.Forms.GroupBox
	Public WithEvents cmdDotBrowse As System.Windows.Forms.Button
	Public WithEvents txtPath As System.Windows.Forms.TextBox
	Public WithEvents Frame53 As System.Windows.Forms.GroupBox
	Friend WithEvents btnHelp As System.Windows.Forms.Button
	Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
	Public WithEvents Label61 As System.Windows.Forms.Label
	Public WithEvents Label60 As System.Windows.Forms.Label
	Public WithEvents chkAskPassword As System.Windows.Forms.CheckBox
	Public WithEvents Label31 As System.Windows.Forms.Label
	Public WithEvents chkAskPasswordFromWithin As System.Windows.Forms.CheckBox
	Public WithEvents chkAskBeforeLogging As System.Windows.Forms.CheckBox
	Public WithEvents chkEmailLogging As System.Windows.Forms.CheckBox
	Friend WithEvents chkTue As System.Windows.Forms.CheckBox
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents chkMon As System.Windows.Forms.CheckBox
	Friend WithEvents chkWed As System.Windows.Forms.CheckBox
	Friend WithEvents chkThu As System.Windows.Forms.CheckBox
	Friend WithEvents tabOrganizer As System.Windows.Forms.TabPage
	Friend WithEvents chkFri As System.Windows.Forms.CheckBox
	Friend WithEvents chkSat As System.Windows.Forms.CheckBox
	Friend WithEvents chkSun As System.Windows.Forms.CheckBox
	Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents chkCompressWeekendDays As System.Windows.Forms.CheckBox
	Friend WithEvents jccStartTime As Janus.Windows.CalendarCombo.CalendarCombo
	Friend WithEvents tabUserInfo As System.Windows.Forms.TabPage
	Friend WithEvents jccEndTime As Janus.Windows.CalendarCombo.CalendarCombo
	Friend WithEvents chkShowClocks As System.Windows.Forms.CheckBox
	Friend WithEvents cboAppointmentInterval As System.Windows.Forms.ComboBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents tabDataFile As System.Windows.Forms.TabPage
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents chkShowOrganizerAtStartup As System.Windows.Forms.CheckBox
	Friend WithEvents cboFirstWeekDay As System.Windows.Forms.ComboBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents tabDialing As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents optFilosDialer As System.Windows.Forms.RadioButton
	Friend WithEvents optWindowsDialer As System.Windows.Forms.RadioButton
	Friend WithEvents cboOrganizerView As System.Windows.Forms.ComboBox
#End Region
End Class
