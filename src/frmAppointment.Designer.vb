<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAppointment
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbrMain As System.Windows.Forms.ToolBar
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TbarBtnSaveClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TbarBtnUp As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnDown As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnCut As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents TbarBtnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnUndo As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarSep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbarBtnHelp As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboReminder As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboCreatedBy As System.Windows.Forms.ComboBox
    Friend WithEvents cboOwner As System.Windows.Forms.ComboBox
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents calEndTime As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnEndTime As System.Windows.Forms.Button
    Friend WithEvents btnStartTime As System.Windows.Forms.Button
    Friend WithEvents calEndDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents calStartDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents lblBottomLine1 As System.Windows.Forms.Label
    Friend WithEvents calStartTime As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblTopLine1 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents optDaily As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents optMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents optWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents optQuarterly As System.Windows.Forms.RadioButton
    Friend WithEvents lblRecurringLabel As System.Windows.Forms.Label
    Friend WithEvents optYearly As System.Windows.Forms.RadioButton
    Friend WithEvents cboDayOfWeek As System.Windows.Forms.ComboBox
    Friend WithEvents chkRecurring As System.Windows.Forms.CheckBox

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAppointment))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tbrMain = New System.Windows.Forms.ToolBar
        Me.TbarBtnClose = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnSaveClose = New System.Windows.Forms.ToolBarButton
        Me.TbarSep2 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnCut = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnCopy = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnPaste = New System.Windows.Forms.ToolBarButton
        Me.TbarSep1 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnUndo = New System.Windows.Forms.ToolBarButton
        Me.TbarSep3 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnUp = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnDown = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnHelp = New System.Windows.Forms.ToolBarButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cboReminder = New System.Windows.Forms.ComboBox
        Me.calStartTime = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboCreatedBy = New System.Windows.Forms.ComboBox
        Me.cboOwner = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboPriority = New System.Windows.Forms.ComboBox
        Me.btnEndTime = New System.Windows.Forms.Button
        Me.btnStartTime = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.calEndDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.calStartDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.calEndTime = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label24 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.chkRecurring = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblRecurringLabel = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboDayOfWeek = New System.Windows.Forms.ComboBox
        Me.optYearly = New System.Windows.Forms.RadioButton
        Me.optQuarterly = New System.Windows.Forms.RadioButton
        Me.optWeekly = New System.Windows.Forms.RadioButton
        Me.optMonthly = New System.Windows.Forms.RadioButton
        Me.optDaily = New System.Windows.Forms.RadioButton
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblBottomLine1 = New System.Windows.Forms.Label
        Me.lblTopLine1 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.tbrMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TbarBtnClose, Me.TbarBtnSaveClose, Me.TbarSep2, Me.TbarBtnCut, Me.TbarBtnCopy, Me.TbarBtnPaste, Me.TbarSep1, Me.TbarBtnUndo, Me.TbarSep3, Me.TbarBtnUp, Me.TbarBtnDown, Me.ToolBarButton1, Me.TbarBtnHelp})
        Me.tbrMain.DropDownArrows = True
        Me.tbrMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbrMain.ImageList = Me.ImageList1
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.ShowToolTips = True
        Me.tbrMain.Size = New System.Drawing.Size(519, 25)
        Me.tbrMain.TabIndex = 65
        Me.tbrMain.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'TbarBtnClose
        '
        Me.TbarBtnClose.ImageIndex = 0
        Me.TbarBtnClose.Tag = "Close"
        Me.TbarBtnClose.Text = "Close"
        Me.TbarBtnClose.ToolTipText = "Close"
        '
        'TbarBtnSaveClose
        '
        Me.TbarBtnSaveClose.ImageIndex = 1
        Me.TbarBtnSaveClose.Tag = "SaveClose"
        Me.TbarBtnSaveClose.Text = " Save and Close"
        Me.TbarBtnSaveClose.ToolTipText = "Save and Close"
        '
        'TbarSep2
        '
        Me.TbarSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnCut
        '
        Me.TbarBtnCut.ImageIndex = 4
        Me.TbarBtnCut.Tag = "Cut"
        Me.TbarBtnCut.ToolTipText = "Cut"
        '
        'TbarBtnCopy
        '
        Me.TbarBtnCopy.ImageIndex = 5
        Me.TbarBtnCopy.Tag = "Copy"
        Me.TbarBtnCopy.ToolTipText = "Copy"
        '
        'TbarBtnPaste
        '
        Me.TbarBtnPaste.ImageIndex = 6
        Me.TbarBtnPaste.Tag = "Paste"
        Me.TbarBtnPaste.ToolTipText = "Paste"
        '
        'TbarSep1
        '
        Me.TbarSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnUndo
        '
        Me.TbarBtnUndo.ImageIndex = 7
        Me.TbarBtnUndo.Tag = "Undo"
        Me.TbarBtnUndo.ToolTipText = "Undo"
        '
        'TbarSep3
        '
        Me.TbarSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnUp
        '
        Me.TbarBtnUp.ImageIndex = 2
        Me.TbarBtnUp.Tag = "Up"
        Me.TbarBtnUp.ToolTipText = "Previous"
        '
        'TbarBtnDown
        '
        Me.TbarBtnDown.ImageIndex = 3
        Me.TbarBtnDown.Tag = "Down"
        Me.TbarBtnDown.ToolTipText = "Next"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnHelp
        '
        Me.TbarBtnHelp.ImageIndex = 8
        Me.TbarBtnHelp.Tag = "Help"
        Me.TbarBtnHelp.ToolTipText = "Help"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2})
        Me.TabControl1.Location = New System.Drawing.Point(6, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(508, 377)
        Me.TabControl1.TabIndex = 66
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Menu
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboReminder, Me.calStartTime, Me.Label18, Me.Label17, Me.Label16, Me.Label15, Me.Panel1, Me.txtNotes, Me.Label8, Me.cboCreatedBy, Me.cboOwner, Me.Label7, Me.Label6, Me.cboStatus, Me.Label5, Me.cboPriority, Me.btnEndTime, Me.btnStartTime, Me.Label4, Me.Label3, Me.calEndDate, Me.calStartDate, Me.Label2, Me.txtSubject, Me.Label1, Me.Panel2, Me.Panel3, Me.Panel4, Me.Label19, Me.calEndTime, Me.Label24})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(500, 351)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Main"
        '
        'cboReminder
        '
        Me.cboReminder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReminder.Items.AddRange(New Object() {"Do not remind"})
        Me.cboReminder.Location = New System.Drawing.Point(166, 220)
        Me.cboReminder.Name = "cboReminder"
        Me.cboReminder.TabIndex = 11
        '
        'calStartTime
        '
        Me.calStartTime.BindableValue = New Date(2002, 12, 26, 0, 0, 0, 0)
        Me.calStartTime.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.calStartTime.CustomFormat = "h:mm tt"
        Me.calStartTime.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Time
        Me.calStartTime.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.calStartTime.DropDownCalendar.TabIndex = 0
        Me.calStartTime.Location = New System.Drawing.Point(300, 54)
        Me.calStartTime.Name = "calStartTime"
        Me.calStartTime.ShowDropDown = False
        Me.calStartTime.ShowUpDown = True
        Me.calStartTime.Size = New System.Drawing.Size(95, 21)
        Me.calStartTime.TabIndex = 2
        Me.calStartTime.Value = New Date(2002, 12, 26, 0, 0, 0, 0)
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label18.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label18.Location = New System.Drawing.Point(10, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(74, 19)
        Me.Label18.TabIndex = 92
        Me.Label18.Text = "Date..."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label17.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label17.Location = New System.Drawing.Point(10, 118)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 19)
        Me.Label17.TabIndex = 91
        Me.Label17.Text = "Priority..."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label16.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label16.Location = New System.Drawing.Point(10, 162)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 19)
        Me.Label16.TabIndex = 90
        Me.Label16.Text = "Owner..."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label15.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label15.Location = New System.Drawing.Point(10, 206)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 19)
        Me.Label15.TabIndex = 89
        Me.Label15.Text = "Reminder"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTopLine})
        Me.Panel1.Location = New System.Drawing.Point(9, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(487, 16)
        Me.Panel1.TabIndex = 87
        '
        'lblTopLine
        '
        Me.lblTopLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTopLine.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblTopLine.Location = New System.Drawing.Point(6, 7)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(474, 1)
        Me.lblTopLine.TabIndex = 87
        Me.lblTopLine.Text = "Label9"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(10, 256)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(480, 85)
        Me.txtNotes.TabIndex = 12
        Me.txtNotes.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(104, 219)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 23)
        Me.Label8.TabIndex = 83
        Me.Label8.Text = "Reminder"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCreatedBy
        '
        Me.cboCreatedBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCreatedBy.Items.AddRange(New Object() {"Myself"})
        Me.cboCreatedBy.Location = New System.Drawing.Point(368, 174)
        Me.cboCreatedBy.Name = "cboCreatedBy"
        Me.cboCreatedBy.Size = New System.Drawing.Size(126, 21)
        Me.cboCreatedBy.TabIndex = 10
        '
        'cboOwner
        '
        Me.cboOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOwner.Items.AddRange(New Object() {"Myself"})
        Me.cboOwner.Location = New System.Drawing.Point(166, 174)
        Me.cboOwner.Name = "cboOwner"
        Me.cboOwner.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(304, 172)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 23)
        Me.Label7.TabIndex = 80
        Me.Label7.Text = "Created by"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(104, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 23)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = "Owner"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.Items.AddRange(New Object() {"Not started", "In progress", "Completed", "Waiting on someone else", "Deferred"})
        Me.cboStatus.Location = New System.Drawing.Point(368, 130)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(126, 21)
        Me.cboStatus.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(304, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 23)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Status"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPriority
        '
        Me.cboPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriority.Items.AddRange(New Object() {"Normal", "High"})
        Me.cboPriority.Location = New System.Drawing.Point(166, 130)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.TabIndex = 7
        '
        'btnEndTime
        '
        Me.btnEndTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEndTime.Location = New System.Drawing.Point(396, 88)
        Me.btnEndTime.Name = "btnEndTime"
        Me.btnEndTime.Size = New System.Drawing.Size(24, 17)
        Me.btnEndTime.TabIndex = 6
        Me.btnEndTime.Text = "..."
        '
        'btnStartTime
        '
        Me.btnStartTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartTime.Location = New System.Drawing.Point(396, 56)
        Me.btnStartTime.Name = "btnStartTime"
        Me.btnStartTime.Size = New System.Drawing.Size(24, 17)
        Me.btnStartTime.TabIndex = 3
        Me.btnStartTime.Text = "..."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(104, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 23)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Priority"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(104, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 23)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Ends"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'calEndDate
        '
        Me.calEndDate.BindableValue = New Date(2002, 12, 25, 0, 0, 0, 0)
        Me.calEndDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.calEndDate.DropDownCalendar.TabIndex = 0
        Me.calEndDate.Location = New System.Drawing.Point(166, 86)
        Me.calEndDate.Name = "calEndDate"
        Me.calEndDate.ShowUpDown = True
        Me.calEndDate.Size = New System.Drawing.Size(121, 21)
        Me.calEndDate.TabIndex = 4
        Me.calEndDate.Value = New Date(2002, 12, 25, 0, 0, 0, 0)
        '
        'calStartDate
        '
        Me.calStartDate.BindableValue = New Date(2002, 12, 25, 0, 0, 0, 0)
        Me.calStartDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.calStartDate.DropDownCalendar.TabIndex = 0
        Me.calStartDate.Location = New System.Drawing.Point(166, 54)
        Me.calStartDate.Name = "calStartDate"
        Me.calStartDate.ShowUpDown = True
        Me.calStartDate.Size = New System.Drawing.Size(121, 21)
        Me.calStartDate.TabIndex = 1
        Me.calStartDate.Value = New Date(2002, 12, 25, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(104, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 23)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Starts"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.Location = New System.Drawing.Point(100, 12)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(390, 21)
        Me.txtSubject.TabIndex = 0
        Me.txtSubject.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 23)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Subject"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label10})
        Me.Panel2.Location = New System.Drawing.Point(9, 111)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(487, 16)
        Me.Panel2.TabIndex = 87
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label10.Location = New System.Drawing.Point(6, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(474, 1)
        Me.Label10.TabIndex = 87
        Me.Label10.Text = "Label9"
        '
        'Panel3
        '
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label12})
        Me.Panel3.Location = New System.Drawing.Point(9, 155)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(504, 16)
        Me.Panel3.TabIndex = 87
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label12.Location = New System.Drawing.Point(6, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(479, 1)
        Me.Label12.TabIndex = 87
        Me.Label12.Text = "Label9"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label14})
        Me.Panel4.Location = New System.Drawing.Point(9, 199)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(487, 16)
        Me.Panel4.TabIndex = 87
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label14.Location = New System.Drawing.Point(6, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(474, 1)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = "Label9"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label19.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label19.Location = New System.Drawing.Point(416, 237)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 19)
        Me.Label19.TabIndex = 89
        Me.Label19.Text = "Notes"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'calEndTime
        '
        Me.calEndTime.BindableValue = New Date(2002, 12, 26, 0, 0, 0, 0)
        Me.calEndTime.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.calEndTime.CustomFormat = "h:mm tt"
        Me.calEndTime.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Time
        Me.calEndTime.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.calEndTime.DropDownCalendar.TabIndex = 0
        Me.calEndTime.Location = New System.Drawing.Point(300, 86)
        Me.calEndTime.Name = "calEndTime"
        Me.calEndTime.ShowDropDown = False
        Me.calEndTime.ShowUpDown = True
        Me.calEndTime.Size = New System.Drawing.Size(95, 21)
        Me.calEndTime.TabIndex = 5
        Me.calEndTime.Value = New Date(2002, 12, 26, 0, 0, 0, 0)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(288, 219)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(86, 23)
        Me.Label24.TabIndex = 80
        Me.Label24.Text = "(before start)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Menu
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel6, Me.Label21, Me.Panel5, Me.lblRecurringLabel, Me.GroupBox1, Me.Label20})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(500, 351)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Recurring"
        '
        'Panel6
        '
        Me.Panel6.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkRecurring})
        Me.Panel6.Location = New System.Drawing.Point(26, 140)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(87, 26)
        Me.Panel6.TabIndex = 92
        '
        'chkRecurring
        '
        Me.chkRecurring.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRecurring.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkRecurring.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chkRecurring.Location = New System.Drawing.Point(8, 4)
        Me.chkRecurring.Name = "chkRecurring"
        Me.chkRecurring.Size = New System.Drawing.Size(71, 19)
        Me.chkRecurring.TabIndex = 1
        Me.chkRecurring.Text = "Recurring"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label21.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label21.Location = New System.Drawing.Point(11, 28)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(74, 19)
        Me.Label21.TabIndex = 91
        Me.Label21.Text = "Recurring"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label22, Me.Label23})
        Me.Panel5.Location = New System.Drawing.Point(10, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(487, 16)
        Me.Panel5.TabIndex = 90
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label22.Location = New System.Drawing.Point(6, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(491, 1)
        Me.Label22.TabIndex = 88
        Me.Label22.Text = "Label10"
        Me.Label22.Visible = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label23.Location = New System.Drawing.Point(6, 7)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(474, 1)
        Me.Label23.TabIndex = 87
        Me.Label23.Text = "Label9"
        '
        'lblRecurringLabel
        '
        Me.lblRecurringLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRecurringLabel.Location = New System.Drawing.Point(116, 44)
        Me.lblRecurringLabel.Name = "lblRecurringLabel"
        Me.lblRecurringLabel.Size = New System.Drawing.Size(365, 45)
        Me.lblRecurringLabel.TabIndex = 3
        Me.lblRecurringLabel.Text = "A recurring reminder will keep reminding you at regular specified intervals of " & _
        "time.  To make it recurring, check the Recurring check box below and also select" & _
        " the remind frequency."
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboDayOfWeek, Me.optYearly, Me.optQuarterly, Me.optWeekly, Me.optMonthly, Me.optDaily})
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(12, 148)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(478, 125)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'cboDayOfWeek
        '
        Me.cboDayOfWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDayOfWeek.Enabled = False
        Me.cboDayOfWeek.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.cboDayOfWeek.Location = New System.Drawing.Point(322, 78)
        Me.cboDayOfWeek.MaxDropDownItems = 7
        Me.cboDayOfWeek.Name = "cboDayOfWeek"
        Me.cboDayOfWeek.Size = New System.Drawing.Size(91, 21)
        Me.cboDayOfWeek.TabIndex = 7
        '
        'optYearly
        '
        Me.optYearly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optYearly.Enabled = False
        Me.optYearly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optYearly.Location = New System.Drawing.Point(200, 78)
        Me.optYearly.Name = "optYearly"
        Me.optYearly.Size = New System.Drawing.Size(71, 24)
        Me.optYearly.TabIndex = 6
        Me.optYearly.Text = "Yearly"
        '
        'optQuarterly
        '
        Me.optQuarterly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optQuarterly.Enabled = False
        Me.optQuarterly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optQuarterly.Location = New System.Drawing.Point(86, 78)
        Me.optQuarterly.Name = "optQuarterly"
        Me.optQuarterly.Size = New System.Drawing.Size(71, 24)
        Me.optQuarterly.TabIndex = 5
        Me.optQuarterly.Text = "Quarterly"
        '
        'optWeekly
        '
        Me.optWeekly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optWeekly.Enabled = False
        Me.optWeekly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optWeekly.Location = New System.Drawing.Point(322, 31)
        Me.optWeekly.Name = "optWeekly"
        Me.optWeekly.Size = New System.Drawing.Size(71, 24)
        Me.optWeekly.TabIndex = 4
        Me.optWeekly.Text = "Weekly"
        '
        'optMonthly
        '
        Me.optMonthly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optMonthly.Enabled = False
        Me.optMonthly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optMonthly.Location = New System.Drawing.Point(200, 31)
        Me.optMonthly.Name = "optMonthly"
        Me.optMonthly.Size = New System.Drawing.Size(71, 24)
        Me.optMonthly.TabIndex = 3
        Me.optMonthly.Text = "Monthly"
        '
        'optDaily
        '
        Me.optDaily.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optDaily.Checked = True
        Me.optDaily.Enabled = False
        Me.optDaily.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optDaily.Location = New System.Drawing.Point(86, 31)
        Me.optDaily.Name = "optDaily"
        Me.optDaily.Size = New System.Drawing.Size(71, 24)
        Me.optDaily.TabIndex = 2
        Me.optDaily.TabStop = True
        Me.optDaily.Text = "Daily"
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.Location = New System.Drawing.Point(116, 94)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(365, 34)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "The 'Starts' date and/or time on the Details tab will be used as the time of the " & _
        "reminder."
        '
        'lblBottomLine1
        '
        Me.lblBottomLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBottomLine1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblBottomLine1.Location = New System.Drawing.Point(-3, 27)
        Me.lblBottomLine1.Name = "lblBottomLine1"
        Me.lblBottomLine1.Size = New System.Drawing.Size(538, 1)
        Me.lblBottomLine1.TabIndex = 90
        Me.lblBottomLine1.Text = "Label10"
        '
        'lblTopLine1
        '
        Me.lblTopLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTopLine1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblTopLine1.Location = New System.Drawing.Point(-3, 26)
        Me.lblTopLine1.Name = "lblTopLine1"
        Me.lblTopLine1.Size = New System.Drawing.Size(538, 1)
        Me.lblTopLine1.TabIndex = 89
        Me.lblTopLine1.Text = "Label9"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.DataMember = Nothing
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmAppointment
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(519, 421)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblBottomLine1, Me.lblTopLine1, Me.TabControl1, Me.tbrMain})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAppointment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Appointment"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
