Partial Class frmHourSelector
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
	Friend WithEvents lbl0900 As System.Windows.Forms.Label
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Label33 As System.Windows.Forms.Label
	Friend WithEvents Label58 As System.Windows.Forms.Label
	Friend WithEvents lbl0300 As System.Windows.Forms.Label
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents lbl0230 As System.Windows.Forms.Label
	Friend WithEvents lbl0200 As System.Windows.Forms.Label
	Friend WithEvents lbl0130 As System.Windows.Forms.Label
	Friend WithEvents lbl0100 As System.Windows.Forms.Label
	Friend WithEvents lbl0030 As System.Windows.Forms.Label
	Friend WithEvents lbl0430 As System.Windows.Forms.Label
	Friend WithEvents lbl0000 As System.Windows.Forms.Label
	Friend WithEvents lbl0400 As System.Windows.Forms.Label
	Friend WithEvents lbl0500 As System.Windows.Forms.Label
	Friend WithEvents lbl0530 As System.Windows.Forms.Label
	Friend WithEvents lbl0330 As System.Windows.Forms.Label
	Friend WithEvents lbl0630 As System.Windows.Forms.Label
	Friend WithEvents lbl0600 As System.Windows.Forms.Label
	Friend WithEvents lbl0730 As System.Windows.Forms.Label
	Friend WithEvents lbl2300 As System.Windows.Forms.Label
	Friend WithEvents lbl0930 As System.Windows.Forms.Label
	Friend WithEvents lbl1000 As System.Windows.Forms.Label
	Friend WithEvents lbl0830 As System.Windows.Forms.Label
	Friend WithEvents lbl2100 As System.Windows.Forms.Label
	Friend WithEvents lbl1130 As System.Windows.Forms.Label
	Friend WithEvents lbl0700 As System.Windows.Forms.Label
	Friend WithEvents lbl1030 As System.Windows.Forms.Label
	Friend WithEvents lbl2000 As System.Windows.Forms.Label
	Friend WithEvents lbl0800 As System.Windows.Forms.Label
	Friend WithEvents lbl1100 As System.Windows.Forms.Label
	Friend WithEvents lbl2230 As System.Windows.Forms.Label
	Friend WithEvents lbl1500 As System.Windows.Forms.Label
	Friend WithEvents lbl1430 As System.Windows.Forms.Label
	Friend WithEvents lbl1400 As System.Windows.Forms.Label
	Friend WithEvents lbl1800 As System.Windows.Forms.Label
	Friend WithEvents lbl1330 As System.Windows.Forms.Label
	Friend WithEvents lbl1300 As System.Windows.Forms.Label
	Friend WithEvents lbl1230 As System.Windows.Forms.Label
	Friend WithEvents lbl1900 As System.Windows.Forms.Label
	Friend WithEvents lbl1200 As System.Windows.Forms.Label
	Friend WithEvents lbl1530 As System.Windows.Forms.Label
	Friend WithEvents lbl1600 As System.Windows.Forms.Label
	Friend WithEvents lbl1630 As System.Windows.Forms.Label
	Friend WithEvents lbl2330 As System.Windows.Forms.Label
	Friend WithEvents lbl1700 As System.Windows.Forms.Label
	Friend WithEvents lbl1730 As System.Windows.Forms.Label
	Friend WithEvents lbl1930 As System.Windows.Forms.Label
	Friend WithEvents lbl2030 As System.Windows.Forms.Label
	Friend WithEvents lbl2130 As System.Windows.Forms.Label
	Friend WithEvents lbl2200 As System.Windows.Forms.Label
	Friend WithEvents lbl1830 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.lbl0300 = New System.Windows.Forms.Label
		Me.lbl0230 = New System.Windows.Forms.Label
		Me.lbl0200 = New System.Windows.Forms.Label
		Me.lbl0130 = New System.Windows.Forms.Label
		Me.lbl0100 = New System.Windows.Forms.Label
		Me.lbl0030 = New System.Windows.Forms.Label
		Me.Label33 = New System.Windows.Forms.Label
		Me.lbl0000 = New System.Windows.Forms.Label
		Me.lbl0330 = New System.Windows.Forms.Label
		Me.lbl0400 = New System.Windows.Forms.Label
		Me.lbl0430 = New System.Windows.Forms.Label
		Me.lbl0500 = New System.Windows.Forms.Label
		Me.lbl0530 = New System.Windows.Forms.Label
		Me.lbl0730 = New System.Windows.Forms.Label
		Me.lbl0930 = New System.Windows.Forms.Label
		Me.lbl1000 = New System.Windows.Forms.Label
		Me.lbl0630 = New System.Windows.Forms.Label
		Me.lbl0830 = New System.Windows.Forms.Label
		Me.lbl1130 = New System.Windows.Forms.Label
		Me.lbl0700 = New System.Windows.Forms.Label
		Me.lbl0600 = New System.Windows.Forms.Label
		Me.lbl1030 = New System.Windows.Forms.Label
		Me.lbl0800 = New System.Windows.Forms.Label
		Me.lbl0900 = New System.Windows.Forms.Label
		Me.lbl1100 = New System.Windows.Forms.Label
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.lbl1500 = New System.Windows.Forms.Label
		Me.lbl1430 = New System.Windows.Forms.Label
		Me.lbl1400 = New System.Windows.Forms.Label
		Me.lbl1330 = New System.Windows.Forms.Label
		Me.lbl1300 = New System.Windows.Forms.Label
		Me.lbl1230 = New System.Windows.Forms.Label
		Me.Label58 = New System.Windows.Forms.Label
		Me.lbl1200 = New System.Windows.Forms.Label
		Me.lbl1530 = New System.Windows.Forms.Label
		Me.lbl1600 = New System.Windows.Forms.Label
		Me.lbl1630 = New System.Windows.Forms.Label
		Me.lbl1700 = New System.Windows.Forms.Label
		Me.lbl1730 = New System.Windows.Forms.Label
		Me.lbl1930 = New System.Windows.Forms.Label
		Me.lbl2130 = New System.Windows.Forms.Label
		Me.lbl2200 = New System.Windows.Forms.Label
		Me.lbl1830 = New System.Windows.Forms.Label
		Me.lbl2030 = New System.Windows.Forms.Label
		Me.lbl2330 = New System.Windows.Forms.Label
		Me.lbl1900 = New System.Windows.Forms.Label
		Me.lbl1800 = New System.Windows.Forms.Label
		Me.lbl2230 = New System.Windows.Forms.Label
		Me.lbl2000 = New System.Windows.Forms.Label
		Me.lbl2100 = New System.Windows.Forms.Label
		Me.lbl2300 = New System.Windows.Forms.Label
		Me.Panel1.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbl0300, Me.lbl0230, Me.lbl0200, Me.lbl0130, Me.lbl0100, Me.lbl0030, Me.Label33, Me.lbl0000, Me.lbl0330, Me.lbl0400, Me.lbl0430, Me.lbl0500, Me.lbl0530, Me.lbl0730, Me.lbl0930, Me.lbl1000, Me.lbl0630, Me.lbl0830, Me.lbl1130, Me.lbl0700, Me.lbl0600, Me.lbl1030, Me.lbl0800, Me.lbl0900, Me.lbl1100})
		Me.Panel1.Location = New System.Drawing.Point(4, 4)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(91, 227)
		Me.Panel1.TabIndex = 32
		'
		'lbl0300
		'
		Me.lbl0300.Location = New System.Drawing.Point(6, 124)
		Me.lbl0300.Name = "lbl0300"
		Me.lbl0300.Size = New System.Drawing.Size(35, 16)
		Me.lbl0300.TabIndex = 26
		Me.lbl0300.Text = "3:00"
		Me.lbl0300.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0230
		'
		Me.lbl0230.Location = New System.Drawing.Point(6, 108)
		Me.lbl0230.Name = "lbl0230"
		Me.lbl0230.Size = New System.Drawing.Size(35, 16)
		Me.lbl0230.TabIndex = 18
		Me.lbl0230.Text = "2:30"
		Me.lbl0230.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0200
		'
		Me.lbl0200.Location = New System.Drawing.Point(6, 90)
		Me.lbl0200.Name = "lbl0200"
		Me.lbl0200.Size = New System.Drawing.Size(35, 16)
		Me.lbl0200.TabIndex = 17
		Me.lbl0200.Text = "2:00"
		Me.lbl0200.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0130
		'
		Me.lbl0130.Location = New System.Drawing.Point(6, 74)
		Me.lbl0130.Name = "lbl0130"
		Me.lbl0130.Size = New System.Drawing.Size(35, 16)
		Me.lbl0130.TabIndex = 15
		Me.lbl0130.Text = "1:30"
		Me.lbl0130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0100
		'
		Me.lbl0100.Location = New System.Drawing.Point(6, 56)
		Me.lbl0100.Name = "lbl0100"
		Me.lbl0100.Size = New System.Drawing.Size(35, 16)
		Me.lbl0100.TabIndex = 13
		Me.lbl0100.Text = "1:00"
		Me.lbl0100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0030
		'
		Me.lbl0030.Location = New System.Drawing.Point(6, 40)
		Me.lbl0030.Name = "lbl0030"
		Me.lbl0030.Size = New System.Drawing.Size(35, 16)
		Me.lbl0030.TabIndex = 10
		Me.lbl0030.Text = "12:30"
		Me.lbl0030.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label33
		'
		Me.Label33.BackColor = System.Drawing.SystemColors.Control
		Me.Label33.Location = New System.Drawing.Point(10, 6)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(69, 14)
		Me.Label33.TabIndex = 7
		Me.Label33.Text = "AM"
		Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl0000
		'
		Me.lbl0000.Location = New System.Drawing.Point(6, 22)
		Me.lbl0000.Name = "lbl0000"
		Me.lbl0000.Size = New System.Drawing.Size(35, 16)
		Me.lbl0000.TabIndex = 8
		Me.lbl0000.Text = "12:00"
		Me.lbl0000.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0330
		'
		Me.lbl0330.Location = New System.Drawing.Point(6, 142)
		Me.lbl0330.Name = "lbl0330"
		Me.lbl0330.Size = New System.Drawing.Size(35, 16)
		Me.lbl0330.TabIndex = 27
		Me.lbl0330.Text = "3:30"
		Me.lbl0330.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0400
		'
		Me.lbl0400.Location = New System.Drawing.Point(6, 158)
		Me.lbl0400.Name = "lbl0400"
		Me.lbl0400.Size = New System.Drawing.Size(35, 16)
		Me.lbl0400.TabIndex = 24
		Me.lbl0400.Text = "4:00"
		Me.lbl0400.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0430
		'
		Me.lbl0430.Location = New System.Drawing.Point(6, 176)
		Me.lbl0430.Name = "lbl0430"
		Me.lbl0430.Size = New System.Drawing.Size(35, 16)
		Me.lbl0430.TabIndex = 25
		Me.lbl0430.Text = "4:30"
		Me.lbl0430.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0500
		'
		Me.lbl0500.Location = New System.Drawing.Point(6, 192)
		Me.lbl0500.Name = "lbl0500"
		Me.lbl0500.Size = New System.Drawing.Size(35, 16)
		Me.lbl0500.TabIndex = 30
		Me.lbl0500.Text = "5:00"
		Me.lbl0500.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0530
		'
		Me.lbl0530.Location = New System.Drawing.Point(6, 210)
		Me.lbl0530.Name = "lbl0530"
		Me.lbl0530.Size = New System.Drawing.Size(35, 16)
		Me.lbl0530.TabIndex = 31
		Me.lbl0530.Text = "5:30"
		Me.lbl0530.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0730
		'
		Me.lbl0730.Location = New System.Drawing.Point(46, 74)
		Me.lbl0730.Name = "lbl0730"
		Me.lbl0730.Size = New System.Drawing.Size(35, 16)
		Me.lbl0730.TabIndex = 14
		Me.lbl0730.Text = "7:30"
		Me.lbl0730.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0930
		'
		Me.lbl0930.Location = New System.Drawing.Point(46, 142)
		Me.lbl0930.Name = "lbl0930"
		Me.lbl0930.Size = New System.Drawing.Size(35, 16)
		Me.lbl0930.TabIndex = 28
		Me.lbl0930.Text = "9:30"
		Me.lbl0930.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1000
		'
		Me.lbl1000.Location = New System.Drawing.Point(46, 158)
		Me.lbl1000.Name = "lbl1000"
		Me.lbl1000.Size = New System.Drawing.Size(35, 16)
		Me.lbl1000.TabIndex = 29
		Me.lbl1000.Text = "10:00"
		Me.lbl1000.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0630
		'
		Me.lbl0630.Location = New System.Drawing.Point(46, 40)
		Me.lbl0630.Name = "lbl0630"
		Me.lbl0630.Size = New System.Drawing.Size(35, 16)
		Me.lbl0630.TabIndex = 11
		Me.lbl0630.Text = "6:30"
		Me.lbl0630.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0830
		'
		Me.lbl0830.Location = New System.Drawing.Point(46, 108)
		Me.lbl0830.Name = "lbl0830"
		Me.lbl0830.Size = New System.Drawing.Size(35, 16)
		Me.lbl0830.TabIndex = 19
		Me.lbl0830.Text = "8:30"
		Me.lbl0830.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1130
		'
		Me.lbl1130.Location = New System.Drawing.Point(46, 210)
		Me.lbl1130.Name = "lbl1130"
		Me.lbl1130.Size = New System.Drawing.Size(35, 16)
		Me.lbl1130.TabIndex = 20
		Me.lbl1130.Text = "11:30"
		Me.lbl1130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0700
		'
		Me.lbl0700.Location = New System.Drawing.Point(46, 56)
		Me.lbl0700.Name = "lbl0700"
		Me.lbl0700.Size = New System.Drawing.Size(35, 16)
		Me.lbl0700.TabIndex = 12
		Me.lbl0700.Text = "7:00"
		Me.lbl0700.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0600
		'
		Me.lbl0600.Location = New System.Drawing.Point(46, 22)
		Me.lbl0600.Name = "lbl0600"
		Me.lbl0600.Size = New System.Drawing.Size(35, 16)
		Me.lbl0600.TabIndex = 9
		Me.lbl0600.Text = "6:00"
		Me.lbl0600.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1030
		'
		Me.lbl1030.Location = New System.Drawing.Point(46, 176)
		Me.lbl1030.Name = "lbl1030"
		Me.lbl1030.Size = New System.Drawing.Size(35, 16)
		Me.lbl1030.TabIndex = 23
		Me.lbl1030.Text = "10:30"
		Me.lbl1030.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0800
		'
		Me.lbl0800.Location = New System.Drawing.Point(46, 90)
		Me.lbl0800.Name = "lbl0800"
		Me.lbl0800.Size = New System.Drawing.Size(35, 16)
		Me.lbl0800.TabIndex = 16
		Me.lbl0800.Text = "8:00"
		Me.lbl0800.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl0900
		'
		Me.lbl0900.Location = New System.Drawing.Point(46, 124)
		Me.lbl0900.Name = "lbl0900"
		Me.lbl0900.Size = New System.Drawing.Size(35, 16)
		Me.lbl0900.TabIndex = 22
		Me.lbl0900.Text = "9:00"
		Me.lbl0900.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1100
		'
		Me.lbl1100.Location = New System.Drawing.Point(46, 192)
		Me.lbl1100.Name = "lbl1100"
		Me.lbl1100.Size = New System.Drawing.Size(35, 16)
		Me.lbl1100.TabIndex = 21
		Me.lbl1100.Text = "11:00"
		Me.lbl1100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Panel2
		'
		Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbl1500, Me.lbl1430, Me.lbl1400, Me.lbl1330, Me.lbl1300, Me.lbl1230, Me.Label58, Me.lbl1200, Me.lbl1530, Me.lbl1600, Me.lbl1630, Me.lbl1700, Me.lbl1730, Me.lbl1930, Me.lbl2130, Me.lbl2200, Me.lbl1830, Me.lbl2030, Me.lbl2330, Me.lbl1900, Me.lbl1800, Me.lbl2230, Me.lbl2000, Me.lbl2100, Me.lbl2300})
		Me.Panel2.Location = New System.Drawing.Point(100, 4)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(91, 227)
		Me.Panel2.TabIndex = 32
		'
		'lbl1500
		'
		Me.lbl1500.Location = New System.Drawing.Point(6, 124)
		Me.lbl1500.Name = "lbl1500"
		Me.lbl1500.Size = New System.Drawing.Size(35, 16)
		Me.lbl1500.TabIndex = 26
		Me.lbl1500.Text = "3:00"
		Me.lbl1500.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1430
		'
		Me.lbl1430.Location = New System.Drawing.Point(6, 108)
		Me.lbl1430.Name = "lbl1430"
		Me.lbl1430.Size = New System.Drawing.Size(35, 16)
		Me.lbl1430.TabIndex = 18
		Me.lbl1430.Text = "2:30"
		Me.lbl1430.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1400
		'
		Me.lbl1400.Location = New System.Drawing.Point(6, 90)
		Me.lbl1400.Name = "lbl1400"
		Me.lbl1400.Size = New System.Drawing.Size(35, 16)
		Me.lbl1400.TabIndex = 17
		Me.lbl1400.Text = "2:00"
		Me.lbl1400.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1330
		'
		Me.lbl1330.Location = New System.Drawing.Point(6, 74)
		Me.lbl1330.Name = "lbl1330"
		Me.lbl1330.Size = New System.Drawing.Size(35, 16)
		Me.lbl1330.TabIndex = 15
		Me.lbl1330.Text = "1:30"
		Me.lbl1330.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1300
		'
		Me.lbl1300.Location = New System.Drawing.Point(6, 56)
		Me.lbl1300.Name = "lbl1300"
		Me.lbl1300.Size = New System.Drawing.Size(35, 16)
		Me.lbl1300.TabIndex = 13
		Me.lbl1300.Text = "1:00"
		Me.lbl1300.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1230
		'
		Me.lbl1230.Location = New System.Drawing.Point(6, 40)
		Me.lbl1230.Name = "lbl1230"
		Me.lbl1230.Size = New System.Drawing.Size(35, 16)
		Me.lbl1230.TabIndex = 10
		Me.lbl1230.Text = "12:30"
		Me.lbl1230.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label58
		'
		Me.Label58.BackColor = System.Drawing.SystemColors.Control
		Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label58.Location = New System.Drawing.Point(10, 6)
		Me.Label58.Name = "Label58"
		Me.Label58.Size = New System.Drawing.Size(69, 14)
		Me.Label58.TabIndex = 7
		Me.Label58.Text = "PM"
		Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl1200
		'
		Me.lbl1200.Location = New System.Drawing.Point(6, 22)
		Me.lbl1200.Name = "lbl1200"
		Me.lbl1200.Size = New System.Drawing.Size(35, 16)
		Me.lbl1200.TabIndex = 8
		Me.lbl1200.Text = "12:00"
		Me.lbl1200.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1530
		'
		Me.lbl1530.Location = New System.Drawing.Point(6, 142)
		Me.lbl1530.Name = "lbl1530"
		Me.lbl1530.Size = New System.Drawing.Size(35, 16)
		Me.lbl1530.TabIndex = 27
		Me.lbl1530.Text = "3:30"
		Me.lbl1530.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1600
		'
		Me.lbl1600.Location = New System.Drawing.Point(6, 158)
		Me.lbl1600.Name = "lbl1600"
		Me.lbl1600.Size = New System.Drawing.Size(35, 16)
		Me.lbl1600.TabIndex = 24
		Me.lbl1600.Text = "4:00"
		Me.lbl1600.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1630
		'
		Me.lbl1630.Location = New System.Drawing.Point(6, 176)
		Me.lbl1630.Name = "lbl1630"
		Me.lbl1630.Size = New System.Drawing.Size(35, 16)
		Me.lbl1630.TabIndex = 25
		Me.lbl1630.Text = "4:30"
		Me.lbl1630.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1700
		'
		Me.lbl1700.Location = New System.Drawing.Point(6, 192)
		Me.lbl1700.Name = "lbl1700"
		Me.lbl1700.Size = New System.Drawing.Size(35, 16)
		Me.lbl1700.TabIndex = 30
		Me.lbl1700.Text = "5:00"
		Me.lbl1700.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1730
		'
		Me.lbl1730.Location = New System.Drawing.Point(6, 210)
		Me.lbl1730.Name = "lbl1730"
		Me.lbl1730.Size = New System.Drawing.Size(35, 16)
		Me.lbl1730.TabIndex = 31
		Me.lbl1730.Text = "5:30"
		Me.lbl1730.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1930
		'
		Me.lbl1930.Location = New System.Drawing.Point(46, 74)
		Me.lbl1930.Name = "lbl1930"
		Me.lbl1930.Size = New System.Drawing.Size(35, 16)
		Me.lbl1930.TabIndex = 14
		Me.lbl1930.Text = "7:30"
		Me.lbl1930.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl2130
		'
		Me.lbl2130.Location = New System.Drawing.Point(46, 142)
		Me.lbl2130.Name = "lbl2130"
		Me.lbl2130.Size = New System.Drawing.Size(35, 16)
		Me.lbl2130.TabIndex = 28
		Me.lbl2130.Text = "9:30"
		Me.lbl2130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl2200
		'
		Me.lbl2200.Location = New System.Drawing.Point(46, 158)
		Me.lbl2200.Name = "lbl2200"
		Me.lbl2200.Size = New System.Drawing.Size(35, 16)
		Me.lbl2200.TabIndex = 29
		Me.lbl2200.Text = "10:00"
		Me.lbl2200.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1830
		'
		Me.lbl1830.Location = New System.Drawing.Point(46, 40)
		Me.lbl1830.Name = "lbl1830"
		Me.lbl1830.Size = New System.Drawing.Size(35, 16)
		Me.lbl1830.TabIndex = 11
		Me.lbl1830.Text = "6:30"
		Me.lbl1830.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl2030
		'
		Me.lbl2030.Location = New System.Drawing.Point(46, 108)
		Me.lbl2030.Name = "lbl2030"
		Me.lbl2030.Size = New System.Drawing.Size(35, 16)
		Me.lbl2030.TabIndex = 19
		Me.lbl2030.Text = "8:30"
		Me.lbl2030.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl2330
		'
		Me.lbl2330.Location = New System.Drawing.Point(46, 210)
		Me.lbl2330.Name = "lbl2330"
		Me.lbl2330.Size = New System.Drawing.Size(35, 16)
		Me.lbl2330.TabIndex = 20
		Me.lbl2330.Text = "11:30"
		Me.lbl2330.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1900
		'
		Me.lbl1900.Location = New System.Drawing.Point(46, 56)
		Me.lbl1900.Name = "lbl1900"
		Me.lbl1900.Size = New System.Drawing.Size(35, 16)
		Me.lbl1900.TabIndex = 12
		Me.lbl1900.Text = "7:00"
		Me.lbl1900.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl1800
		'
		Me.lbl1800.Location = New System.Drawing.Point(46, 22)
		Me.lbl1800.Name = "lbl1800"
		Me.lbl1800.Size = New System.Drawing.Size(35, 16)
		Me.lbl1800.TabIndex = 9
		Me.lbl1800.Text = "6:00"
		Me.lbl1800.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl2230
		'
		Me.lbl2230.Location = New System.Drawing.Point(46, 176)
		Me.lbl2230.Name = "lbl2230"
		Me.lbl2230.Size = New System.Drawing.Size(35, 16)
		Me.lbl2230.TabIndex = 23
		Me.lbl2230.Text = "10:30"
		Me.lbl2230.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl2000
		'
		Me.lbl2000.Location = New System.Drawing.Point(46, 90)
		Me.lbl2000.Name = "lbl2000"
		Me.lbl2000.Size = New System.Drawing.Size(35, 16)
		Me.lbl2000.TabIndex = 16
		Me.lbl2000.Text = "8:00"
		Me.lbl2000.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl2100
		'
		Me.lbl2100.Location = New System.Drawing.Point(46, 124)
		Me.lbl2100.Name = "lbl2100"
		Me.lbl2100.Size = New System.Drawing.Size(35, 16)
		Me.lbl2100.TabIndex = 22
		Me.lbl2100.Text = "9:00"
		Me.lbl2100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl2300
		'
		Me.lbl2300.Location = New System.Drawing.Point(46, 192)
		Me.lbl2300.Name = "lbl2300"
		Me.lbl2300.Size = New System.Drawing.Size(35, 16)
		Me.lbl2300.TabIndex = 21
		Me.lbl2300.Text = "11:00"
		Me.lbl2300.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'frmHourSelector
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(192, 234)
		Me.ControlBox = False
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.Panel2})
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmHourSelector"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Panel1.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
