Option Strict Off
Option Explicit On 

Partial Public Class frmMainNew
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMGridEX_MoveTo As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMGridEX_Catalogue As System.Windows.Forms.MenuItem
	Friend WithEvents hlpMainHelp As System.Windows.Forms.HelpProvider
	Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Friend WithEvents lblCaptionRightCorner As System.Windows.Forms.Label
	Friend WithEvents lblCAptionRightLine As System.Windows.Forms.Label
	Friend WithEvents CMBBar_SetupExtraFields As System.Windows.Forms.MenuItem
	Friend WithEvents pnlRightGridAbcContainer As System.Windows.Forms.Panel
	Friend WithEvents CMBBar_GroupEmail As System.Windows.Forms.MenuItem
    Friend WithEvents cmdABC_YZ As System.Windows.Forms.Button
    Friend WithEvents cmdABC_WX As System.Windows.Forms.Button
    Friend WithEvents CMBBar_SmallIcons As System.Windows.Forms.MenuItem
    Friend WithEvents cmdABC_UV As System.Windows.Forms.Button
    Friend WithEvents cmdABC_T As System.Windows.Forms.Button
    Friend WithEvents cmdABC_S As System.Windows.Forms.Button
    Friend WithEvents CMBBar_LargeIcons As System.Windows.Forms.MenuItem
    Friend WithEvents cmdABC_R As System.Windows.Forms.Button
    Friend WithEvents cmdABC_PQ As System.Windows.Forms.Button
    Friend WithEvents cmdABC_O As System.Windows.Forms.Button
    Friend WithEvents cmdABC_N As System.Windows.Forms.Button
	Friend WithEvents imgLstBBarSmall As System.Windows.Forms.ImageList
    Friend WithEvents cmdABC_M As System.Windows.Forms.Button
    Friend WithEvents cmdABC_KL As System.Windows.Forms.Button
    Friend WithEvents cmdABC_IJ As System.Windows.Forms.Button
	Friend WithEvents imgLstBBarLarge As System.Windows.Forms.ImageList
    Friend WithEvents cmdABC_GH As System.Windows.Forms.Button
    Friend WithEvents cmdABC_EF As System.Windows.Forms.Button
    Friend WithEvents cmdABC_D As System.Windows.Forms.Button
	Friend WithEvents SplitterLeft As System.Windows.Forms.Splitter
    Friend WithEvents cmdABC_C As System.Windows.Forms.Button
    Friend WithEvents cmdABC_B As System.Windows.Forms.Button
    Friend WithEvents cmdABC_A As System.Windows.Forms.Button
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlButtonBar As System.Windows.Forms.Panel
	Friend WithEvents txtDrag As System.Windows.Forms.TextBox
	Friend WithEvents imgNotesIcon As System.Windows.Forms.PictureBox
	Friend WithEvents imgAddIcon As System.Windows.Forms.PictureBox
	Friend WithEvents tbrbtnHelp As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlTbar As System.Windows.Forms.Panel
	Friend WithEvents tbrSep4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrSep1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrSep7 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnPrint As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrSep2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnFind As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrSep3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnOrganizer As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrSep6_tb1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnViewCard As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnViewCardHeader As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrSep5 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnViewList As System.Windows.Forms.ToolBarButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMainNew))
		Me.MainMenu1 = New System.Windows.Forms.MainMenu
		Me.MM_File = New System.Windows.Forms.MenuItem
		Me.mnuNew = New System.Windows.Forms.MenuItem
		Me.mnuDelete = New System.Windows.Forms.MenuItem
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.mnuCreateBook = New System.Windows.Forms.MenuItem
		Me.mnuDeleteBook = New System.Windows.Forms.MenuItem
		Me.MenuItem39 = New System.Windows.Forms.MenuItem
		Me.mnuCreateGroup = New System.Windows.Forms.MenuItem
		Me.mnuDeleteGroup = New System.Windows.Forms.MenuItem
		Me.mnuOrderGroup = New System.Windows.Forms.MenuItem
		Me.MenuItem37 = New System.Windows.Forms.MenuItem
		Me.mnuPrint = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.mnuExit = New System.Windows.Forms.MenuItem
		Me.MM_View = New System.Windows.Forms.MenuItem
		Me.mnuCard = New System.Windows.Forms.MenuItem
		Me.mnuCardHeader = New System.Windows.Forms.MenuItem
		Me.mnuList = New System.Windows.Forms.MenuItem
		Me.MenuItem13 = New System.Windows.Forms.MenuItem
		Me.mnuShowHideOrganizer = New System.Windows.Forms.MenuItem
		Me.MM_Tools = New System.Windows.Forms.MenuItem
		Me.mnuFind = New System.Windows.Forms.MenuItem
		Me.MenuItem25 = New System.Windows.Forms.MenuItem
		Me.mnuScan = New System.Windows.Forms.MenuItem
		Me.mnuGroupEmail = New System.Windows.Forms.MenuItem
		Me.MenuItem24 = New System.Windows.Forms.MenuItem
		Me.mnuBackup = New System.Windows.Forms.MenuItem
		Me.mnuRestore = New System.Windows.Forms.MenuItem
		Me.MenuItem23 = New System.Windows.Forms.MenuItem
		Me.MenuItem20 = New System.Windows.Forms.MenuItem
		Me.mnuSetPassword = New System.Windows.Forms.MenuItem
		Me.MenuItem22 = New System.Windows.Forms.MenuItem
		Me.mnuOptions = New System.Windows.Forms.MenuItem
		Me.MM_Help = New System.Windows.Forms.MenuItem
		Me.mnuHelpContents = New System.Windows.Forms.MenuItem
		Me.MenuItem19 = New System.Windows.Forms.MenuItem
		Me.mnuRegister = New System.Windows.Forms.MenuItem
		Me.mnuAbout = New System.Windows.Forms.MenuItem
		Me.CMenuGridEX = New System.Windows.Forms.ContextMenu
		Me.mnuCMGridEX_Open = New System.Windows.Forms.MenuItem
		Me.mnuCMGridEX_Catalogue = New System.Windows.Forms.MenuItem
		Me.MenuItem6 = New System.Windows.Forms.MenuItem
		Me.mnuCMGridEX_New = New System.Windows.Forms.MenuItem
		Me.mnuCMGridEX_Delete = New System.Windows.Forms.MenuItem
		Me.MenuItem7 = New System.Windows.Forms.MenuItem
		Me.mnuCMGridEX_Print = New System.Windows.Forms.MenuItem
		Me.MenuItem8 = New System.Windows.Forms.MenuItem
		Me.mnuCMGridEX_CopyTo = New System.Windows.Forms.MenuItem
		Me.mnuCMGridEX_MoveTo = New System.Windows.Forms.MenuItem
		Me.CMenuButtonBar = New System.Windows.Forms.ContextMenu
		Me.CMBBar_Rename = New System.Windows.Forms.MenuItem
		Me.MenuItem9 = New System.Windows.Forms.MenuItem
		Me.CMBBar_LargeIcons = New System.Windows.Forms.MenuItem
		Me.CMBBar_SmallIcons = New System.Windows.Forms.MenuItem
		Me.MenuItem10 = New System.Windows.Forms.MenuItem
		Me.CMBBar_MainFieldNames = New System.Windows.Forms.MenuItem
		Me.CMBBar_SetupExtraFields = New System.Windows.Forms.MenuItem
		Me.MenuItem11 = New System.Windows.Forms.MenuItem
		Me.CMBBar_Protect = New System.Windows.Forms.MenuItem
		Me.MenuItem12 = New System.Windows.Forms.MenuItem
		Me.CMBBar_GroupEmail = New System.Windows.Forms.MenuItem
		Me.CMenuDial = New System.Windows.Forms.ContextMenu
		Me.ImgLstOldTBarIcons = New System.Windows.Forms.ImageList(Me.components)
		Me.imgLstBBarSmall = New System.Windows.Forms.ImageList(Me.components)
		Me.imgLstBBarLarge = New System.Windows.Forms.ImageList(Me.components)
		Me.hlpMainHelp = New System.Windows.Forms.HelpProvider
		Me.pnlTbar = New System.Windows.Forms.Panel
		Me.ToolBar = New System.Windows.Forms.ToolBar
		Me.tbrBtnNew = New System.Windows.Forms.ToolBarButton
		Me.tbrSep1 = New System.Windows.Forms.ToolBarButton
		Me.tbrBtnDelete = New System.Windows.Forms.ToolBarButton
		Me.tbrSep2 = New System.Windows.Forms.ToolBarButton
		Me.tbrBtnPrint = New System.Windows.Forms.ToolBarButton
		Me.tbrSep3 = New System.Windows.Forms.ToolBarButton
		Me.tbrBtnFind = New System.Windows.Forms.ToolBarButton
		Me.tbrSep4 = New System.Windows.Forms.ToolBarButton
		Me.btnDial = New System.Windows.Forms.ToolBarButton
		Me.tbrSep5 = New System.Windows.Forms.ToolBarButton
		Me.tbrBtnViewCard = New System.Windows.Forms.ToolBarButton
		Me.tbrBtnViewCardHeader = New System.Windows.Forms.ToolBarButton
		Me.tbrBtnViewList = New System.Windows.Forms.ToolBarButton
		Me.tbrSep6_tb1 = New System.Windows.Forms.ToolBarButton
		Me.tbrBtnOrganizer = New System.Windows.Forms.ToolBarButton
		Me.tbrSep7 = New System.Windows.Forms.ToolBarButton
		Me.tbrbtnHelp = New System.Windows.Forms.ToolBarButton
		Me.StatusBar1 = New System.Windows.Forms.StatusBar
		Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
		Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
		Me.pnlButtonBar = New System.Windows.Forms.Panel
		Me.ButtonBar1 = New Janus.Windows.ButtonBar.ButtonBar
		Me.SplitterLeft = New System.Windows.Forms.Splitter
		Me.lblCaption = New System.Windows.Forms.Label
		Me.lblCAptionRightLine = New System.Windows.Forms.Label
		Me.lblCaptionRightCorner = New System.Windows.Forms.Label
		Me.imgCornerIcon = New System.Windows.Forms.PictureBox
		Me.pnlRightGridAbcContainer = New System.Windows.Forms.Panel
		Me.pnlGrid = New System.Windows.Forms.Panel
		Me.GridEX1 = New Janus.Windows.GridEX.GridEX
		Me.pnlABC = New System.Windows.Forms.Panel
		Me.cmdABC_A = New System.Windows.Forms.Button
		Me.cmdABC_B = New System.Windows.Forms.Button
		Me.cmdABC_C = New System.Windows.Forms.Button
		Me.cmdABC_D = New System.Windows.Forms.Button
		Me.cmdABC_EF = New System.Windows.Forms.Button
		Me.cmdABC_GH = New System.Windows.Forms.Button
		Me.cmdABC_IJ = New System.Windows.Forms.Button
		Me.cmdABC_KL = New System.Windows.Forms.Button
		Me.cmdABC_M = New System.Windows.Forms.Button
		Me.cmdABC_N = New System.Windows.Forms.Button
		Me.cmdABC_O = New System.Windows.Forms.Button
		Me.cmdABC_PQ = New System.Windows.Forms.Button
		Me.cmdABC_R = New System.Windows.Forms.Button
		Me.cmdABC_S = New System.Windows.Forms.Button
		Me.cmdABC_T = New System.Windows.Forms.Button
		Me.cmdABC_UV = New System.Windows.Forms.Button
		Me.cmdABC_WX = New System.Windows.Forms.Button
		Me.cmdABC_YZ = New System.Windows.Forms.Button
		Me.txtDrag = New System.Windows.Forms.TextBox
		Me.imgAddIcon = New System.Windows.Forms.PictureBox
		Me.imgNotesIcon = New System.Windows.Forms.PictureBox
		Me.imgOrganizerIcon = New System.Windows.Forms.PictureBox
		Me.pnlTbar.SuspendLayout()
		CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlButtonBar.SuspendLayout()
		Me.pnlRightGridAbcContainer.SuspendLayout()
		Me.pnlGrid.SuspendLayout()
		CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlABC.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MM_File, Me.MM_View, Me.MM_Tools, Me.MM_Help})
		'
		'MM_File
		'
		Me.MM_File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuDelete, Me.MenuItem1, Me.mnuCreateBook, Me.mnuDeleteBook, Me.MenuItem39, Me.mnuCreateGroup, Me.mnuDeleteGroup, Me.mnuOrderGroup, Me.MenuItem37, Me.mnuPrint, Me.MenuItem2, Me.mnuExit})
		Me.MM_File.Index = 0
		Me.MM_File.Text = "&File"
		'
		'mnuNew
		'
		Me.mnuNew.Index = 0
		Me.mnuNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
		Me.mnuNew.Text = "&New"
		'
		'mnuDelete
		'
		Me.mnuDelete.Index = 1
		Me.mnuDelete.Text = "&Delete"
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 2
		Me.MenuItem1.Text = "-"
		'
		'mnuCreateBook
		'
		Me.mnuCreateBook.Index = 3
		Me.mnuCreateBook.Text = "Create &Book..."
		'
		'mnuDeleteBook
		'
		Me.mnuDeleteBook.Index = 4
		Me.mnuDeleteBook.Text = "D&elete Book..."
		'
		'MenuItem39
		'
		Me.MenuItem39.Index = 5
		Me.MenuItem39.Text = "-"
		'
		'mnuCreateGroup
		'
		Me.mnuCreateGroup.Index = 6
		Me.mnuCreateGroup.Text = "Create &Group..."
		'
		'mnuDeleteGroup
		'
		Me.mnuDeleteGroup.Index = 7
		Me.mnuDeleteGroup.Text = "Delete G&roup..."
		'
		'mnuOrderGroup
		'
		Me.mnuOrderGroup.Index = 8
		Me.mnuOrderGroup.Text = "&Order Groups..."
		'
		'MenuItem37
		'
		Me.MenuItem37.Index = 9
		Me.MenuItem37.Text = "-"
		'
		'mnuPrint
		'
		Me.mnuPrint.Index = 10
		Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
		Me.mnuPrint.Text = "&Print..."
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 11
		Me.MenuItem2.Text = "-"
		'
		'mnuExit
		'
		Me.mnuExit.Index = 12
		Me.mnuExit.Text = "E&xit"
		'
		'MM_View
		'
		Me.MM_View.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCard, Me.mnuCardHeader, Me.mnuList, Me.MenuItem13, Me.mnuShowHideOrganizer})
		Me.MM_View.Index = 1
		Me.MM_View.Text = "&View"
		'
		'mnuCard
		'
		Me.mnuCard.Index = 0
		Me.mnuCard.RadioCheck = True
		Me.mnuCard.Text = "&Cards"
		'
		'mnuCardHeader
		'
		Me.mnuCardHeader.Index = 1
		Me.mnuCardHeader.RadioCheck = True
		Me.mnuCardHeader.Text = "Card &Headers"
		'
		'mnuList
		'
		Me.mnuList.Index = 2
		Me.mnuList.RadioCheck = True
		Me.mnuList.Text = "&List"
		'
		'MenuItem13
		'
		Me.MenuItem13.Index = 3
		Me.MenuItem13.Text = "-"
		'
		'mnuShowHideOrganizer
		'
		Me.mnuShowHideOrganizer.Index = 4
		Me.mnuShowHideOrganizer.Text = "&Organizer"
		'
		'MM_Tools
		'
		Me.MM_Tools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFind, Me.MenuItem25, Me.mnuScan, Me.mnuGroupEmail, Me.MenuItem24, Me.mnuBackup, Me.mnuRestore, Me.MenuItem23, Me.MenuItem20, Me.MenuItem22, Me.mnuOptions})
		Me.MM_Tools.Index = 2
		Me.MM_Tools.Text = "&Tools"
		'
		'mnuFind
		'
		Me.mnuFind.Index = 0
		Me.mnuFind.Shortcut = System.Windows.Forms.Shortcut.CtrlF
		Me.mnuFind.Text = "&Find..."
		'
		'MenuItem25
		'
		Me.MenuItem25.Index = 1
		Me.MenuItem25.Text = "-"
		'
		'mnuScan
		'
		Me.mnuScan.Index = 2
		Me.mnuScan.Text = "&Scan into File Cabinet..."
		'
		'mnuGroupEmail
		'
		Me.mnuGroupEmail.Index = 3
		Me.mnuGroupEmail.Text = "Group &E-mail..."
		'
		'MenuItem24
		'
		Me.MenuItem24.Index = 4
		Me.MenuItem24.Text = "-"
		'
		'mnuBackup
		'
		Me.mnuBackup.Index = 5
		Me.mnuBackup.Text = "&Backup Data File..."
		'
		'mnuRestore
		'
		Me.mnuRestore.Index = 6
		Me.mnuRestore.Text = "&Restore Data File..."
		'
		'MenuItem23
		'
		Me.MenuItem23.Index = 7
		Me.MenuItem23.Text = "-"
		'
		'MenuItem20
		'
		Me.MenuItem20.Index = 8
		Me.MenuItem20.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSetPassword})
		Me.MenuItem20.Text = "&Advanced Tools"
		'
		'mnuSetPassword
		'
		Me.mnuSetPassword.Index = 0
		Me.mnuSetPassword.Text = "Set &Password..."
		'
		'MenuItem22
		'
		Me.MenuItem22.Index = 9
		Me.MenuItem22.Text = "-"
		'
		'mnuOptions
		'
		Me.mnuOptions.Index = 10
		Me.mnuOptions.Text = "&Options..."
		'
		'MM_Help
		'
		Me.MM_Help.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me.MenuItem19, Me.mnuRegister, Me.mnuAbout})
		Me.MM_Help.Index = 3
		Me.MM_Help.Text = "&Help"
		'
		'mnuHelpContents
		'
		Me.mnuHelpContents.Index = 0
		Me.mnuHelpContents.Shortcut = System.Windows.Forms.Shortcut.F1
		Me.mnuHelpContents.Text = "&Contents"
		'
		'MenuItem19
		'
		Me.MenuItem19.Index = 1
		Me.MenuItem19.Text = "-"
		'
		'mnuRegister
		'
		Me.mnuRegister.Index = 2
		Me.mnuRegister.Text = "&Register..."
		'
		'mnuAbout
		'
		Me.mnuAbout.Index = 3
		Me.mnuAbout.Text = "&About " & gstrConstAppName & "..."
		'
		'CMenuGridEX
		'
		Me.CMenuGridEX.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCMGridEX_Open, Me.mnuCMGridEX_Catalogue, Me.MenuItem6, Me.mnuCMGridEX_New, Me.mnuCMGridEX_Delete, Me.MenuItem7, Me.mnuCMGridEX_Print, Me.MenuItem8, Me.mnuCMGridEX_CopyTo, Me.mnuCMGridEX_MoveTo})
		'
		'mnuCMGridEX_Open
		'
		Me.mnuCMGridEX_Open.Index = 0
		Me.mnuCMGridEX_Open.DefaultItem = True
		Me.mnuCMGridEX_Open.Text = "&Open"
		'
		'mnuCMGridEX_Catalogue
		'
		Me.mnuCMGridEX_Catalogue.Index = 1
		Me.mnuCMGridEX_Catalogue.Visible = False
		Me.mnuCMGridEX_Catalogue.Text = "File &Cabinet..."
		'
		'MenuItem6
		'
		Me.MenuItem6.Index = 2
		Me.MenuItem6.Text = "-"
		'
		'mnuCMGridEX_New
		'
		Me.mnuCMGridEX_New.Index = 3
		Me.mnuCMGridEX_New.Text = "&New"
		'
		'mnuCMGridEX_Delete
		'
		Me.mnuCMGridEX_Delete.Index = 4
		Me.mnuCMGridEX_Delete.Text = "&Delete"
		'
		'MenuItem7
		'
		Me.MenuItem7.Index = 5
		Me.MenuItem7.Text = "-"
		'
		'mnuCMGridEX_Print
		'
		Me.mnuCMGridEX_Print.Index = 6
		Me.mnuCMGridEX_Print.Text = "&Print..."
		'
		'MenuItem8
		'
		Me.MenuItem8.Index = 7
		Me.MenuItem8.Text = "-"
		'
		'mnuCMGridEX_CopyTo
		'
		Me.mnuCMGridEX_CopyTo.Index = 8
		Me.mnuCMGridEX_CopyTo.Text = "Cop&y To"
		'
		'mnuCMGridEX_MoveTo
		'
		Me.mnuCMGridEX_MoveTo.Index = 9
		Me.mnuCMGridEX_MoveTo.Text = "&Move To"
		'
		'CMenuButtonBar
		'
		Me.CMenuButtonBar.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMBBar_Rename, Me.MenuItem9, Me.CMBBar_LargeIcons, Me.CMBBar_SmallIcons, Me.MenuItem10, Me.CMBBar_MainFieldNames, Me.CMBBar_SetupExtraFields, Me.MenuItem11, Me.CMBBar_Protect, Me.MenuItem12, Me.CMBBar_GroupEmail})
		'
		'CMBBar_Rename
		'
		Me.CMBBar_Rename.Index = 0
		Me.CMBBar_Rename.Text = "&Rename"
		'
		'MenuItem9
		'
		Me.MenuItem9.Index = 1
		Me.MenuItem9.Text = "-"
		'
		'CMBBar_LargeIcons
		'
		Me.CMBBar_LargeIcons.Index = 2
		Me.CMBBar_LargeIcons.Checked = True
		Me.CMBBar_LargeIcons.RadioCheck = True
		Me.CMBBar_LargeIcons.Text = "&Large Icons"
		'
		'CMBBar_SmallIcons
		'
		Me.CMBBar_SmallIcons.Index = 3
		Me.CMBBar_SmallIcons.RadioCheck = True
		Me.CMBBar_SmallIcons.Text = "&Small Icons"
		'
		'MenuItem10
		'
		Me.MenuItem10.Index = 4
		Me.MenuItem10.Text = "-"
		'
		'CMBBar_MainFieldNames
		'
		Me.CMBBar_MainFieldNames.Index = 5
		Me.CMBBar_MainFieldNames.Text = "&Main Field Names..."
		'
		'CMBBar_SetupExtraFields
		'
		Me.CMBBar_SetupExtraFields.Index = 6
		Me.CMBBar_SetupExtraFields.Text = "Set up &Extra Fields..."
		'
		'MenuItem11
		'
		Me.MenuItem11.Index = 7
		Me.MenuItem11.Text = "-"
		'
		'CMBBar_Protect
		'
		Me.CMBBar_Protect.Index = 8
		Me.CMBBar_Protect.Text = "&Protect..."
		'
		'MenuItem12
		'
		Me.MenuItem12.Index = 9
		Me.MenuItem12.Text = "-"
		'
		'CMBBar_GroupEmail
		'
		Me.CMBBar_GroupEmail.Index = 10
		Me.CMBBar_GroupEmail.Text = "&Group E-mail..."
		'
		'CMenuDial
		'
		'Filled with the current record's numbers by FillTelephoneNumbersMenu.
		'
		'ImgLstOldTBarIcons
		'
		Me.ImgLstOldTBarIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
		Me.ImgLstOldTBarIcons.ImageSize = New System.Drawing.Size(16, 16)
		Me.ImgLstOldTBarIcons.ImageStream = CType(resources.GetObject("ImgLstOldTBarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImgLstOldTBarIcons.TransparentColor = System.Drawing.Color.Transparent
		'
		'imgLstBBarSmall
		'
		Me.imgLstBBarSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
		Me.imgLstBBarSmall.ImageSize = New System.Drawing.Size(16, 16)
		Me.imgLstBBarSmall.ImageStream = CType(resources.GetObject("imgLstBBarSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imgLstBBarSmall.TransparentColor = System.Drawing.Color.Transparent
		'
		'imgLstBBarLarge
		'
		Me.imgLstBBarLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
		Me.imgLstBBarLarge.ImageSize = New System.Drawing.Size(32, 32)
		Me.imgLstBBarLarge.ImageStream = CType(resources.GetObject("imgLstBBarLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imgLstBBarLarge.TransparentColor = System.Drawing.Color.Transparent
		'
		'hlpMainHelp
		'
		Me.hlpMainHelp.HelpNamespace = "Filo.chm"
		'
		'pnlTbar
		'
		Me.pnlTbar.Controls.Add(Me.ToolBar)
		Me.pnlTbar.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlTbar.Location = New System.Drawing.Point(0, 0)
		Me.pnlTbar.Name = "pnlTbar"
		Me.pnlTbar.Size = New System.Drawing.Size(792, 28)
		Me.pnlTbar.TabIndex = 0
		'
		'ToolBar
		'
		Me.ToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbrBtnNew, Me.tbrSep1, Me.tbrBtnDelete, Me.tbrSep2, Me.tbrBtnPrint, Me.tbrSep3, Me.tbrBtnFind, Me.tbrSep4, Me.btnDial, Me.tbrSep5, Me.tbrBtnViewCard, Me.tbrBtnViewCardHeader, Me.tbrBtnViewList, Me.tbrSep6_tb1, Me.tbrBtnOrganizer, Me.tbrSep7, Me.tbrbtnHelp})
		Me.ToolBar.Divider = False
		Me.ToolBar.DropDownArrows = True
		Me.ToolBar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ToolBar.ImageList = Me.ImgLstOldTBarIcons
		Me.ToolBar.Location = New System.Drawing.Point(0, 0)
		Me.ToolBar.Name = "ToolBar"
		Me.ToolBar.ShowToolTips = True
		Me.ToolBar.Size = New System.Drawing.Size(792, 26)
		Me.ToolBar.TabIndex = 0
		Me.ToolBar.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
		Me.ToolBar.Wrappable = False
		'
		'tbrBtnNew
		'
		Me.tbrBtnNew.ImageIndex = 0
		Me.tbrBtnNew.Tag = "New"
		Me.tbrBtnNew.Text = "New"
		Me.tbrBtnNew.ToolTipText = "New"
		'
		'tbrSep1
		'
		Me.tbrSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbrBtnDelete
		'
		Me.tbrBtnDelete.ImageIndex = 1
		Me.tbrBtnDelete.Tag = "Delete"
		Me.tbrBtnDelete.Text = "Delete"
		Me.tbrBtnDelete.ToolTipText = "Delete"
		'
		'tbrSep2
		'
		Me.tbrSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbrBtnPrint
		'
		Me.tbrBtnPrint.ImageIndex = 2
		Me.tbrBtnPrint.Tag = "Print"
		Me.tbrBtnPrint.Text = "Print"
		Me.tbrBtnPrint.ToolTipText = "Print"
		'
		'tbrSep3
		'
		Me.tbrSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbrBtnFind
		'
		Me.tbrBtnFind.ImageIndex = 3
		Me.tbrBtnFind.Tag = "Find"
		Me.tbrBtnFind.Text = "Find"
		Me.tbrBtnFind.ToolTipText = "Find"
		'
		'tbrSep4
		'
		Me.tbrSep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'btnDial
		'
		Me.btnDial.DropDownMenu = Me.CMenuDial
		Me.btnDial.ImageIndex = 4
		Me.btnDial.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
		Me.btnDial.Tag = "Dial"
		Me.btnDial.Text = "Dial"
		Me.btnDial.ToolTipText = "Dial"
		'
		'tbrSep5
		'
		Me.tbrSep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbrBtnViewCard
		'
		Me.tbrBtnViewCard.ImageIndex = 5
		Me.tbrBtnViewCard.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbrBtnViewCard.Tag = "ViewCard"
		Me.tbrBtnViewCard.Text = "Cards"
		Me.tbrBtnViewCard.ToolTipText = "Card view"
		'
		'tbrBtnViewCardHeader
		'
		Me.tbrBtnViewCardHeader.ImageIndex = 6
		Me.tbrBtnViewCardHeader.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbrBtnViewCardHeader.Tag = "ViewCardHeader"
		Me.tbrBtnViewCardHeader.Text = "Card Headers"
		Me.tbrBtnViewCardHeader.ToolTipText = "Card view with headers only"
		'
		'tbrBtnViewList
		'
		Me.tbrBtnViewList.ImageIndex = 7
		Me.tbrBtnViewList.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.tbrBtnViewList.Tag = "ViewList"
		Me.tbrBtnViewList.Text = "List"
		Me.tbrBtnViewList.ToolTipText = "List view"
		'
		'tbrSep6_tb1
		'
		Me.tbrSep6_tb1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbrBtnOrganizer
		'
		Me.tbrBtnOrganizer.ImageIndex = 8
		Me.tbrBtnOrganizer.Tag = "Organizer"
		Me.tbrBtnOrganizer.Text = "Organizer"
		Me.tbrBtnOrganizer.ToolTipText = "Organizer"
		'
		'tbrSep7
		'
		Me.tbrSep7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'tbrbtnHelp
		'
		Me.tbrbtnHelp.Tag = "Help"
		Me.tbrbtnHelp.Text = "Help"
		Me.tbrbtnHelp.ToolTipText = "Help"
		'
		'StatusBar1
		'
		Me.StatusBar1.Location = New System.Drawing.Point(0, 531)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
		Me.StatusBar1.ShowPanels = True
		Me.StatusBar1.Size = New System.Drawing.Size(792, 22)
		Me.StatusBar1.TabIndex = 5
		'
		'StatusBarPanel1
		'
		'Panel 0: today's date and time.
		Me.StatusBarPanel1.Width = 260
		'
		'StatusBarPanel2
		'
		'Panel 1: the number of items in the open book.
		Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.StatusBarPanel2.Width = 512
		'
		'pnlButtonBar
		'
		Me.pnlButtonBar.Controls.Add(Me.ButtonBar1)
		Me.pnlButtonBar.Dock = System.Windows.Forms.DockStyle.Left
		Me.pnlButtonBar.Location = New System.Drawing.Point(0, 28)
		Me.pnlButtonBar.Name = "pnlButtonBar"
		Me.pnlButtonBar.Size = New System.Drawing.Size(160, 503)
		Me.pnlButtonBar.TabIndex = 1
		'
		'ButtonBar1
		'
		Me.ButtonBar1.AllowDrop = True
		Me.ButtonBar1.ContextMenu = Me.CMenuButtonBar
		Me.ButtonBar1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ButtonBar1.LargeImageList = Me.imgLstBBarLarge
		Me.ButtonBar1.Location = New System.Drawing.Point(0, 0)
		Me.ButtonBar1.Name = "ButtonBar1"
		Me.ButtonBar1.Size = New System.Drawing.Size(160, 503)
		Me.ButtonBar1.SmallImageList = Me.imgLstBBarSmall
		Me.ButtonBar1.TabIndex = 0
		'
		'SplitterLeft
		'
		Me.SplitterLeft.Location = New System.Drawing.Point(160, 28)
		Me.SplitterLeft.MinSize = 60
		Me.SplitterLeft.Name = "SplitterLeft"
		Me.SplitterLeft.Size = New System.Drawing.Size(4, 503)
		Me.SplitterLeft.TabIndex = 2
		Me.SplitterLeft.TabStop = False
		'
		'lblCaption
		'
		Me.lblCaption.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblCaption.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCaption.ForeColor = System.Drawing.Color.White
		Me.lblCaption.Location = New System.Drawing.Point(164, 28)
		Me.lblCaption.Name = "lblCaption"
		Me.lblCaption.Size = New System.Drawing.Size(628, 30)
		Me.lblCaption.TabIndex = 3
		Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblCaption.UseMnemonic = False
		'
		'lblCAptionRightLine
		'
		Me.lblCAptionRightLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblCAptionRightLine.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.lblCAptionRightLine.Location = New System.Drawing.Point(757, 28)
		Me.lblCAptionRightLine.Name = "lblCAptionRightLine"
		Me.lblCAptionRightLine.Size = New System.Drawing.Size(1, 30)
		Me.lblCAptionRightLine.TabIndex = 7
		'
		'lblCaptionRightCorner
		'
		Me.lblCaptionRightCorner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblCaptionRightCorner.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblCaptionRightCorner.Location = New System.Drawing.Point(758, 28)
		Me.lblCaptionRightCorner.Name = "lblCaptionRightCorner"
		Me.lblCaptionRightCorner.Size = New System.Drawing.Size(34, 30)
		Me.lblCaptionRightCorner.TabIndex = 8
		'
		'imgCornerIcon
		'
		Me.imgCornerIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.imgCornerIcon.BackColor = System.Drawing.SystemColors.ControlDark
		Me.imgCornerIcon.Location = New System.Drawing.Point(763, 31)
		Me.imgCornerIcon.Name = "imgCornerIcon"
		Me.imgCornerIcon.Size = New System.Drawing.Size(24, 24)
		Me.imgCornerIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.imgCornerIcon.TabIndex = 9
		Me.imgCornerIcon.TabStop = False
		'
		'pnlRightGridAbcContainer
		'
		Me.pnlRightGridAbcContainer.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlGrid, Me.pnlABC})
		Me.pnlRightGridAbcContainer.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlRightGridAbcContainer.Location = New System.Drawing.Point(164, 58)
		Me.pnlRightGridAbcContainer.Name = "pnlRightGridAbcContainer"
		Me.pnlRightGridAbcContainer.Size = New System.Drawing.Size(628, 473)
		Me.pnlRightGridAbcContainer.TabIndex = 4
		'
		'pnlGrid
		'
		Me.pnlGrid.Controls.Add(Me.GridEX1)
		Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlGrid.Location = New System.Drawing.Point(0, 0)
		Me.pnlGrid.Name = "pnlGrid"
		Me.pnlGrid.Size = New System.Drawing.Size(594, 473)
		Me.pnlGrid.TabIndex = 0
		'
		'GridEX1
		'
		Me.GridEX1.BackColor = System.Drawing.SystemColors.Window
		Me.GridEX1.ContextMenu = Me.CMenuGridEX
		Me.GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GridEX1.Location = New System.Drawing.Point(0, 0)
		Me.GridEX1.Name = "GridEX1"
		Me.GridEX1.Size = New System.Drawing.Size(594, 473)
		Me.GridEX1.TabIndex = 0
		'
		'pnlABC
		'
		'The letter buttons are docked to the top in reverse order, so A is at the top.
		Me.pnlABC.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdABC_YZ, Me.cmdABC_WX, Me.cmdABC_UV, Me.cmdABC_T, Me.cmdABC_S, Me.cmdABC_R, Me.cmdABC_PQ, Me.cmdABC_O, Me.cmdABC_N, Me.cmdABC_M, Me.cmdABC_KL, Me.cmdABC_IJ, Me.cmdABC_GH, Me.cmdABC_EF, Me.cmdABC_D, Me.cmdABC_C, Me.cmdABC_B, Me.cmdABC_A})
		Me.pnlABC.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnlABC.Location = New System.Drawing.Point(594, 0)
		Me.pnlABC.Name = "pnlABC"
		Me.pnlABC.Size = New System.Drawing.Size(34, 473)
		Me.pnlABC.TabIndex = 1
		'
		'cmdABC_A
		'
		Me.cmdABC_A.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_A.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_A.Location = New System.Drawing.Point(0, 0)
		Me.cmdABC_A.Name = "cmdABC_A"
		Me.cmdABC_A.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_A.TabIndex = 0
		Me.cmdABC_A.TabStop = False
		Me.cmdABC_A.Text = "A"
		Me.cmdABC_A.UseMnemonic = False
		'
		'cmdABC_B
		'
		Me.cmdABC_B.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_B.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_B.Location = New System.Drawing.Point(0, 24)
		Me.cmdABC_B.Name = "cmdABC_B"
		Me.cmdABC_B.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_B.TabIndex = 1
		Me.cmdABC_B.TabStop = False
		Me.cmdABC_B.Text = "B"
		Me.cmdABC_B.UseMnemonic = False
		'
		'cmdABC_C
		'
		Me.cmdABC_C.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_C.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_C.Location = New System.Drawing.Point(0, 48)
		Me.cmdABC_C.Name = "cmdABC_C"
		Me.cmdABC_C.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_C.TabIndex = 2
		Me.cmdABC_C.TabStop = False
		Me.cmdABC_C.Text = "C"
		Me.cmdABC_C.UseMnemonic = False
		'
		'cmdABC_D
		'
		Me.cmdABC_D.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_D.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_D.Location = New System.Drawing.Point(0, 72)
		Me.cmdABC_D.Name = "cmdABC_D"
		Me.cmdABC_D.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_D.TabIndex = 3
		Me.cmdABC_D.TabStop = False
		Me.cmdABC_D.Text = "D"
		Me.cmdABC_D.UseMnemonic = False
		'
		'cmdABC_EF
		'
		Me.cmdABC_EF.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_EF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_EF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_EF.Location = New System.Drawing.Point(0, 96)
		Me.cmdABC_EF.Name = "cmdABC_EF"
		Me.cmdABC_EF.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_EF.TabIndex = 4
		Me.cmdABC_EF.TabStop = False
		Me.cmdABC_EF.Text = "EF"
		Me.cmdABC_EF.UseMnemonic = False
		'
		'cmdABC_GH
		'
		Me.cmdABC_GH.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_GH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_GH.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_GH.Location = New System.Drawing.Point(0, 120)
		Me.cmdABC_GH.Name = "cmdABC_GH"
		Me.cmdABC_GH.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_GH.TabIndex = 5
		Me.cmdABC_GH.TabStop = False
		Me.cmdABC_GH.Text = "GH"
		Me.cmdABC_GH.UseMnemonic = False
		'
		'cmdABC_IJ
		'
		Me.cmdABC_IJ.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_IJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_IJ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_IJ.Location = New System.Drawing.Point(0, 144)
		Me.cmdABC_IJ.Name = "cmdABC_IJ"
		Me.cmdABC_IJ.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_IJ.TabIndex = 6
		Me.cmdABC_IJ.TabStop = False
		Me.cmdABC_IJ.Text = "IJ"
		Me.cmdABC_IJ.UseMnemonic = False
		'
		'cmdABC_KL
		'
		Me.cmdABC_KL.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_KL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_KL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_KL.Location = New System.Drawing.Point(0, 168)
		Me.cmdABC_KL.Name = "cmdABC_KL"
		Me.cmdABC_KL.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_KL.TabIndex = 7
		Me.cmdABC_KL.TabStop = False
		Me.cmdABC_KL.Text = "KL"
		Me.cmdABC_KL.UseMnemonic = False
		'
		'cmdABC_M
		'
		Me.cmdABC_M.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_M.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_M.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_M.Location = New System.Drawing.Point(0, 192)
		Me.cmdABC_M.Name = "cmdABC_M"
		Me.cmdABC_M.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_M.TabIndex = 8
		Me.cmdABC_M.TabStop = False
		Me.cmdABC_M.Text = "M"
		Me.cmdABC_M.UseMnemonic = False
		'
		'cmdABC_N
		'
		Me.cmdABC_N.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_N.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_N.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_N.Location = New System.Drawing.Point(0, 216)
		Me.cmdABC_N.Name = "cmdABC_N"
		Me.cmdABC_N.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_N.TabIndex = 9
		Me.cmdABC_N.TabStop = False
		Me.cmdABC_N.Text = "N"
		Me.cmdABC_N.UseMnemonic = False
		'
		'cmdABC_O
		'
		Me.cmdABC_O.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_O.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_O.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_O.Location = New System.Drawing.Point(0, 240)
		Me.cmdABC_O.Name = "cmdABC_O"
		Me.cmdABC_O.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_O.TabIndex = 10
		Me.cmdABC_O.TabStop = False
		Me.cmdABC_O.Text = "O"
		Me.cmdABC_O.UseMnemonic = False
		'
		'cmdABC_PQ
		'
		Me.cmdABC_PQ.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_PQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_PQ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_PQ.Location = New System.Drawing.Point(0, 264)
		Me.cmdABC_PQ.Name = "cmdABC_PQ"
		Me.cmdABC_PQ.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_PQ.TabIndex = 11
		Me.cmdABC_PQ.TabStop = False
		Me.cmdABC_PQ.Text = "PQ"
		Me.cmdABC_PQ.UseMnemonic = False
		'
		'cmdABC_R
		'
		Me.cmdABC_R.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_R.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_R.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_R.Location = New System.Drawing.Point(0, 288)
		Me.cmdABC_R.Name = "cmdABC_R"
		Me.cmdABC_R.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_R.TabIndex = 12
		Me.cmdABC_R.TabStop = False
		Me.cmdABC_R.Text = "R"
		Me.cmdABC_R.UseMnemonic = False
		'
		'cmdABC_S
		'
		Me.cmdABC_S.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_S.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_S.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_S.Location = New System.Drawing.Point(0, 312)
		Me.cmdABC_S.Name = "cmdABC_S"
		Me.cmdABC_S.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_S.TabIndex = 13
		Me.cmdABC_S.TabStop = False
		Me.cmdABC_S.Text = "S"
		Me.cmdABC_S.UseMnemonic = False
		'
		'cmdABC_T
		'
		Me.cmdABC_T.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_T.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_T.Location = New System.Drawing.Point(0, 336)
		Me.cmdABC_T.Name = "cmdABC_T"
		Me.cmdABC_T.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_T.TabIndex = 14
		Me.cmdABC_T.TabStop = False
		Me.cmdABC_T.Text = "T"
		Me.cmdABC_T.UseMnemonic = False
		'
		'cmdABC_UV
		'
		Me.cmdABC_UV.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_UV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_UV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_UV.Location = New System.Drawing.Point(0, 360)
		Me.cmdABC_UV.Name = "cmdABC_UV"
		Me.cmdABC_UV.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_UV.TabIndex = 15
		Me.cmdABC_UV.TabStop = False
		Me.cmdABC_UV.Text = "UV"
		Me.cmdABC_UV.UseMnemonic = False
		'
		'cmdABC_WX
		'
		Me.cmdABC_WX.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_WX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_WX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_WX.Location = New System.Drawing.Point(0, 384)
		Me.cmdABC_WX.Name = "cmdABC_WX"
		Me.cmdABC_WX.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_WX.TabIndex = 16
		Me.cmdABC_WX.TabStop = False
		Me.cmdABC_WX.Text = "WX"
		Me.cmdABC_WX.UseMnemonic = False
		'
		'cmdABC_YZ
		'
		Me.cmdABC_YZ.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdABC_YZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdABC_YZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdABC_YZ.Location = New System.Drawing.Point(0, 408)
		Me.cmdABC_YZ.Name = "cmdABC_YZ"
		Me.cmdABC_YZ.Size = New System.Drawing.Size(34, 24)
		Me.cmdABC_YZ.TabIndex = 17
		Me.cmdABC_YZ.TabStop = False
		Me.cmdABC_YZ.Text = "YZ"
		Me.cmdABC_YZ.UseMnemonic = False
		'
		'txtDrag
		'
		'Hidden; the source of the drag that starts when grid rows are dragged to the button bar.
		Me.txtDrag.Location = New System.Drawing.Point(172, 66)
		Me.txtDrag.Name = "txtDrag"
		Me.txtDrag.Size = New System.Drawing.Size(20, 20)
		Me.txtDrag.TabIndex = 10
		Me.txtDrag.TabStop = False
		Me.txtDrag.Visible = False
		'
		'imgAddIcon
		'
		'Hidden; the source of the caption's corner icon for each kind of view.
		Me.imgAddIcon.Location = New System.Drawing.Point(204, 66)
		Me.imgAddIcon.Name = "imgAddIcon"
		Me.imgAddIcon.Size = New System.Drawing.Size(24, 24)
		Me.imgAddIcon.TabIndex = 11
		Me.imgAddIcon.TabStop = False
		Me.imgAddIcon.Visible = False
		'
		'imgNotesIcon
		'
		Me.imgNotesIcon.Location = New System.Drawing.Point(234, 66)
		Me.imgNotesIcon.Name = "imgNotesIcon"
		Me.imgNotesIcon.Size = New System.Drawing.Size(24, 24)
		Me.imgNotesIcon.TabIndex = 12
		Me.imgNotesIcon.TabStop = False
		Me.imgNotesIcon.Visible = False
		'
		'imgOrganizerIcon
		'
		Me.imgOrganizerIcon.Location = New System.Drawing.Point(264, 66)
		Me.imgOrganizerIcon.Name = "imgOrganizerIcon"
		Me.imgOrganizerIcon.Size = New System.Drawing.Size(24, 24)
		Me.imgOrganizerIcon.TabIndex = 13
		Me.imgOrganizerIcon.TabStop = False
		Me.imgOrganizerIcon.Visible = False
		'
		'frmMainNew
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(792, 553)
		'Docked controls are laid out from the end of this list: the status bar, the toolbar, the
		'button bar, the splitter, the caption and then the grid and letter buttons filling the rest.
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.imgCornerIcon, Me.lblCAptionRightLine, Me.lblCaptionRightCorner, Me.txtDrag, Me.imgAddIcon, Me.imgNotesIcon, Me.imgOrganizerIcon, Me.pnlRightGridAbcContainer, Me.lblCaption, Me.SplitterLeft, Me.pnlButtonBar, Me.pnlTbar, Me.StatusBar1})
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Menu = Me.MainMenu1
		Me.Name = "frmMainNew"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = gstrConstAppName
		Me.pnlTbar.ResumeLayout(False)
		CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlButtonBar.ResumeLayout(False)
		Me.pnlRightGridAbcContainer.ResumeLayout(False)
		Me.pnlGrid.ResumeLayout(False)
		CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlABC.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
