' Declares the controls and private state of a Windows Forms window. The controls are a standard
' toolbar, a formatting toolbar, context menus, tab pages, a Janus GridEX grid and a RichTextBox.
' Every control field is declared WithEvents, so handlers can attach to it through Handles
' clauses. The state fields are flags, IDs, column widths and an OLE DB data adapter. Option
' Strict Off permits late binding and implicit narrowing conversions in this class, and Option
' Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On
Partial Public Class frmAddressNew
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Assigning a new object to a WithEvents field detaches Handles-bound handlers from the old
	''' object and attaches them to the new one, and assigning Nothing detaches them.
	''' </summary>
	Friend WithEvents Sep6_tb3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnMoreAdd As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnFileCab As System.Windows.Forms.ToolBarButton
	Friend WithEvents Sep6_tb2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnRefresh As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnHelp As System.Windows.Forms.ToolBarButton
	Friend WithEvents Sep5 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnOpen As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnDelete As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnDown As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrBtnNew As System.Windows.Forms.ToolBarButton
	Friend WithEvents imgLstTbarLog As System.Windows.Forms.ImageList
	Friend WithEvents btnUp As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrLog As System.Windows.Forms.ToolBar
	Friend WithEvents Sep4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents lblNoRecordNotification As System.Windows.Forms.Label
	Friend WithEvents cboGridFilter As System.Windows.Forms.ComboBox
	''' <summary>
	''' A Janus GridEX grid control, so its members come from the Janus GridEX library rather than
	''' from the standard DataGrid.
	''' </summary>
	Friend WithEvents GridLog As Janus.Windows.GridEX.GridEX
	Friend WithEvents btnDial As System.Windows.Forms.ToolBarButton
	Friend WithEvents tabLog As System.Windows.Forms.TabPage
	Friend WithEvents Sep6_tb1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tabExtraFields As System.Windows.Forms.TabPage
	Friend WithEvents btnUndo As System.Windows.Forms.ToolBarButton
	Friend WithEvents Sep3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents mnuCMEdit_Undo As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMEdit_Cut As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMEdit_Copy As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMEdit_Paste As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMEdit_SelectAll As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMEdit_Delete As System.Windows.Forms.MenuItem
	''' <summary>
	''' These are the classic ContextMenu and MenuItem types, not ContextMenuStrip, so a menu is
	''' shown through its Show method or a control's ContextMenu property.
	''' </summary>
	Friend WithEvents CMenuUpButton As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuCMUp_Previous As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMUp_First As System.Windows.Forms.MenuItem
	Friend WithEvents btnPaste As System.Windows.Forms.ToolBarButton
	Friend WithEvents CMenuToolbars As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuCMTbars_Standard As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMTbars_Formatting As System.Windows.Forms.MenuItem
	Friend WithEvents CMenuDial As System.Windows.Forms.ContextMenu
	Friend WithEvents CMenuDownButton As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuCMDown_Next As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCMDown_Last As System.Windows.Forms.MenuItem
	Friend WithEvents CMenuCopy As System.Windows.Forms.ContextMenu
	Friend WithEvents cmbSize As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFont As System.Windows.Forms.ComboBox
	Friend WithEvents tbarFormatting As System.Windows.Forms.ToolBar
	Friend WithEvents btnBold As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnItalic As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnUnderline As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnStrikeout As System.Windows.Forms.ToolBarButton
	Friend WithEvents Sep1_tbF As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnAlignLeft As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnAlignCentre As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnAlignRight As System.Windows.Forms.ToolBarButton
	Friend WithEvents Sep2_tbF As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnTextColour As System.Windows.Forms.ToolBarButton
	Friend WithEvents Sep3_tbF As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnBullet As System.Windows.Forms.ToolBarButton
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents tabContactDetails As System.Windows.Forms.TabPage
	''' <summary>
	''' A RichTextBox keeps its content as RTF, so the formatting toolbar's font, style, alignment
	''' and colour settings can be applied to the current selection.
	''' </summary>
	Friend WithEvents txtNotes As System.Windows.Forms.RichTextBox
	Friend WithEvents txtBoxRTFBackGround As System.Windows.Forms.TextBox
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents btnClose As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnSaveClose As System.Windows.Forms.ToolBarButton
	Friend WithEvents Sep6 As System.Windows.Forms.ToolBarButton
	Friend WithEvents Sep1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
	Friend WithEvents Sep2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnCut As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' Despite the trailing comment, this field holds a reference to a frmMainNew form instance,
	''' not a name string, and it is Nothing until assigned.
	''' </summary>
	Private frmMainForm As frmMainNew 'The Main Form Name
	
	
	''' <summary>
	''' Boolean fields start as False and Integer fields start as 0 until they are assigned.
	''' </summary>
	Private blnNewRecord As Boolean
	''' <summary>
	''' A String that starts as Nothing, not an empty string, so code reading it before assignment
	''' must allow for Nothing.
	''' </summary>
	Private Char_Renamed As String
	Private blnChanged As Boolean
	''' <summary>
	''' Integer here is 32-bit, despite the lng prefix, so values above 2147483647 overflow.
	''' </summary>
	Private lngRecordID As Integer
	Private lngGridEXRowIndex As Integer
	
	Private bChangedByUser As Boolean
    ''' <summary>
    ''' Starts as Nothing until a state value is assigned.
    ''' </summary>
    Private mstrState As String 'Handles the state of the form

    ''' <summary>
    ''' These three flags start as False.
    ''' </summary>
    Private mblnFormLoaded As Boolean
    Private mRTFMouseDown As Boolean
    Private mblnShowingSelectionFont As Boolean


    'Form components
    Private mabrParentListItem As Janus.Windows.ButtonBar.ButtonBarItem
    ''' <summary>
    ''' Janus ButtonBar types; both fields are Nothing until assigned.
    ''' </summary>
    Private mabrParentGroup As Janus.Windows.ButtonBar.ButtonBarGroup

    'Date time pickers

    Private mshtCW_Type As Short 'The column width
    ''' <summary>
    ''' Short fields hold widths from -32768 to 32767 and start at 0.
    ''' </summary>
    Private mshtCW_Date As Short 'The column width
    Private mshtCW_Desc As Short 'The column width
    Private mshtCW_Note As Short 'The column width
    Private mshtCW_Status As Short 'The column width

	''' <summary>
	''' A single GridEXColumn reference, which is Nothing until assigned.
	''' </summary>
	Private GridEXColumn_Resize As Janus.Windows.GridEX.GridEXColumn


    ''' <summary>
    ''' An OleDb data adapter moves rows between an OLE DB source and a DataSet through Fill and
    ''' Update, and it is Nothing until created.
    ''' </summary>
    Private mdaLocal As OleDb.OleDbDataAdapter
End Class
