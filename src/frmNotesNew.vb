' Declares the Windows Forms controls and private state fields of one part of the notes form
' class. The controls are a standard toolbar, a formatting toolbar with font and size combo boxes,
' several context menus, a tab page holding a rich text box, a plain text box and a Janus calendar
' combo. Every control is declared WithEvents, so a method with a Handles clause can bind to its
' events. The private fields after the region hold per-record editing flags, Janus object
' references, short integers, a grid column reference and an OLE DB data adapter, all shared by
' every member of the class.
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DDIALLib
Imports Filo.FiloMainGlobal
Partial Public Class frmNotesNew
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Friend makes this menu item reachable from anywhere in the same assembly, and WithEvents
    ''' lets any method with a Handles clause on it receive its events; both points hold for every
    ''' control in this region.
    ''' </summary>
    Friend WithEvents mnuCMUp_CopyAddress As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This date picker is a Janus CalendarCombo, not the standard Windows Forms DateTimePicker, so
    ''' its properties and events follow the Janus library.
    ''' </summary>
    Friend WithEvents jccDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnFileCab As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep6_tb2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrBtnRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrBtnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents imgLstTbarFormat As System.Windows.Forms.ImageList
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tbrBtnDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents CMenuEdit As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuCMEdit_Undo As System.Windows.Forms.MenuItem
    Friend WithEvents tbrBtnNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMEdit_Cut As System.Windows.Forms.MenuItem
    Friend WithEvents imgLstTbarLog As System.Windows.Forms.ImageList
    Friend WithEvents mnuCMEdit_Copy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMEdit_Paste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMEdit_SelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMEdit_Delete As System.Windows.Forms.MenuItem
    Friend WithEvents CMenuUpButton As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuCMUp_Previous As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCMUp_First As System.Windows.Forms.MenuItem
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
    ''' <summary>
    ''' Separators are declared as ToolBarButton just like the real buttons, so code telling buttons
    ''' apart has to go by reference or style, not by type.
    ''' </summary>
    Friend WithEvents Sep1_tbF As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAlignLeft As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAlignCentre As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAlignRight As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep2_tbF As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnTextColour As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep3_tbF As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCut As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBullet As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabContactDetails As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Because this is a RichTextBox rather than a TextBox, the notes can carry per-selection font,
    ''' colour, alignment and bullet formatting stored as RTF.
    ''' </summary>
    Friend WithEvents txtNotes As System.Windows.Forms.RichTextBox
    Friend WithEvents Sep2 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Unlike txtNotes, this is an ordinary TextBox and holds plain text only.
    ''' </summary>
    Friend WithEvents txtBoxRTFBackGround As System.Windows.Forms.TextBox
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents btnClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSaveClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep1 As System.Windows.Forms.ToolBarButton

#End Region

    'Module leve variables accessable by all subs within form.
    'Used to hold data between 'being edited/setup' and 'any update procedure'
    'Course this form is handling 1 record at a time during editing
    'Search/Detail views use different method of data handling
    'The main form is referect as frmMainForm

    Private frmMainForm As frmMainNew
    ''' <summary>
    ''' Visual Basic initialises Boolean fields to False and Integer fields to 0. A newly created
    ''' form therefore starts with no record marked new or changed, and with a record ID and grid
    ''' row index of 0.
    ''' </summary>
    Private blnNewRecord As Boolean
    Private Char_Renamed As String
    Private blnChanged As Boolean
    Private lngRecordID As Integer
    Private lngGridEXRowIndex As Integer
    Private bChangedByUser As Boolean
    Private mstrState As String 'Holds the state of the form in respect to SEARCHING or EDITING
    Private mblnFormLoaded As Boolean
    Private mblnDoNotFireTextChange As Boolean
    Private mRTFMouseDown As Boolean
    Private mblnShowingSelectionFont As Boolean

    ''' <summary>
    ''' These Janus ButtonBar references start as Nothing, so any use of them before assignment
    ''' needs a check.
    ''' </summary>
    Private mabrParentListItem As Janus.Windows.ButtonBar.ButtonBarItem
    Private mabrParentGroup As Janus.Windows.ButtonBar.ButtonBarGroup

    ''' <summary>
    ''' These fields are declared Short, a 16-bit type, so assigning a value above 32767 raises an
    ''' overflow error.
    ''' </summary>
    Private mshtCW_Type As Short
    Private mshtCW_Date As Short
    Private mshtCW_Desc As Short
    Private mshtCW_Note As Short
    Private mshtCW_Status As Short
    ''' <summary>
    ''' This field holds one Janus GridEX column reference and is Nothing until assigned.
    ''' </summary>
    Private GridEXColumn_Resize As Janus.Windows.GridEX.GridEXColumn
    ''' <summary>
    ''' Because the adapter is a class-level field, the same OleDbDataAdapter instance, once
    ''' assigned, stays available to every method of the form for its lifetime.
    ''' </summary>
    Private mdaLocal As OleDbDataAdapter

    ''' <summary>
    ''' This field starts as False, the default for a Boolean field.
    ''' </summary>
    Private m_blnGridLogIsGrouped As Boolean

End Class
