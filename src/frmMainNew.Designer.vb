Option Strict Off
Option Explicit On 

Partial Public Class frmMainNew
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
#End Region 
End Class
