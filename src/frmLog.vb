' Edits a single activity-log entry that belongs either to an address record or to a notes record.
' It reads and writes the entry in ActivityLog_Addresses when ShowWhat is "Contact" and in
' ActivityLog_References otherwise. On load the type list is filled from ActivityLog_Types before
' ShowItem fills the controls, either from the stored row whose MeID equals RecordID or with
' defaults for a new entry. Previous and Next move the matching parent form's GridLog and reload
' from its current row, so that parent must be set first. User edits are tracked through
' mblnChangedByUser and mstrState, and closing with a non-empty state offers to save through
' SaveRecord.
Option Explicit On 

Imports Janus.Windows.GridEX
Imports System.Data.OleDb

Public Class frmLog
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' The Closing event is wired by AddHandler rather than by a Handles clause. Every close passes
	''' through frmLog_Closing, including the Close calls from the toolbar and the Escape key.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		AddHandler MyBase.Closing, AddressOf frmLog_Closing
	End Sub

    ''' <summary>
    ''' Used when ShowWhat is "Contact": its GridLog drives navigation and its RecordID becomes
    ''' ParentID on insert.
    ''' </summary>
    Private mfrmParentAddressForm As frmAddressNew
    ''' <summary>
    ''' Used for any ShowWhat other than "Contact", in the same two roles as the address parent.
    ''' </summary>
    Private mfrmParentNotesForm As frmNotesNew
    ''' <summary>
    ''' "Contact" selects the address table and parent; every other value, including Nothing,
    ''' selects the references table and notes parent.
    ''' </summary>
    Private mstrShowWhat As String
    Private mblnNewRecord As Boolean
    ''' <summary>
    ''' MeID of the shown entry; ShowItem loads by it and the UPDATE targets it, while an insert
    ''' ignores it.
    ''' </summary>
    Private mlngRecordID As Integer
    Private mlngGridEXRowIndex As Integer
    ''' <summary>
    ''' Set just before a change the user caused, so the next TextChanged or TextBoxChangeEvent
    ''' counts it as an edit; reset straight afterwards.
    ''' </summary>
    Private mblnChangedByUser As Boolean
    ''' <summary>
    ''' Empty means nothing unsaved. TextBoxChangeEvent sets "BeingEdited", and any non-empty value,
    ''' such as "BeingAdded" set through State, makes closing offer a save.
    ''' </summary>
    Private mstrState As String
    ''' <summary>
    ''' False while controls are filled by code, so programmatic changes are not taken as edits.
    ''' </summary>
    Private mblnFormLoaded As Boolean

    Public WriteOnly Property ParentAddressForm() As frmAddressNew
        Set(ByVal Value As frmAddressNew)
            mfrmParentAddressForm = Value
        End Set
    End Property

    Public WriteOnly Property ParentNotesForm() As frmNotesNew
        Set(ByVal Value As frmNotesNew)
            mfrmParentNotesForm = Value
        End Set
    End Property

    Public Property ShowWhat() As String
        Get
            Return mstrShowWhat
        End Get
        Set(ByVal Value As String)
            mstrShowWhat = Value
        End Set
    End Property

    Public Property State() As String
        Get
            Return mstrState
        End Get
        Set(ByVal Value As String)
            mstrState = Value
        End Set
    End Property

    Public Property RecordID() As Integer
        Get
            Return mlngRecordID
        End Get
        Set(ByVal Value As Integer)
            mlngRecordID = Value
        End Set
    End Property

    Public Property GridEXRowIndex() As Integer
        Get
            Return mlngGridEXRowIndex
        End Get
        Set(ByVal Value As Integer)
            mlngGridEXRowIndex = Value
        End Set
    End Property

    Public Property NewRecord() As Boolean
        Get
            Return mblnNewRecord
        End Get
        Set(ByVal Value As Boolean)
            mblnNewRecord = Value
        End Set
    End Property

    Private Sub frmLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillComboType()
        ShowItem()
        ' Set only after ShowItem, because its combo selections raise SelectedIndexChanged, which
        ' must not mark the entry as edited.
        mblnFormLoaded = True
    End Sub

    Private Sub frmLog_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnTypes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTypes.Click
        Dim f As New frmLogTypes
        f.ShowDialog(Me)
        f.Dispose()
        ' Refilled after the types dialog so added or renamed types appear; FillComboType keeps
        ' the current type selected if it still exists.
        FillComboType()
    End Sub

#Region " Toolbar event Procedures "
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Toolbar Style Procedures      '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub tbrMain_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbrMain.ButtonClick
        Dim ev As IDataObject
        Dim objTextBox As String

        Select Case e.Button.Tag

            Case "Close"                    'Close Form
                ' Cancel is only the starting result. If the Closing handler saves pending edits,
                ' it switches the result to OK.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()

            Case "SaveClose"               'First save record, then close form
                ' On failure the form stays open with its edits intact; on success mstrState is
                ' already empty, so Closing does not prompt again.
                If SaveRecord() = False Then
                    MsgBox("The record could not be saved. Please try again later.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()

            Case "Cut"
                'If Me.ActiveControl is textbox then exit
                If TypeOf (Me.ActiveControl) Is TextBox Then
                    'this proc copies any selected text in the ActiveControl to the clipboard
                    OwnCutToClipboard()
                    ' Cut has already raised TextChanged while the flag was still False, so that
                    ' event ignored it; the flag is set only around this explicit call.
                    mblnChangedByUser = True
                    TextBoxChangeEvent()
                    mblnChangedByUser = False
                End If

                Exit Sub

            Case "Copy"
                If TypeOf (Me.ActiveControl) Is TextBox Then
                    'this proc copies any selected text in the ActiveControl to the clipboard
                    OwnCopyToClipboard()
                End If

                Exit Sub

            Case "Paste"
                ' Only text on the clipboard is pasted, and only into a TextBox; anything else
                ' leaves the form untouched.
                ev = Clipboard.GetDataObject
                If ev.GetDataPresent(DataFormats.Text) Then
                    If TypeOf (Me.ActiveControl) Is TextBox Then
                        CType(Me.ActiveControl, TextBox).Paste()
                        mblnChangedByUser = True
                        TextBoxChangeEvent()
                        mblnChangedByUser = False
                    End If
                End If

                Exit Sub

            Case "Undo"
                ' Undo is applied only to the two named text boxes and does not change mstrState.
                objTextBox = Me.ActiveControl.Name
                Select Case objTextBox
                    Case "txtDesc"
                        txtDesc.Undo()
                    Case "txtNotes"
                        txtNotes.Undo()
                End Select
            Case "Up"
                OwnbtnPreviousClick()

            Case "Down"
                OwnbtnNextClick()

            Case "Help"
                ' The help file is looked up relative to gstrPath, opened at the "logs" keyword.
                Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "logs")
        End Select

    End Sub

    Private Sub OwnbtnNextClick()
        Try
            If mstrShowWhat = "Contact" Then
                With mfrmParentAddressForm
                    ' Moves the selection in the parent's grid, then reads the new current row
                    ' index and its MeID, so this form and the grid stay on the same entry.
                    .GridLog.MoveNext()
                    mlngGridEXRowIndex = .GridLog.Row
                    mlngRecordID = CType(.GridLog.GetValue(.GridLog.RootTable.Columns("MeID")), Integer)
                End With
            Else
                With mfrmParentNotesForm
                    .GridLog.MoveNext()
                    mlngGridEXRowIndex = .GridLog.Row
                    mlngRecordID = CType(.GridLog.GetValue(.GridLog.RootTable.Columns("MeID")), Integer)
                End With
            End If

            ' Cleared around the reload so the combo changes made by ShowItem are not counted as
            ' user edits.
            mblnFormLoaded = False
            ShowItem()
            mblnFormLoaded = True

        Catch ex As Exception
            HandleException(ex, False)
        End Try
    End Sub

    Private Sub OwnbtnPreviousClick()
        Try
            If mstrShowWhat = "Contact" Then
                With mfrmParentAddressForm
                    ' Mirror of OwnbtnNextClick, moving backwards through the parent's grid.
                    .GridLog.MovePrevious()
                    mlngGridEXRowIndex = .GridLog.Row
                    mlngRecordID = CType(.GridLog.GetValue(.GridLog.RootTable.Columns("MeID")), Integer)
                End With
            Else
                With mfrmParentNotesForm
                    .GridLog.MovePrevious()
                    mlngGridEXRowIndex = .GridLog.Row
                    mlngRecordID = CType(.GridLog.GetValue(.GridLog.RootTable.Columns("MeID")), Integer)
                End With
            End If

            mblnFormLoaded = False
            ShowItem()
            mblnFormLoaded = True

        Catch ex As Exception
            HandleException(ex, False)
        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Checks if address or note from parent and retrieves Log data     '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub ShowItem()
        Dim dadData As OleDbDataAdapter
        Dim sbSQL As String
        Dim dstData As New DataSet
        Dim intIndex As Short

        Try
            ' An existing entry is read back from its table; a new one gets defaults and cannot be
            ' navigated away from.
            If mblnNewRecord = False Then

                'Fill Log
                If mstrShowWhat = "Contact" Then
                    sbSQL = "SELECT * FROM [ActivityLog_Addresses] WHERE [MeID] = ?"
                    dadData = New OleDbDataAdapter(sbSQL, gstrConString)
                    ' OLE DB binds "?" placeholders by position, so the parameter name here is
                    ' only a label.
                    dadData.SelectCommand.Parameters.Add("@MeID", OleDbType.Integer).Value = mlngRecordID
                    dadData.Fill(dstData)
                Else
                    sbSQL = "SELECT * FROM [ActivityLog_References] WHERE [MeID] = ?"
                    dadData = New OleDbDataAdapter(sbSQL, gstrConString)
                    dadData.SelectCommand.Parameters.Add("@MeID", OleDbType.Integer).Value = mlngRecordID
                    dadData.Fill(dstData)
                End If

                ' When no row matches MeID, the controls keep whatever values they already held.
                If dstData.Tables(0).Rows.Count > 0 Then
                    CalendarCombo.Value = CType(dstData.Tables(0).Rows(0)("DateTime"), Date)
                    txtDesc.Text = "" & dstData.Tables(0).Rows(0)("Description")
                    txtNotes.Text = "" & dstData.Tables(0).Rows(0)("Note")

                    'Find item index in combobox
                    intIndex = CShort(cboType.FindStringExact(CType(dstData.Tables(0).Rows(0)("Type"), String)))

                    If intIndex < 0 Then
                        cboType.SelectedIndex = 0
                    Else
                        cboType.SelectedIndex = CInt(intIndex)
                    End If

                    ' Status is stored as the cboStatus index, the same value SaveRecord writes. A
                    ' null status leaves the combo as it was.
                    If Not dstData.Tables(0).Rows(0)("Status") Is DBNull.Value Then
                        cboStatus.SelectedIndex = CType(dstData.Tables(0).Rows(0)("status"), Integer)
                    End If
                End If

            Else
                Me.Text = "New Log Item"

                ' A new entry defaults to the type "Log" when it exists, otherwise to the first
                ' type in alphabetical order.
                intIndex = CShort(cboType.FindStringExact("Log"))

                If intIndex < 0 Then
                    cboType.SelectedIndex = 0
                Else
                    cboType.SelectedIndex = CInt(intIndex)
                End If

                CalendarCombo.Value = Today

                cboStatus.SelectedIndex = 0

                'Disable Previous/Next buttons
                With tbrMain
                    .Buttons(9).Enabled = False
                    .Buttons(10).Enabled = False
                End With

            End If

            ' Setting cboType above raised SelectedIndexChanged, which sets this flag. Clearing it
            ' stops the next TextChanged from being taken as a user edit.
            mblnChangedByUser = False

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            ' dadData is never assigned on the new-record path, so the Nothing check keeps Finally
            ' from failing there.
            If Not dstData Is Nothing Then dstData.Dispose()
            If Not dadData Is Nothing Then dadData.Dispose()
        End Try
    End Sub

#End Region

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Places types in combobox                '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub FillComboType()
        Dim cmdData As OleDbCommand
        Dim conData As OleDbConnection
        Dim dtrData As OleDbDataReader
        Dim strSQL As String
        Dim strCurrent As String

        Try
            conData = New OleDbConnection(gstrConString)
            conData.Open()

            strSQL = "SELECT * FROM ActivityLog_Types ORDER BY [Desc] ASC"
            cmdData = New OleDbCommand(strSQL, conData)
            dtrData = cmdData.ExecuteReader

            ' The selected text is saved before Clear so the same type can be re-selected by name
            ' after the reload.
            strCurrent = cboType.Text

            cboType.Items.Clear()

            Do Until Not dtrData.Read()

                cboType.Items.Add(dtrData("Desc") & "")
            Loop

            ' The inner Try absorbs the error from selecting index 0 when ActivityLog_Types is
            ' empty, leaving the combo with no selection.
            Try
                cboType.SelectedIndex = cboType.FindStringExact(strCurrent)
                If cboType.SelectedIndex = -1 Then cboType.SelectedIndex = 0
            Catch
            End Try

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If Not dtrData Is Nothing Then dtrData.Close()
            If Not conData Is Nothing Then
                If conData.State = ConnectionState.Open Then
                    conData.Close()
                    conData.Dispose()
                End If
            End If
        End Try
    End Sub

    Private Sub frmLog_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Save and Close has already saved; any other way out offers to save unsaved edits.
        If mstrState <> "" Then
            ' SaveRecord empties mstrState only after a successful write, so the check below tells
            ' whether the entry was saved during the close.
            e.Cancel = KeepOpenForChanges(AddressOf SaveRecord)
            ' Saved here, the entry is shown again in the parent's log, as after Save and Close.
            If mstrState = "" Then Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Function SaveRecord() As Boolean
        Dim cmdData As OleDbCommand
        Dim conData As New OleDbConnection(gstrConString)
        Dim strSQL As String
        Dim lngParentID As Long

        Try
            ' Any failure below goes to HandleException and falls out of the function, which then
            ' returns this False.
            SaveRecord = False

            'Open data connection
            conData.Open()

            'Updating Log
            If mblnNewRecord = False Then
                'Update
                If mstrShowWhat = "Contact" Then
                    strSQL = "UPDATE [ActivityLog_Addresses] SET "
                Else
                    strSQL = "UPDATE [ActivityLog_References] SET "
                End If

                ' The parameters must be added in the same order as the placeholders, with MeID
                ' last for the WHERE clause.
                strSQL = strSQL & "[Type] = ?, [DateTime] = ?, [Description] = ?, [Note] = ?, [Status] = ?" & _
                                  " WHERE [MeID] = ?"

                cmdData = New OleDbCommand(strSQL, conData)
                cmdData.Parameters.Add("@Type", OleDbType.VarWChar).Value = cboType.Text
                cmdData.Parameters.Add("@DateTime", OleDbType.Date).Value = CalendarCombo.Value
                cmdData.Parameters.Add("@Description", OleDbType.VarWChar).Value = txtDesc.Text
                cmdData.Parameters.Add("@Note", OleDbType.LongVarWChar).Value = txtNotes.Text
                ' The status index is written as stored, so the order of cboStatus items defines
                ' what each stored number means.
                cmdData.Parameters.Add("@Status", OleDbType.Integer).Value = cboStatus.SelectedIndex
                cmdData.Parameters.Add("@MeID", OleDbType.Integer).Value = mlngRecordID
                cmdData.ExecuteNonQuery()
            Else
                'Insert
                If mstrShowWhat = "Contact" Then
                    strSQL = "INSERT INTO [ActivityLog_Addresses] ("
                    ' The parent's own RecordID links the new entry to its address or note record.
                    lngParentID = mfrmParentAddressForm.RecordID
                Else
                    strSQL = "INSERT INTO [ActivityLog_References] ("
                    lngParentID = mfrmParentNotesForm.RecordID
                End If

                strSQL = strSQL & "[ParentID], [Type], [DateTime], [Description], [Note], [Status]"

                strSQL = strSQL & ") VALUES (?, ?, ?, ?, ?, ?"

                strSQL = strSQL & ")"

                cmdData = New OleDbCommand(strSQL, conData)
                cmdData.Parameters.Add("@ParentID", OleDbType.Integer).Value = lngParentID
                cmdData.Parameters.Add("@Type", OleDbType.VarWChar).Value = cboType.Text
                cmdData.Parameters.Add("@DateTime", OleDbType.Date).Value = CalendarCombo.Value
                cmdData.Parameters.Add("@Description", OleDbType.VarWChar).Value = txtDesc.Text
                cmdData.Parameters.Add("@Note", OleDbType.LongVarWChar).Value = txtNotes.Text
                cmdData.Parameters.Add("@Status", OleDbType.Integer).Value = cboStatus.SelectedIndex
                cmdData.ExecuteNonQuery()
            End If

            ' Clearing the state marks the entry as saved, which stops the Closing handler from
            ' prompting.
            mstrState = ""
            Return True

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If Not cmdData Is Nothing Then cmdData.Dispose()
            If Not conData Is Nothing Then
                If conData.State = ConnectionState.Open Then
                    conData.Close()
                    conData.Dispose()
                End If
            End If

        End Try
    End Function

    Private Sub TextBoxChangeEvent()
        ' Runs its body once per editing session. After the first user change the state is
        ' "BeingEdited" and later calls return at once, as they do for "BeingAdded" or during a
        ' programmatic load.
        If mblnChangedByUser = False Or mstrState = "BeingAdded" Or State = "BeingEdited" Or mblnFormLoaded = False Then Exit Sub

        mstrState = "BeingEdited"

        'Disable Previous/Next buttons
        With tbrMain
            ' Navigation is blocked once edits are pending, so moving to another grid row cannot
            ' discard them unsaved.
            .Buttons(9).Enabled = False
            .Buttons(10).Enabled = False
        End With

        mblnChangedByUser = False
    End Sub

    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesc.KeyPress, txtNotes.KeyPress
        ' Fires before TextChanged for typed characters, so the resulting TextChanged is treated
        ' as the user's edit.
        mblnChangedByUser = True
    End Sub

    Private Sub txtBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc.KeyUp, txtNotes.KeyUp
        ' Delete raises no KeyPress, so it is handled here after the text has already changed.
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            mblnChangedByUser = True
            TextBoxChangeEvent()
            mblnChangedByUser = False
        End If
    End Sub

    Private Sub txtBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDesc.MouseDown, txtNotes.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' Marks a change that follows a right-click, such as one made through the text box's
            ' context menu, as the user's.
            mblnChangedByUser = True
        End If
    End Sub

    Private Sub txtBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged, txtNotes.TextChanged
        If mblnChangedByUser = False Then Exit Sub
        TextBoxChangeEvent()
        mblnChangedByUser = False
    End Sub

    ''' <summary>
    ''' Every index change is treated as user-made; TextBoxChangeEvent itself ignores the ones that
    ''' happen while the form is loading or already edited.
    ''' </summary>
    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        mblnChangedByUser = True
        TextBoxChangeEvent()

    End Sub

    Private Sub OwnCutToClipboard()
        Dim strObject As String

        ' Cut is dispatched by control name, so a text box not listed here is left unchanged.
        strObject = Me.ActiveControl.Name

        Select Case strObject
            Case "txtDesc"
                txtDesc.Cut()
            Case "txtNotes"
                txtNotes.Cut()
        End Select
    End Sub

    Private Sub OwnCopyToClipboard()
        Dim strObject As String

        ' Same name-based dispatch as OwnCutToClipboard; copying changes no text, so no edit is
        ' recorded.
        strObject = Me.ActiveControl.Name

        Select Case strObject
            Case "txtDesc"
                txtDesc.Copy()
            Case "txtNotes"
                txtNotes.Copy()
        End Select
    End Sub
End Class
