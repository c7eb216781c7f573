' Declares the state of the main window form: the controls it holds (a Janus button bar and GridEX
' grid, a toolbar, a status bar, main and context menus, picture boxes and an image list) and the
' private fields its logic shares. The data fields pair an OleDb adapter with a DataSet for the
' grid. Other fields hold references and flags for right-click targets and button-bar drag and
' drop, per-view layout settings, a block of Short settings for address and note fields, and saved
' window bounds. Apart from one constant, each is an instance field, so all of the class's methods
' read and write the same copies. Option Strict On makes every narrowing store into these fields
' explicit.
Option Strict On
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports Janus.Windows.ButtonBar
Imports Janus.Windows.GridEX

Partial Public Class frmMainNew
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Every control here is declared WithEvents, so handlers bound with a Handles clause follow
    ''' the field. Assigning a different control detaches those handlers from the old one and
    ''' attaches them to the new one, and setting the field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents ButtonBar1 As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents tbrBtnDelete As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Unlike the other controls, the grid is Public, so code outside the assembly can reach it
    ''' through a form reference. Narrowing it to Friend would break any such caller.
    ''' </summary>
    Public WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents tbrBtnNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnDial As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents mnuShowHideOrganizer As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents CMBBar_MainFieldNames As System.Windows.Forms.MenuItem
    Friend WithEvents imgOrganizerIcon As System.Windows.Forms.PictureBox
    Friend WithEvents mnuGroupEmail As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents imgCornerIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ImgLstOldTBarIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents CMenuDial As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCardHeader As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCard As System.Windows.Forms.MenuItem
    Friend WithEvents pnlABC As System.Windows.Forms.Panel
    Friend WithEvents mnuList As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFind As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScan As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBackup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRestore As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreateBook As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteBook As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreateGroup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteGroup As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOrderGroup As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSetPassword As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMGridEX_CopyTo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MM_Help As System.Windows.Forms.MenuItem
    Friend WithEvents MM_Tools As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MM_View As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Friend WithEvents MM_File As System.Windows.Forms.MenuItem
    Friend WithEvents CMBBar_Rename As System.Windows.Forms.MenuItem
    Friend WithEvents CMBBar_Protect As System.Windows.Forms.MenuItem
    Friend WithEvents CMenuButtonBar As System.Windows.Forms.ContextMenu
    Friend WithEvents CMenuGridEX As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMGridEX_Print As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMGridEX_Delete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMGridEX_Open As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMGridEX_New As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Components created for the form are added to this container so that they can be disposed
    ''' together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region

    ''' <summary>
    ''' The adapter and the DataSet work as a pair: the adapter's Fill loads rows into the DataSet,
    ''' and its Update writes changed rows back through its commands. Replace the two together so
    ''' the adapter keeps tracking the rows being shown.
    ''' </summary>
    Private mGridAdapter As System.Data.OleDb.OleDbDataAdapter
    Private mGridDataSet As System.Data.DataSet
    Private abrListItem As Janus.Windows.ButtonBar.ButtonBarItem
    Private blnSaveAddressView As Boolean
    Private blnSaveNotesView As Boolean
    Private strDisplayedGroup As String
    Private blnMouseDown As Boolean
    Private mlngRecCount As Integer
    ''' <summary>
    ''' Reference fields such as these start as Nothing until assigned, so any code that reads them
    ''' must allow for that case.
    ''' </summary>
    Private mjbbItemRightClick As Janus.Windows.ButtonBar.ButtonBarItem
    Private mabrGroupRightClick As Janus.Windows.ButtonBar.ButtonBarGroup
    Private mstrGroupOrListItem As String
    Private mstrItemName As String
    ''' <summary>
    ''' The dragged item, the group it came from and the flag below describe one drag. They are
    ''' separate fields, so set and clear them together, or a later drop can see a stale item or
    ''' group.
    ''' </summary>
    Private mitmDragged As Janus.Windows.ButtonBar.ButtonBarItem
    Private mgrpDraggedItemsOriginalGroup As Janus.Windows.ButtonBar.ButtonBarGroup
    Private abrExistingGroup As Janus.Windows.ButtonBar.ButtonBarGroup
    Private mblnItemIsDragged As Boolean
    Private mCopyOrMove As String
    Private mLIElement As Janus.Windows.ButtonBar.ButtonBarItem
    Private blnIsToBeUnloaded As Boolean
    Private GridEXColumnColumn_Resize As Janus.Windows.GridEX.GridEXColumn
    Private mintAddGridView As Integer
    Private mintNotesGridView As Integer
    Private mblnShowCardHeadersInAddView As Boolean
    Private mblnShowCardHeadersInNotesView As Boolean
    ''' <summary>
    ''' These Short fields start at 0 and hold values from -32768 to 32767. Under Option Strict On,
    ''' storing an Integer in one needs an explicit CShort, which throws OverflowException when the
    ''' value is out of range, for example CShort(40000).
    ''' </summary>
    Private mintAdd_Name As Short
    Private mintAdd_Add As Short
    Private mintAdd_City As Short
    Private mintAdd_PCode As Short
    Private mintAdd_Home1 As Short
    Private mintAdd_Home2 As Short
    Private mintAdd_Work1 As Short
    Private mintAdd_Work2 As Short
    Private mintAdd_Mobile As Short
    Private mintAdd_Fax As Short
    Private mintAdd_Email As Short
    Private mintAdd_Web As Short
    Private mintNote_Tile As Short
    Private mintNote_Date As Short
    Private mintNote_Fld1 As Short
    Private mintNote_Fld2 As Short
    Private mintNote_Fld3 As Short
    Private mintNote_Fld4 As Short
    ''' <summary>
    ''' This constant is typed Byte and fixed at compile time, so it widens automatically when
    ''' combined with an Integer, and changing it changes every use at once.
    ''' </summary>
    Private Const CtrlMask As Byte = 8
    Private mblnJustDeleteThem As Boolean
    ''' <summary>
    ''' Public and writable from outside this form. It starts True, so Enter opens the current
    ''' row; the password check clears it for the one Enter that closed its dialog.
    ''' </summary>
    Public mblnAllowDoubleClick As Boolean = True
    ''' <summary>
    ''' Starts as Nothing, so code that reaches the organizer through it must allow for the case
    ''' where it has not been created yet.
    ''' </summary>
    Private movwOrganizer As OrganizerView
    ''' <summary>
    ''' Boolean fields start False, so until these are set the organizer counts as neither the
    ''' current view nor loaded.
    ''' </summary>
    Private mblnCurrentViewIsOrganizer As Boolean
    Private mblnOrganizerIsLoaded As Boolean
    Private m_strCurrentFormTextForContactsNotes As String
    Private m_strCurrentFormTextForOrganizer As String
    ''' <summary>
    ''' Window bounds are kept as Short, while a form's Top, Left, Width and Height are Integer.
    ''' Under Option Strict On each store needs an explicit conversion, and a value beyond 32767 or
    ''' below -32768 overflows.
    ''' </summary>
    Private m_shtTop As Short
    Private m_shtLeft As Short
    Private m_shtWidth As Short
    Private m_shtHeight As Short

End Class
