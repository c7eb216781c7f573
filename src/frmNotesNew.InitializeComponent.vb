Imports Microsoft.VisualBasic
Imports System.EventArgs
Imports System.Object
Imports System.ComponentModel
Imports System.Drawing.Color
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports DDIALLib

Partial Public Class frmNotesNew
    Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNotesNew))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnClose = New System.Windows.Forms.ToolBarButton
        Me.btnSaveClose = New System.Windows.Forms.ToolBarButton
        Me.Sep6 = New System.Windows.Forms.ToolBarButton
        Me.Sep1 = New System.Windows.Forms.ToolBarButton
        Me.btnPrint = New System.Windows.Forms.ToolBarButton
        Me.Sep2 = New System.Windows.Forms.ToolBarButton
        Me.btnCut = New System.Windows.Forms.ToolBarButton
        Me.btnCopy = New System.Windows.Forms.ToolBarButton
        Me.CMenuCopy = New System.Windows.Forms.ContextMenu
        Me.mnuCMUp_CopyAddress = New System.Windows.Forms.MenuItem
        Me.btnPaste = New System.Windows.Forms.ToolBarButton
        Me.Sep3 = New System.Windows.Forms.ToolBarButton
        Me.btnUndo = New System.Windows.Forms.ToolBarButton
        Me.Sep6_tb1 = New System.Windows.Forms.ToolBarButton
        Me.btnDial = New System.Windows.Forms.ToolBarButton
        Me.CMenuDial = New System.Windows.Forms.ContextMenu
        Me.Sep4 = New System.Windows.Forms.ToolBarButton
        Me.btnFileCab = New System.Windows.Forms.ToolBarButton
        Me.Sep6_tb2 = New System.Windows.Forms.ToolBarButton
        Me.btnUp = New System.Windows.Forms.ToolBarButton
        Me.CMenuUpButton = New System.Windows.Forms.ContextMenu
        Me.mnuCMUp_Previous = New System.Windows.Forms.MenuItem
        Me.mnuCMUp_First = New System.Windows.Forms.MenuItem
        Me.btnDown = New System.Windows.Forms.ToolBarButton
        Me.CMenuDownButton = New System.Windows.Forms.ContextMenu
        Me.mnuCMDown_Next = New System.Windows.Forms.MenuItem
        Me.mnuCMDown_Last = New System.Windows.Forms.MenuItem
        Me.Sep5 = New System.Windows.Forms.ToolBarButton
        Me.btnHelp = New System.Windows.Forms.ToolBarButton
        Me.CMenuToolbars = New System.Windows.Forms.ContextMenu
        Me.mnuCMTbars_Standard = New System.Windows.Forms.MenuItem
        Me.mnuCMTbars_Formatting = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabContactDetails = New System.Windows.Forms.TabPage
        Me.jccDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.txtDial_0 = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtDial_1 = New System.Windows.Forms.TextBox
        Me.txtWeb = New System.Windows.Forms.TextBox
        Me.btnEmail = New System.Windows.Forms.Button
        Me.btnWeb = New System.Windows.Forms.Button
        Me.lblTel2 = New System.Windows.Forms.Label
        Me.lblTel1 = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.RichTextBox
        Me.CMenuEdit = New System.Windows.Forms.ContextMenu
        Me.mnuCMEdit_Undo = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuCMEdit_Cut = New System.Windows.Forms.MenuItem
        Me.mnuCMEdit_Copy = New System.Windows.Forms.MenuItem
        Me.mnuCMEdit_Paste = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuCMEdit_SelectAll = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuCMEdit_Delete = New System.Windows.Forms.MenuItem
        Me.txtBoxRTFBackGround = New System.Windows.Forms.TextBox
        Me.txtPub = New System.Windows.Forms.TextBox
        Me.txtAuthor = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblFld3 = New System.Windows.Forms.Label
        Me.lblFld1 = New System.Windows.Forms.Label
        Me.txtEdNo = New System.Windows.Forms.TextBox
        Me.txtISBN = New System.Windows.Forms.TextBox
        Me.lblFld4 = New System.Windows.Forms.Label
        Me.lblFld2 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.tabExtraFields = New System.Windows.Forms.TabPage
        Me.lblExFld10 = New System.Windows.Forms.Label
        Me.lblExFld9 = New System.Windows.Forms.Label
        Me.txtExFld10 = New System.Windows.Forms.TextBox
        Me.txtExFld9 = New System.Windows.Forms.TextBox
        Me.lblExFld8 = New System.Windows.Forms.Label
        Me.lblExFld7 = New System.Windows.Forms.Label
        Me.txtExFld8 = New System.Windows.Forms.TextBox
        Me.txtExFld7 = New System.Windows.Forms.TextBox
        Me.lblExFld6 = New System.Windows.Forms.Label
        Me.lblExFld5 = New System.Windows.Forms.Label
        Me.txtExFld6 = New System.Windows.Forms.TextBox
        Me.txtExFld5 = New System.Windows.Forms.TextBox
        Me.lblExFld4 = New System.Windows.Forms.Label
        Me.lblExFld3 = New System.Windows.Forms.Label
        Me.txtExFld4 = New System.Windows.Forms.TextBox
        Me.txtExFld3 = New System.Windows.Forms.TextBox
        Me.lblExFld2 = New System.Windows.Forms.Label
        Me.lblExFld1 = New System.Windows.Forms.Label
        Me.txtExFld2 = New System.Windows.Forms.TextBox
        Me.txtExFld1 = New System.Windows.Forms.TextBox
        Me.tabLog = New System.Windows.Forms.TabPage
        Me.lblNoRecordNotification = New System.Windows.Forms.Label
        Me.cboGridFilter = New System.Windows.Forms.ComboBox
        Me.tbrLog = New System.Windows.Forms.ToolBar
        Me.tbrBtnNew = New System.Windows.Forms.ToolBarButton
        Me.tbrBtnOpen = New System.Windows.Forms.ToolBarButton
        Me.tbrBtnDelete = New System.Windows.Forms.ToolBarButton
        Me.tbrBtnRefresh = New System.Windows.Forms.ToolBarButton
        Me.imgLstTbarLog = New System.Windows.Forms.ImageList(Me.components)
        Me.GridLog = New Janus.Windows.GridEX.GridEX
        Me.lblToolBarDivider_0 = New System.Windows.Forms.Label
        Me.imgLstTbarFormat = New System.Windows.Forms.ImageList(Me.components)
        Me.tbarFormatting = New System.Windows.Forms.ToolBar
        Me.btnBold = New System.Windows.Forms.ToolBarButton
        Me.btnItalic = New System.Windows.Forms.ToolBarButton
        Me.btnUnderline = New System.Windows.Forms.ToolBarButton
        Me.btnStrikeout = New System.Windows.Forms.ToolBarButton
        Me.Sep1_tbF = New System.Windows.Forms.ToolBarButton
        Me.btnAlignLeft = New System.Windows.Forms.ToolBarButton
        Me.btnAlignCentre = New System.Windows.Forms.ToolBarButton
        Me.btnAlignRight = New System.Windows.Forms.ToolBarButton
        Me.Sep2_tbF = New System.Windows.Forms.ToolBarButton
        Me.btnTextColour = New System.Windows.Forms.ToolBarButton
        Me.Sep3_tbF = New System.Windows.Forms.ToolBarButton
        Me.btnBullet = New System.Windows.Forms.ToolBarButton
        Me.cmbSize = New System.Windows.Forms.ComboBox
        Me.cmbFont = New System.Windows.Forms.ComboBox
        Me.lblToolBarDivider_1 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.hlpHelp = New System.Windows.Forms.HelpProvider
        Me.TabControl1.SuspendLayout()
        Me.tabContactDetails.SuspendLayout()
        Me.tabExtraFields.SuspendLayout()
        Me.tabLog.SuspendLayout()
        CType(Me.GridLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnClose, Me.btnSaveClose, Me.Sep6, Me.Sep1, Me.btnPrint, Me.Sep2, Me.btnCut, Me.btnCopy, Me.btnPaste, Me.Sep3, Me.btnUndo, Me.Sep6_tb1, Me.btnDial, Me.Sep4, Me.btnFileCab, Me.Sep6_tb2, Me.btnUp, Me.btnDown, Me.Sep5, Me.btnHelp})
        Me.ToolBar1.ContextMenu = Me.CMenuToolbars
        Me.ToolBar1.Divider = False
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(559, 23)
        Me.ToolBar1.TabIndex = 27
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.ToolBar1.Wrappable = False
        '
        'btnClose
        '
        Me.btnClose.ImageIndex = 11
        Me.btnClose.Tag = "Close"
        Me.btnClose.Text = "Close"
        Me.btnClose.ToolTipText = "Close"
        '
        'btnSaveClose
        '
        Me.btnSaveClose.ImageIndex = 0
        Me.btnSaveClose.Tag = "SaveClose"
        Me.btnSaveClose.Text = "Save and Close"
        Me.btnSaveClose.ToolTipText = "Save and Close"
        '
        'Sep6
        '
        Me.Sep6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.Sep6.Visible = False
        '
        'Sep1
        '
        Me.Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnPrint
        '
        Me.btnPrint.ImageIndex = 1
        Me.btnPrint.Tag = "Print"
        Me.btnPrint.ToolTipText = "Print"
        '
        'Sep2
        '
        Me.Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnCut
        '
        Me.btnCut.ImageIndex = 2
        Me.btnCut.Tag = "Cut"
        Me.btnCut.ToolTipText = "Cut"
        '
        'btnCopy
        '
        Me.btnCopy.DropDownMenu = Me.CMenuCopy
        Me.btnCopy.ImageIndex = 3
        Me.btnCopy.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.btnCopy.Tag = "Copy"
        Me.btnCopy.ToolTipText = "Copy"
        '
        'CMenuCopy
        '
        Me.CMenuCopy.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCMUp_CopyAddress})
        '
        'mnuCMUp_CopyAddress
        '
        Me.mnuCMUp_CopyAddress.Index = 0
        Me.mnuCMUp_CopyAddress.Text = "Copy Complete Address"
        '
        'btnPaste
        '
        Me.btnPaste.ImageIndex = 4
        Me.btnPaste.Tag = "Paste"
        Me.btnPaste.ToolTipText = "Paste"
        '
        'Sep3
        '
        Me.Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnUndo
        '
        Me.btnUndo.ImageIndex = 10
        Me.btnUndo.Tag = "Undo"
        Me.btnUndo.ToolTipText = "Undo"
        '
        'Sep6_tb1
        '
        Me.Sep6_tb1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnDial
        '
        Me.btnDial.DropDownMenu = Me.CMenuDial
        Me.btnDial.ImageIndex = 5
        Me.btnDial.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.btnDial.Tag = "Dial"
        Me.btnDial.ToolTipText = "Dial"
        '
        'Sep4
        '
        Me.Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnFileCab
        '
        Me.btnFileCab.ImageIndex = 9
        Me.btnFileCab.Tag = "FileCab"
        Me.btnFileCab.ToolTipText = "File Cabinet"
        '
        'Sep6_tb2
        '
        Me.Sep6_tb2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnUp
        '
        Me.btnUp.DropDownMenu = Me.CMenuUpButton
        Me.btnUp.ImageIndex = 6
        Me.btnUp.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.btnUp.Tag = "Up"
        Me.btnUp.ToolTipText = "Previous"
        '
        'CMenuUpButton
        '
        Me.CMenuUpButton.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCMUp_Previous, Me.mnuCMUp_First})
        '
        'mnuCMUp_Previous
        '
        Me.mnuCMUp_Previous.Index = 0
        Me.mnuCMUp_Previous.Text = "Previous Item"
        '
        'mnuCMUp_First
        '
        Me.mnuCMUp_First.Index = 1
        Me.mnuCMUp_First.Text = "First Item in Folder"
        '
        'btnDown
        '
        Me.btnDown.DropDownMenu = Me.CMenuDownButton
        Me.btnDown.ImageIndex = 7
        Me.btnDown.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.btnDown.Tag = "Down"
        Me.btnDown.ToolTipText = "Next"
        '
        'CMenuDownButton
        '
        Me.CMenuDownButton.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCMDown_Next, Me.mnuCMDown_Last})
        '
        'mnuCMDown_Next
        '
        Me.mnuCMDown_Next.Index = 0
        Me.mnuCMDown_Next.Text = "Next Item"
        '
        'mnuCMDown_Last
        '
        Me.mnuCMDown_Last.Index = 1
        Me.mnuCMDown_Last.Text = "Last Item in Folder"
        '
        'Sep5
        '
        Me.Sep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnHelp
        '
        Me.btnHelp.ImageIndex = 8
        Me.btnHelp.Tag = "Help"
        Me.btnHelp.ToolTipText = "Help"
        '
        'CMenuToolbars
        '
        Me.CMenuToolbars.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCMTbars_Standard, Me.mnuCMTbars_Formatting})
        '
        'mnuCMTbars_Standard
        '
        Me.mnuCMTbars_Standard.Checked = True
        Me.mnuCMTbars_Standard.Enabled = False
        Me.mnuCMTbars_Standard.Index = 0
        Me.mnuCMTbars_Standard.Text = "Standard"
        '
        'mnuCMTbars_Formatting
        '
        Me.mnuCMTbars_Formatting.Checked = True
        Me.mnuCMTbars_Formatting.Index = 1
        Me.mnuCMTbars_Formatting.Text = "Formatting"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabContactDetails, Me.tabExtraFields, Me.tabLog})
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(5, 66)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(551, 357)
        Me.TabControl1.TabIndex = 0
        '
        'tabContactDetails
        '
        Me.tabContactDetails.BackColor = System.Drawing.SystemColors.Menu
        Me.tabContactDetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.jccDate, Me.txtDial_0, Me.txtEmail, Me.txtDial_1, Me.txtWeb, Me.btnEmail, Me.btnWeb, Me.lblTel2, Me.lblTel1, Me.txtNotes, Me.txtBoxRTFBackGround, Me.txtPub, Me.txtAuthor, Me.Label32, Me.lblFld3, Me.lblFld1, Me.txtEdNo, Me.txtISBN, Me.lblFld4, Me.lblFld2, Me.txtTitle, Me.Label31})
        Me.tabContactDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabContactDetails.Location = New System.Drawing.Point(4, 22)
        Me.tabContactDetails.Name = "tabContactDetails"
        Me.tabContactDetails.Size = New System.Drawing.Size(543, 331)
        Me.tabContactDetails.TabIndex = 0
        Me.tabContactDetails.Text = "Main"
        '
        'jccDate
        '
        Me.jccDate.BindableValue = New Date(2003, 1, 12, 0, 0, 0, 0)
        Me.jccDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.jccDate.DropDownCalendar.TabIndex = 0
        Me.jccDate.Location = New System.Drawing.Point(72, 38)
        Me.jccDate.Name = "jccDate"
        Me.jccDate.ShowUpDown = True
        Me.jccDate.Size = New System.Drawing.Size(196, 21)
        Me.jccDate.TabIndex = 1
        Me.jccDate.Value = New Date(2003, 1, 12, 0, 0, 0, 0)
        '
        'txtDial_0
        '
        Me.txtDial_0.AcceptsReturn = True
        Me.txtDial_0.AutoSize = False
        Me.txtDial_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtDial_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDial_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDial_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDial_0.Location = New System.Drawing.Point(72, 127)
        Me.txtDial_0.MaxLength = 30
        Me.txtDial_0.Name = "txtDial_0"
        Me.txtDial_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDial_0.Size = New System.Drawing.Size(196, 19)
        Me.txtDial_0.TabIndex = 6
        Me.txtDial_0.Text = ""
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.AutoSize = False
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(72, 155)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(196, 19)
        Me.txtEmail.TabIndex = 9
        Me.txtEmail.Text = ""
        '
        'txtDial_1
        '
        Me.txtDial_1.AcceptsReturn = True
        Me.txtDial_1.AutoSize = False
        Me.txtDial_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtDial_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDial_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDial_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDial_1.Location = New System.Drawing.Point(336, 127)
        Me.txtDial_1.MaxLength = 30
        Me.txtDial_1.Name = "txtDial_1"
        Me.txtDial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDial_1.Size = New System.Drawing.Size(198, 19)
        Me.txtDial_1.TabIndex = 7
        Me.txtDial_1.Text = ""
        '
        'txtWeb
        '
        Me.txtWeb.AcceptsReturn = True
        Me.txtWeb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWeb.AutoSize = False
        Me.txtWeb.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWeb.Location = New System.Drawing.Point(350, 155)
        Me.txtWeb.MaxLength = 100
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeb.Size = New System.Drawing.Size(184, 19)
        Me.txtWeb.TabIndex = 11
        Me.txtWeb.Text = ""
        '
        'btnEmail
        '
        Me.btnEmail.BackColor = System.Drawing.SystemColors.Control
        Me.btnEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnEmail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEmail.Location = New System.Drawing.Point(13, 155)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEmail.Size = New System.Drawing.Size(54, 19)
        Me.btnEmail.TabIndex = 8
        Me.btnEmail.Text = "&Email"
        '
        'btnWeb
        '
        Me.btnWeb.BackColor = System.Drawing.SystemColors.Control
        Me.btnWeb.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnWeb.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWeb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWeb.Location = New System.Drawing.Point(277, 155)
        Me.btnWeb.Name = "btnWeb"
        Me.btnWeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWeb.Size = New System.Drawing.Size(68, 19)
        Me.btnWeb.TabIndex = 10
        Me.btnWeb.Text = "&Web"
        '
        'lblTel2
        '
        Me.lblTel2.BackColor = System.Drawing.Color.Transparent
        Me.lblTel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTel2.Location = New System.Drawing.Point(270, 125)
        Me.lblTel2.Name = "lblTel2"
        Me.lblTel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTel2.Size = New System.Drawing.Size(64, 23)
        Me.lblTel2.TabIndex = 85
        Me.lblTel2.Text = "Tel &2"
        Me.lblTel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTel1
        '
        Me.lblTel1.BackColor = System.Drawing.Color.Transparent
        Me.lblTel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTel1.Location = New System.Drawing.Point(4, 125)
        Me.lblTel1.Name = "lblTel1"
        Me.lblTel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTel1.Size = New System.Drawing.Size(66, 23)
        Me.lblTel1.TabIndex = 84
        Me.lblTel1.Text = "Tel &1"
        Me.lblTel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsTab = True
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNotes.ContextMenu = Me.CMenuEdit
        Me.txtNotes.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.HideSelection = False
        Me.txtNotes.Location = New System.Drawing.Point(8, 187)
        Me.txtNotes.MaxLength = 65535
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(524, 135)
        Me.txtNotes.TabIndex = 12
        Me.txtNotes.Text = ""
        '
        'CMenuEdit
        '
        Me.CMenuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCMEdit_Undo, Me.MenuItem1, Me.mnuCMEdit_Cut, Me.mnuCMEdit_Copy, Me.mnuCMEdit_Paste, Me.MenuItem2, Me.mnuCMEdit_SelectAll, Me.MenuItem4, Me.mnuCMEdit_Delete})
        '
        'mnuCMEdit_Undo
        '
        Me.mnuCMEdit_Undo.Index = 0
        Me.mnuCMEdit_Undo.Text = "Undo"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'mnuCMEdit_Cut
        '
        Me.mnuCMEdit_Cut.Index = 2
        Me.mnuCMEdit_Cut.Text = "Cut"
        '
        'mnuCMEdit_Copy
        '
        Me.mnuCMEdit_Copy.Index = 3
        Me.mnuCMEdit_Copy.Text = "Copy"
        '
        'mnuCMEdit_Paste
        '
        Me.mnuCMEdit_Paste.Index = 4
        Me.mnuCMEdit_Paste.Text = "Paste"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "-"
        '
        'mnuCMEdit_SelectAll
        '
        Me.mnuCMEdit_SelectAll.Index = 6
        Me.mnuCMEdit_SelectAll.Text = "Select All"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 7
        Me.MenuItem4.Text = "-"
        '
        'mnuCMEdit_Delete
        '
        Me.mnuCMEdit_Delete.Index = 8
        Me.mnuCMEdit_Delete.Text = "Delete"
        '
        'txtBoxRTFBackGround
        '
        Me.txtBoxRTFBackGround.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBoxRTFBackGround.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtBoxRTFBackGround.Enabled = False
        Me.txtBoxRTFBackGround.Location = New System.Drawing.Point(6, 184)
        Me.txtBoxRTFBackGround.Multiline = True
        Me.txtBoxRTFBackGround.Name = "txtBoxRTFBackGround"
        Me.txtBoxRTFBackGround.Size = New System.Drawing.Size(528, 140)
        Me.txtBoxRTFBackGround.TabIndex = 53
        Me.txtBoxRTFBackGround.TabStop = False
        Me.txtBoxRTFBackGround.Text = ""
        '
        'txtPub
        '
        Me.txtPub.AcceptsReturn = True
        Me.txtPub.AutoSize = False
        Me.txtPub.BackColor = System.Drawing.SystemColors.Window
        Me.txtPub.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPub.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPub.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPub.Location = New System.Drawing.Point(72, 98)
        Me.txtPub.MaxLength = 255
        Me.txtPub.Name = "txtPub"
        Me.txtPub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPub.Size = New System.Drawing.Size(196, 20)
        Me.txtPub.TabIndex = 4
        Me.txtPub.Text = ""
        '
        'txtAuthor
        '
        Me.txtAuthor.AcceptsReturn = True
        Me.txtAuthor.AutoSize = False
        Me.txtAuthor.BackColor = System.Drawing.SystemColors.Window
        Me.txtAuthor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAuthor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuthor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAuthor.Location = New System.Drawing.Point(72, 69)
        Me.txtAuthor.MaxLength = 255
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAuthor.Size = New System.Drawing.Size(196, 20)
        Me.txtAuthor.TabIndex = 2
        Me.txtAuthor.Text = ""
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(7, 37)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(53, 23)
        Me.Label32.TabIndex = 51
        Me.Label32.Text = "&Date"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFld3
        '
        Me.lblFld3.BackColor = System.Drawing.Color.Transparent
        Me.lblFld3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFld3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFld3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFld3.Location = New System.Drawing.Point(4, 97)
        Me.lblFld3.Name = "lblFld3"
        Me.lblFld3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFld3.Size = New System.Drawing.Size(66, 23)
        Me.lblFld3.TabIndex = 50
        Me.lblFld3.Text = "Field &3"
        Me.lblFld3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFld1
        '
        Me.lblFld1.BackColor = System.Drawing.Color.Transparent
        Me.lblFld1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFld1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFld1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFld1.Location = New System.Drawing.Point(4, 68)
        Me.lblFld1.Name = "lblFld1"
        Me.lblFld1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFld1.Size = New System.Drawing.Size(66, 23)
        Me.lblFld1.TabIndex = 49
        Me.lblFld1.Text = "Field &1"
        Me.lblFld1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEdNo
        '
        Me.txtEdNo.AcceptsReturn = True
        Me.txtEdNo.AutoSize = False
        Me.txtEdNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtEdNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEdNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEdNo.Location = New System.Drawing.Point(336, 98)
        Me.txtEdNo.MaxLength = 255
        Me.txtEdNo.Name = "txtEdNo"
        Me.txtEdNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEdNo.Size = New System.Drawing.Size(198, 20)
        Me.txtEdNo.TabIndex = 5
        Me.txtEdNo.Text = ""
        '
        'txtISBN
        '
        Me.txtISBN.AcceptsReturn = True
        Me.txtISBN.AutoSize = False
        Me.txtISBN.BackColor = System.Drawing.SystemColors.Window
        Me.txtISBN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtISBN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtISBN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtISBN.Location = New System.Drawing.Point(336, 69)
        Me.txtISBN.MaxLength = 255
        Me.txtISBN.Name = "txtISBN"
        Me.txtISBN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtISBN.Size = New System.Drawing.Size(198, 20)
        Me.txtISBN.TabIndex = 3
        Me.txtISBN.Text = ""
        '
        'lblFld4
        '
        Me.lblFld4.BackColor = System.Drawing.Color.Transparent
        Me.lblFld4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFld4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFld4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFld4.Location = New System.Drawing.Point(270, 97)
        Me.lblFld4.Name = "lblFld4"
        Me.lblFld4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFld4.Size = New System.Drawing.Size(64, 23)
        Me.lblFld4.TabIndex = 44
        Me.lblFld4.Text = "Field &4"
        Me.lblFld4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFld2
        '
        Me.lblFld2.BackColor = System.Drawing.Color.Transparent
        Me.lblFld2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFld2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFld2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFld2.Location = New System.Drawing.Point(270, 68)
        Me.lblFld2.Name = "lblFld2"
        Me.lblFld2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFld2.Size = New System.Drawing.Size(64, 23)
        Me.lblFld2.TabIndex = 43
        Me.lblFld2.Text = "Field &2"
        Me.lblFld2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitle
        '
        Me.txtTitle.AcceptsReturn = True
        Me.txtTitle.AutoSize = False
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTitle.Location = New System.Drawing.Point(72, 10)
        Me.txtTitle.MaxLength = 100
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitle.Size = New System.Drawing.Size(463, 19)
        Me.txtTitle.TabIndex = 0
        Me.txtTitle.Text = ""
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(7, 10)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(53, 23)
        Me.Label31.TabIndex = 45
        Me.Label31.Text = "Titl&e"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabExtraFields
        '
        Me.tabExtraFields.BackColor = System.Drawing.SystemColors.Menu
        Me.tabExtraFields.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblExFld10, Me.lblExFld9, Me.txtExFld10, Me.txtExFld9, Me.lblExFld8, Me.lblExFld7, Me.txtExFld8, Me.txtExFld7, Me.lblExFld6, Me.lblExFld5, Me.txtExFld6, Me.txtExFld5, Me.lblExFld4, Me.lblExFld3, Me.txtExFld4, Me.txtExFld3, Me.lblExFld2, Me.lblExFld1, Me.txtExFld2, Me.txtExFld1})
        Me.tabExtraFields.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabExtraFields.Location = New System.Drawing.Point(4, 22)
        Me.tabExtraFields.Name = "tabExtraFields"
        Me.tabExtraFields.Size = New System.Drawing.Size(543, 331)
        Me.tabExtraFields.TabIndex = 1
        Me.tabExtraFields.Text = "More"
        '
        'lblExFld10
        '
        Me.lblExFld10.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld10.Location = New System.Drawing.Point(288, 272)
        Me.lblExFld10.Name = "lblExFld10"
        Me.lblExFld10.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld10.TabIndex = 45
        Me.lblExFld10.Text = "Extra Field 10"
        Me.lblExFld10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblExFld9
        '
        Me.lblExFld9.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld9.Location = New System.Drawing.Point(14, 272)
        Me.lblExFld9.Name = "lblExFld9"
        Me.lblExFld9.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld9.TabIndex = 44
        Me.lblExFld9.Text = "Extra Field 9"
        Me.lblExFld9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtExFld10
        '
        Me.txtExFld10.AcceptsReturn = True
        Me.txtExFld10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExFld10.AutoSize = False
        Me.txtExFld10.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld10.Location = New System.Drawing.Point(288, 298)
        Me.txtExFld10.MaxLength = 50
        Me.txtExFld10.Name = "txtExFld10"
        Me.txtExFld10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld10.Size = New System.Drawing.Size(244, 21)
        Me.txtExFld10.TabIndex = 43
        Me.txtExFld10.Text = ""
        '
        'txtExFld9
        '
        Me.txtExFld9.AcceptsReturn = True
        Me.txtExFld9.AutoSize = False
        Me.txtExFld9.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld9.Location = New System.Drawing.Point(14, 298)
        Me.txtExFld9.MaxLength = 50
        Me.txtExFld9.Name = "txtExFld9"
        Me.txtExFld9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld9.Size = New System.Drawing.Size(246, 21)
        Me.txtExFld9.TabIndex = 42
        Me.txtExFld9.Text = ""
        '
        'lblExFld8
        '
        Me.lblExFld8.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld8.Location = New System.Drawing.Point(288, 210)
        Me.lblExFld8.Name = "lblExFld8"
        Me.lblExFld8.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld8.TabIndex = 41
        Me.lblExFld8.Text = "Extra Field 8"
        Me.lblExFld8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblExFld7
        '
        Me.lblExFld7.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld7.Location = New System.Drawing.Point(14, 210)
        Me.lblExFld7.Name = "lblExFld7"
        Me.lblExFld7.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld7.TabIndex = 40
        Me.lblExFld7.Text = "Extra Field 7"
        Me.lblExFld7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtExFld8
        '
        Me.txtExFld8.AcceptsReturn = True
        Me.txtExFld8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExFld8.AutoSize = False
        Me.txtExFld8.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld8.Location = New System.Drawing.Point(288, 236)
        Me.txtExFld8.MaxLength = 50
        Me.txtExFld8.Name = "txtExFld8"
        Me.txtExFld8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld8.Size = New System.Drawing.Size(244, 21)
        Me.txtExFld8.TabIndex = 39
        Me.txtExFld8.Text = ""
        '
        'txtExFld7
        '
        Me.txtExFld7.AcceptsReturn = True
        Me.txtExFld7.AutoSize = False
        Me.txtExFld7.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld7.Location = New System.Drawing.Point(14, 236)
        Me.txtExFld7.MaxLength = 50
        Me.txtExFld7.Name = "txtExFld7"
        Me.txtExFld7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld7.Size = New System.Drawing.Size(246, 21)
        Me.txtExFld7.TabIndex = 38
        Me.txtExFld7.Text = ""
        '
        'lblExFld6
        '
        Me.lblExFld6.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld6.Location = New System.Drawing.Point(288, 146)
        Me.lblExFld6.Name = "lblExFld6"
        Me.lblExFld6.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld6.TabIndex = 37
        Me.lblExFld6.Text = "Extra Field 6"
        Me.lblExFld6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblExFld5
        '
        Me.lblExFld5.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld5.Location = New System.Drawing.Point(14, 146)
        Me.lblExFld5.Name = "lblExFld5"
        Me.lblExFld5.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld5.TabIndex = 36
        Me.lblExFld5.Text = "Extra Field 5"
        Me.lblExFld5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtExFld6
        '
        Me.txtExFld6.AcceptsReturn = True
        Me.txtExFld6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExFld6.AutoSize = False
        Me.txtExFld6.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld6.Location = New System.Drawing.Point(288, 172)
        Me.txtExFld6.MaxLength = 50
        Me.txtExFld6.Name = "txtExFld6"
        Me.txtExFld6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld6.Size = New System.Drawing.Size(244, 21)
        Me.txtExFld6.TabIndex = 35
        Me.txtExFld6.Text = ""
        '
        'txtExFld5
        '
        Me.txtExFld5.AcceptsReturn = True
        Me.txtExFld5.AutoSize = False
        Me.txtExFld5.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld5.Location = New System.Drawing.Point(14, 172)
        Me.txtExFld5.MaxLength = 50
        Me.txtExFld5.Name = "txtExFld5"
        Me.txtExFld5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld5.Size = New System.Drawing.Size(246, 21)
        Me.txtExFld5.TabIndex = 34
        Me.txtExFld5.Text = ""
        '
        'lblExFld4
        '
        Me.lblExFld4.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld4.Location = New System.Drawing.Point(288, 82)
        Me.lblExFld4.Name = "lblExFld4"
        Me.lblExFld4.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld4.TabIndex = 33
        Me.lblExFld4.Text = "Extra Field 4"
        Me.lblExFld4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblExFld3
        '
        Me.lblExFld3.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld3.Location = New System.Drawing.Point(14, 82)
        Me.lblExFld3.Name = "lblExFld3"
        Me.lblExFld3.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld3.TabIndex = 32
        Me.lblExFld3.Text = "Extra Field 3"
        Me.lblExFld3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtExFld4
        '
        Me.txtExFld4.AcceptsReturn = True
        Me.txtExFld4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExFld4.AutoSize = False
        Me.txtExFld4.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld4.Location = New System.Drawing.Point(288, 108)
        Me.txtExFld4.MaxLength = 50
        Me.txtExFld4.Name = "txtExFld4"
        Me.txtExFld4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld4.Size = New System.Drawing.Size(244, 21)
        Me.txtExFld4.TabIndex = 31
        Me.txtExFld4.Text = ""
        '
        'txtExFld3
        '
        Me.txtExFld3.AcceptsReturn = True
        Me.txtExFld3.AutoSize = False
        Me.txtExFld3.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld3.Location = New System.Drawing.Point(14, 108)
        Me.txtExFld3.MaxLength = 50
        Me.txtExFld3.Name = "txtExFld3"
        Me.txtExFld3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld3.Size = New System.Drawing.Size(246, 21)
        Me.txtExFld3.TabIndex = 30
        Me.txtExFld3.Text = ""
        '
        'lblExFld2
        '
        Me.lblExFld2.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld2.Location = New System.Drawing.Point(288, 18)
        Me.lblExFld2.Name = "lblExFld2"
        Me.lblExFld2.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld2.TabIndex = 29
        Me.lblExFld2.Text = "Extra Field 2"
        Me.lblExFld2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblExFld1
        '
        Me.lblExFld1.BackColor = System.Drawing.Color.Transparent
        Me.lblExFld1.Location = New System.Drawing.Point(14, 18)
        Me.lblExFld1.Name = "lblExFld1"
        Me.lblExFld1.Size = New System.Drawing.Size(246, 18)
        Me.lblExFld1.TabIndex = 28
        Me.lblExFld1.Text = "Extra Field 1"
        Me.lblExFld1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtExFld2
        '
        Me.txtExFld2.AcceptsReturn = True
        Me.txtExFld2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExFld2.AutoSize = False
        Me.txtExFld2.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld2.Location = New System.Drawing.Point(288, 42)
        Me.txtExFld2.MaxLength = 50
        Me.txtExFld2.Name = "txtExFld2"
        Me.txtExFld2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld2.Size = New System.Drawing.Size(244, 21)
        Me.txtExFld2.TabIndex = 27
        Me.txtExFld2.Text = ""
        '
        'txtExFld1
        '
        Me.txtExFld1.AcceptsReturn = True
        Me.txtExFld1.AutoSize = False
        Me.txtExFld1.BackColor = System.Drawing.SystemColors.Window
        Me.txtExFld1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExFld1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExFld1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExFld1.Location = New System.Drawing.Point(14, 42)
        Me.txtExFld1.MaxLength = 50
        Me.txtExFld1.Name = "txtExFld1"
        Me.txtExFld1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExFld1.Size = New System.Drawing.Size(246, 21)
        Me.txtExFld1.TabIndex = 26
        Me.txtExFld1.Text = ""
        '
        'tabLog
        '
        Me.tabLog.BackColor = System.Drawing.SystemColors.Menu
        Me.tabLog.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblNoRecordNotification, Me.cboGridFilter, Me.tbrLog, Me.GridLog})
        Me.tabLog.Location = New System.Drawing.Point(4, 22)
        Me.tabLog.Name = "tabLog"
        Me.tabLog.Size = New System.Drawing.Size(543, 331)
        Me.tabLog.TabIndex = 2
        Me.tabLog.Text = "Log"
        '
        'lblNoRecordNotification
        '
        Me.lblNoRecordNotification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNoRecordNotification.BackColor = System.Drawing.Color.Transparent
        Me.lblNoRecordNotification.Location = New System.Drawing.Point(14, 87)
        Me.lblNoRecordNotification.Name = "lblNoRecordNotification"
        Me.lblNoRecordNotification.Size = New System.Drawing.Size(514, 23)
        Me.lblNoRecordNotification.TabIndex = 4
        Me.lblNoRecordNotification.Text = "There are no items to show in this view."
        Me.lblNoRecordNotification.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboGridFilter
        '
        Me.cboGridFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGridFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGridFilter.Location = New System.Drawing.Point(366, 2)
        Me.cboGridFilter.MaxDropDownItems = 14
        Me.cboGridFilter.Name = "cboGridFilter"
        Me.cboGridFilter.Size = New System.Drawing.Size(174, 21)
        Me.cboGridFilter.TabIndex = 6
        '
        'tbrLog
        '
        Me.tbrLog.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbrLog.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbrBtnNew, Me.tbrBtnOpen, Me.tbrBtnDelete, Me.tbrBtnRefresh})
        Me.tbrLog.Divider = False
        Me.tbrLog.DropDownArrows = True
        Me.tbrLog.ImageList = Me.imgLstTbarLog
        Me.tbrLog.Name = "tbrLog"
        Me.tbrLog.ShowToolTips = True
        Me.tbrLog.Size = New System.Drawing.Size(543, 23)
        Me.tbrLog.TabIndex = 5
        Me.tbrLog.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbrBtnNew
        '
        Me.tbrBtnNew.ImageIndex = 0
        Me.tbrBtnNew.Tag = "Add"
        Me.tbrBtnNew.Text = "Add"
        Me.tbrBtnNew.ToolTipText = "Add a new item"
        '
        'tbrBtnOpen
        '
        Me.tbrBtnOpen.ImageIndex = 2
        Me.tbrBtnOpen.Tag = "Open"
        Me.tbrBtnOpen.Text = "Open"
        Me.tbrBtnOpen.ToolTipText = "Open selected item"
        '
        'tbrBtnDelete
        '
        Me.tbrBtnDelete.ImageIndex = 1
        Me.tbrBtnDelete.Tag = "Delete"
        Me.tbrBtnDelete.Text = " Delete"
        Me.tbrBtnDelete.ToolTipText = "Delete selected item(s)"
        '
        'tbrBtnRefresh
        '
        Me.tbrBtnRefresh.ImageIndex = 3
        Me.tbrBtnRefresh.Tag = "Refresh"
        Me.tbrBtnRefresh.Text = "Refresh"
        Me.tbrBtnRefresh.ToolTipText = "Refresh"
        '
        'imgLstTbarLog
        '
        Me.imgLstTbarLog.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgLstTbarLog.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgLstTbarLog.ImageStream = CType(resources.GetObject("imgLstTbarLog.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstTbarLog.TransparentColor = System.Drawing.Color.Transparent
        '
        'GridLog
        '
        Me.GridLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridLog.BackColor = System.Drawing.SystemColors.Menu
        Me.GridLog.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.GridLog.Location = New System.Drawing.Point(2, 26)
        Me.GridLog.Name = "GridLog"
        Me.GridLog.Size = New System.Drawing.Size(538, 303)
        Me.GridLog.TabIndex = 1
        '
        'lblToolBarDivider_0
        '
        Me.lblToolBarDivider_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblToolBarDivider_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToolBarDivider_0.Location = New System.Drawing.Point(-2, 30)
        Me.lblToolBarDivider_0.Name = "lblToolBarDivider_0"
        Me.lblToolBarDivider_0.Size = New System.Drawing.Size(562, 2)
        Me.lblToolBarDivider_0.TabIndex = 29
        '
        'imgLstTbarFormat
        '
        Me.imgLstTbarFormat.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgLstTbarFormat.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgLstTbarFormat.ImageStream = CType(resources.GetObject("imgLstTbarFormat.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstTbarFormat.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbarFormatting
        '
        Me.tbarFormatting.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbarFormatting.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnBold, Me.btnItalic, Me.btnUnderline, Me.btnStrikeout, Me.Sep1_tbF, Me.btnAlignLeft, Me.btnAlignCentre, Me.btnAlignRight, Me.Sep2_tbF, Me.btnTextColour, Me.Sep3_tbF, Me.btnBullet})
        Me.tbarFormatting.Divider = False
        Me.tbarFormatting.Dock = System.Windows.Forms.DockStyle.None
        Me.tbarFormatting.DropDownArrows = True
        Me.tbarFormatting.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbarFormatting.ImageList = Me.imgLstTbarFormat
        Me.tbarFormatting.Location = New System.Drawing.Point(192, 34)
        Me.tbarFormatting.Name = "tbarFormatting"
        Me.tbarFormatting.ShowToolTips = True
        Me.tbarFormatting.Size = New System.Drawing.Size(319, 23)
        Me.tbarFormatting.TabIndex = 33
        Me.tbarFormatting.Wrappable = False
        '
        'btnBold
        '
        Me.btnBold.ImageIndex = 0
        Me.btnBold.Tag = "Bold"
        Me.btnBold.ToolTipText = "Bold"
        '
        'btnItalic
        '
        Me.btnItalic.ImageIndex = 1
        Me.btnItalic.Tag = "Italic"
        Me.btnItalic.ToolTipText = "Italic"
        '
        'btnUnderline
        '
        Me.btnUnderline.ImageIndex = 2
        Me.btnUnderline.Tag = "Underline"
        Me.btnUnderline.ToolTipText = "Underline"
        '
        'btnStrikeout
        '
        Me.btnStrikeout.ImageIndex = 7
        Me.btnStrikeout.Tag = "Strikeout"
        Me.btnStrikeout.ToolTipText = "Strikethrough"
        '
        'Sep1_tbF
        '
        Me.Sep1_tbF.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnAlignLeft
        '
        Me.btnAlignLeft.ImageIndex = 3
        Me.btnAlignLeft.Tag = "AlignLeft"
        Me.btnAlignLeft.ToolTipText = "Align Left"
        '
        'btnAlignCentre
        '
        Me.btnAlignCentre.ImageIndex = 4
        Me.btnAlignCentre.Tag = "AlignCentre"
        Me.btnAlignCentre.ToolTipText = "Align Centre"
        '
        'btnAlignRight
        '
        Me.btnAlignRight.ImageIndex = 5
        Me.btnAlignRight.Tag = "AlignRight"
        Me.btnAlignRight.ToolTipText = "Align Right"
        '
        'Sep2_tbF
        '
        Me.Sep2_tbF.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnTextColour
        '
        Me.btnTextColour.ImageIndex = 6
        Me.btnTextColour.Tag = "TextColour"
        Me.btnTextColour.ToolTipText = "Font Colour"
        '
        'Sep3_tbF
        '
        Me.Sep3_tbF.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnBullet
        '
        Me.btnBullet.ImageIndex = 8
        Me.btnBullet.Tag = "Bullet"
        Me.btnBullet.ToolTipText = "Bullets"
        '
        'cmbSize
        '
        Me.cmbSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSize.ItemHeight = 13
        Me.cmbSize.Location = New System.Drawing.Point(132, 36)
        Me.cmbSize.MaxDropDownItems = 16
        Me.cmbSize.Name = "cmbSize"
        Me.cmbSize.Size = New System.Drawing.Size(53, 21)
        Me.cmbSize.TabIndex = 35
        '
        'cmbFont
        '
        Me.cmbFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFont.DropDownWidth = 161
        Me.cmbFont.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFont.ItemHeight = 13
        Me.cmbFont.Location = New System.Drawing.Point(6, 36)
        Me.cmbFont.MaxDropDownItems = 22
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.TabIndex = 34
        '
        'lblToolBarDivider_1
        '
        Me.lblToolBarDivider_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblToolBarDivider_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToolBarDivider_1.Location = New System.Drawing.Point(-2, 60)
        Me.lblToolBarDivider_1.Name = "lblToolBarDivider_1"
        Me.lblToolBarDivider_1.Size = New System.Drawing.Size(562, 2)
        Me.lblToolBarDivider_1.TabIndex = 36
        '
        'hlpHelp
        '
        Me.hlpHelp.HelpNamespace = "Filo.chm"
        '
        'frmNotesNew
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(559, 426)
        Me.ContextMenu = Me.CMenuToolbars
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblToolBarDivider_1, Me.cmbSize, Me.cmbFont, Me.tbarFormatting, Me.lblToolBarDivider_0, Me.TabControl1, Me.ToolBar1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmNotesNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmNotesNew"
        Me.TabControl1.ResumeLayout(False)
        Me.tabContactDetails.ResumeLayout(False)
        Me.tabExtraFields.ResumeLayout(False)
        Me.tabLog.ResumeLayout(False)
        CType(Me.GridLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
