' Lists, edits, adds and deletes the extra address records in the MoreAddresses table that belong
' to one parent contact, whose ID is set by LoadUp. Each list entry holds a name, then 110 spaces,
' then the record's MeID. The selection and delete handlers read that ID back from character 100
' onward to fetch or remove the row. A user edit in any text box puts the form into an editing
' state, which locks the list and Add/Delete until Save or Cancel calls EnableButtons, and the
' Closing handler refuses to close while that state is active. Each database step opens and closes
' its own OleDb connection built from gstrConString.
Option Strict Off
Option Explicit On 
Imports System.Data.OleDb
Public Class frmSubContacts
    Inherits System.Windows.Forms.Form

    Dim blnChanged As Boolean
    ''' <summary>
    ''' The parent contact's ID passed to LoadUp; it filters the list query and is written as
    ''' ContactsID on every insert.
    ''' </summary>
    Dim mlngParentRecordID As Integer
    ''' <summary>
    ''' ID of the record currently shown in the text boxes; set on selection or after an insert,
    ''' used as the UPDATE key and to reselect the saved row.
    ''' </summary>
    Dim mlngRecordID As Integer
    ''' <summary>
    ''' Set only by key presses, the right mouse button or the Delete key, so that text assigned by
    ''' code does not start editing state.
    ''' </summary>
    Dim bChangedByUser As Boolean
    ''' <summary>
    ''' Empty when idle, "BeingAdded" after Add, "BeingEdited" after a user change; either non-empty
    ''' value blocks closing.
    ''' </summary>
    Dim mstrState As String
    ''' <summary>
    ''' Stays False until Load, so selection changes raised while LoadUp fills the list before the
    ''' form shows do not query the database.
    ''' </summary>
    Dim mblnFormLoaded As Boolean
    ''' <summary>
    ''' Chooses between INSERT and UPDATE when SaveRecord is called from the Save button.
    ''' </summary>
    Dim mblnNewRecord As Boolean
    ''' <summary>
    ''' One-shot flag set by Cancel to keep the dialog open; the Closing handler clears it after
    ''' using it.
    ''' </summary>
    Dim mblnDoNotClose As Boolean

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Private Sub frmSubContacts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '==================================================================
        'This sub is called when the form loads.
        '==================================================================

        mblnFormLoaded = True
        ' Going through -1 guarantees SelectedIndexChanged fires for item 0, and with
        ' mblnFormLoaded now True the first record's fields are loaded.
        If lstNames.Items.Count > 0 Then
            lstNames.SelectedIndex = -1
            lstNames.SelectedIndex = 0
        Else
            ' With no records there is nothing to delete.
            btnDelete.Enabled = False
        End If
        ' Save becomes enabled only through DisableButtons once editing starts.
        btnSave.Enabled = False
    End Sub
    Private Sub frmSubContacts_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If mstrState = "BeingAdded" Or mstrState = "BeingEdited" Or mblnDoNotClose Then
            e.Cancel = True
            ' Cleared so that the next close request, with state idle, goes through.
            mblnDoNotClose = False
        End If
    End Sub
    ''' <summary>
    ''' Sets the parent ID and refills the list; it is called before the form is shown and again
    ''' after Save and Delete with an empty name, which keeps the current caption.
    ''' </summary>
    Public Sub LoadUp(ByVal intRecID As Integer, ByVal strContactName As String)
        '--------------------------------------------------------------------------
        'Purpose: loads up requested children's names, and enables/disables buttons.
        '--------------------------------------------------------------------------

        Dim rsAddr As OleDbDataReader
        Dim cmdAddr As OleDbCommand
        Dim strSQLString As String
        Dim gdbsDBase As OleDbConnection

        Try
            mlngParentRecordID = intRecID

            If strContactName <> "" Then
                Me.Text = "Additional Addresses - " & strContactName
            End If

            gdbsDBase = New OleDbConnection(gstrConString)
            gdbsDBase.Open()
            strSQLString = "SELECT [MeID], [Name] FROM [MoreAddresses] " & _
            "WHERE [ContactsID] = " & mlngParentRecordID

            cmdAddr = New OleDbCommand(strSQLString, gdbsDBase)
            rsAddr = cmdAddr.ExecuteReader

            'Clear list before loading up.
            lstNames.Items.Clear()

            'Show additional names of selected contact's record.
            While rsAddr.Read()
                ' For example "Home" plus 110 spaces plus "42" puts the ID at positions 115 and
                ' 116, so Mid from 100 returns spaces then "42", which Trim and CInt turn into 42;
                ' position 100 lies in the padding while the name is shorter than 100 characters.
                lstNames.Items.Add(rsAddr("Name") & _
                Space(110) & CStr(rsAddr("MeID")))
            End While

        Catch ex As Exception
            ' The list keeps whatever rows were added before the failure.
            HandleException(ex, True)

        Finally
            ' The reader is closed before its connection.
            If Not rsAddr Is Nothing Then rsAddr.Close()
            If Not gdbsDBase Is Nothing Then
                If gdbsDBase.State = ConnectionState.Open Then
                    gdbsDBase.Close()
                    gdbsDBase.Dispose()
                End If
            End If

            Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the name check and the SQL both succeed; on success it resets the
    ''' edit state and, for inserts, stores the new row's ID in mlngRecordID so the caller can
    ''' reselect it.
    ''' </summary>
    Private Function SaveRecord(ByVal blnNewRecord As Boolean) As Boolean
        '----------------------------------------------------------------------------
        'purpose: update changes or save new record if it is a new record.
        '----------------------------------------------------------------------------


        Dim strSQLString, strHTTP As String
        Dim cmdInsert As OleDbCommand
        Dim gdbsDBase As New OleDbConnection(gstrConString)

        Try

            ' False is the default result, so the early exit and any exception both report
            ' failure.
            SaveRecord = False

            ' A blank name is rejected before a connection is opened; the caller then shows its
            ' own failure message as well.
            If Trim(txtName.Text) = "" Then
                MsgBox("Please type a title before you save.", MsgBoxStyle.Information)
                Exit Function
            End If

            strHTTP = IIf(Trim(txtWeb.Text) = "http://", "", txtWeb.Text)
            gdbsDBase.Open()

            If blnNewRecord = False Then
                'Update record.
                strSQLString = "UPDATE [MoreAddresses] " & _
                "SET [Name] = ?, " & _
                "[Address] = ?, " & _
                "[PhoneHome1] = ?, " & _
                "[PhoneHome2] = ?, " & _
                "[PhoneWork1] = ?, " & _
                "[PhoneWork2] = ?, " & _
                "[Mobile] = ?, " & _
                "[Fax] = ?, " & _
                "[Email] = ?, " & _
                "[Web] = ? "
                ' The record key is appended as a number, while the ten field values are
                ' positional parameters.
                strSQLString = strSQLString & _
                "WHERE [MoreAddresses].[MeID] = " & mlngRecordID

                cmdInsert = New OleDbCommand(strSQLString, gdbsDBase)
                ' Both statements list the ten columns in the same order, so one parameter routine
                ' serves each.
                AddFieldParameters(cmdInsert, strHTTP)
                cmdInsert.ExecuteNonQuery()
            Else
                'Save record to database
                strSQLString = "INSERT INTO [MoreAddresses] ([Name], [Address], " & _
                "[PhoneHome1], [PhoneHome2], " & _
                "[PhoneWork1], [PhoneWork2], " & _
                "[Mobile], [Fax], [Email], [Web], [ContactsID]) " & _
                "VALUES (?, ?, " & _
                "?, ?, " & _
                "?, ?, " & _
                "?, ?, " & _
                "?, ?, " & _
                mlngParentRecordID & ")"

                cmdInsert = New OleDbCommand(strSQLString, gdbsDBase)
                AddFieldParameters(cmdInsert, strHTTP)
                cmdInsert.ExecuteNonQuery()

                ' The new row's ID is read as the largest MeID in the whole table.
                strSQLString = "SELECT Max([MeID]) AS MaxMeID FROM [MoreAddresses]"
                Dim cmdMax As OleDbCommand = New OleDbCommand(strSQLString, gdbsDBase)
                Dim rsMax As OleDbDataReader = cmdMax.ExecuteReader()
                While rsMax.Read()
                    mlngRecordID = rsMax("MaxMeID")
                End While

            End If

            ' The buttons are restored afterwards by btnSave_Click through EnableButtons.
            mstrState = ""
            mblnNewRecord = False
            SaveRecord = True

        Catch ex As Exception
            HandleException(ex, True)

        Finally
            ' Runs on both success and failure, so the command and connection are released either
            ' way.
            If Not (cmdInsert Is Nothing) Then
                cmdInsert.Dispose()
            End If
            If Not gdbsDBase Is Nothing Then
                If gdbsDBase.State = ConnectionState.Open Then
                    gdbsDBase.Close()
                    gdbsDBase.Dispose()
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' OleDb binds ? placeholders by position, not name, so these names are only labels and the
    ''' order of the calls must match the column order in both SQL statements.
    ''' </summary>
    Private Sub AddFieldParameters(ByVal cmdSave As OleDbCommand, ByVal strHTTP As String)
        'Adds the field values in the order of the placeholders.
        cmdSave.Parameters.AddWithValue("@Name", txtName.Text)
        cmdSave.Parameters.AddWithValue("@Address", txtAddress.Text)
        cmdSave.Parameters.AddWithValue("@PhoneHome1", txtDial_0.Text)
        cmdSave.Parameters.AddWithValue("@PhoneHome2", txtDial_1.Text)
        cmdSave.Parameters.AddWithValue("@PhoneWork1", txtDial_2.Text)
        cmdSave.Parameters.AddWithValue("@PhoneWork2", txtDial_3.Text)
        cmdSave.Parameters.AddWithValue("@Mobile", txtDial_4.Text)
        cmdSave.Parameters.AddWithValue("@Fax", txtFax.Text)
        cmdSave.Parameters.AddWithValue("@Email", txtEmail.Text)
        cmdSave.Parameters.AddWithValue("@Web", strHTTP)
    End Sub
    ''' <summary>
    ''' Enters editing state once per edit session; later changes return early because the state is
    ''' already set, and the user flag is consumed either way.
    ''' </summary>
    Private Sub TextBoxChangeEvent()
        'disable buttons
        If bChangedByUser = False _
        Or mstrState = "BeingAdded" Or mstrState = "BeingEdited" Then Exit Sub
        mstrState = "BeingEdited"
        DisableButtons()
        bChangedByUser = False
    End Sub
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail.KeyPress, txtWeb.KeyPress, txtName.KeyPress, txtDial_4.KeyPress, txtDial_3.KeyPress, txtDial_2.KeyPress, txtDial_1.KeyPress, txtDial_0.KeyPress, txtAddress.KeyPress, txtFax.KeyPress
        'Turn on changed-state.
        bChangedByUser = True
    End Sub
    ''' <summary>
    ''' The Delete key raises no KeyPress, so it is handled here by calling TextBoxChangeEvent
    ''' directly.
    ''' </summary>
    Private Sub txtBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyUp, txtWeb.KeyUp, txtName.KeyUp, txtDial_4.KeyUp, txtDial_3.KeyUp, txtDial_2.KeyUp, txtDial_1.KeyUp, txtDial_0.KeyUp, txtAddress.KeyUp, txtFax.KeyUp
        'Required for: cut, copy, paste, delete
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub
    ''' <summary>
    ''' A right-click marks the next change as the user's, so a cut, paste or delete from the
    ''' context menu that raises TextChanged enters editing state.
    ''' </summary>
    Private Sub txtBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtEmail.MouseDown, txtWeb.MouseDown, txtName.MouseDown, txtDial_4.MouseDown, txtDial_3.MouseDown, txtDial_2.MouseDown, txtDial_1.MouseDown, txtDial_0.MouseDown, txtAddress.MouseDown, txtFax.MouseDown
        'Required for: cut, copy, paste, delete.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            bChangedByUser = True
        End If
    End Sub
    Private Sub txtBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged, txtWeb.TextChanged, txtName.TextChanged, txtDial_4.TextChanged, txtDial_3.TextChanged, txtDial_2.TextChanged, txtDial_1.TextChanged, txtDial_0.TextChanged, txtAddress.TextChanged, txtFax.TextChanged
        ' Text assigned by code, such as loading a record or clearing on Add, leaves the flag
        ' False and ends here.
        If bChangedByUser = False Then Exit Sub

        TextBoxChangeEvent()
        ' Cleared so the next change made by code is not taken as a user edit.
        bChangedByUser = False
    End Sub
    ''' <summary>
    ''' Locks navigation while editing, and removes the form's CancelButton so Esc no longer acts on
    ''' the Close/Cancel button.
    ''' </summary>
    Private Sub DisableButtons()
        'purpose: disables certain command buttons
        btnSave.Enabled = True
        btnDelete.Enabled = False
        btnAdd.Enabled = False
        btnClose.Text = "Cancel"
        Me.CancelButton = Nothing
        lstNames.Enabled = False
    End Sub
    ''' <summary>
    ''' Returns the form to the idle state, resets every edit flag and restores Esc as the Close
    ''' button.
    ''' </summary>
    Private Sub EnableButtons()
        'purpose: Enables certain command buttons.
        btnSave.Enabled = False
        btnDelete.Enabled = True
        btnAdd.Enabled = True
        btnClose.Text = "Close"
        Me.CancelButton = btnClose
        mstrState = ""
        mblnNewRecord = False
        bChangedByUser = False
        lstNames.Enabled = True
    End Sub
    ''' <summary>
    ''' The state is set before the boxes are cleared; clearing does not set bChangedByUser, so no
    ''' TextChanged handler starts an edit session.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        '-------------------------------------------------------------------------
        'purpose: Initiate add new mode.
        '-------------------------------------------------------------------------


        mstrState = "BeingAdded"
        mblnNewRecord = True
        DisableButtons()

        'clear forms
        txtName.Text = ""
        txtAddress.Text = ""
        txtDial_0.Text = ""
        txtDial_1.Text = ""
        txtDial_2.Text = ""
        txtDial_3.Text = ""
        txtDial_4.Text = ""
        txtFax.Text = ""
        txtEmail.Text = ""
        txtWeb.Text = ""

        txtName.Focus()

    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        'purpose: to save the edited (updated) record or new record.
        If SaveRecord(mblnNewRecord) = False Then
            MsgBox("The record could not be saved. Please try again later.", MsgBoxStyle.Exclamation)
            ' The fields stay in edit mode for another try.
            Exit Sub
        Else
            ' The list is refilled because the name may have changed, then the exact item text is
            ' rebuilt from the saved name and ID; selecting it reloads the fields, and if
            ' FindStringExact returns -1 nothing is selected.
            LoadUp(mlngParentRecordID, "")
            lstNames.SelectedIndex = lstNames.FindStringExact(txtName.Text & Space(110) & mlngRecordID)

        End If

        ' Reached only after a successful save.
        EnableButtons()
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        '------------------------------------------------
        'purpose: delete selected contact personnel
        '------------------------------------------------
        If MsgBox("Are you sure you want to delete the selected item?", _
        MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim strSQLString As String
        Dim cmdDelete As OleDbCommand
        Dim gdbsDBase As OleDbConnection
        Try
            gdbsDBase = New OleDbConnection(gstrConString)
            gdbsDBase.Open()

            strSQLString = "DELETE * FROM [MoreAddresses] " & _
            "WHERE [MeID] = " & CInt(Trim(Mid(CStr(lstNames.SelectedItem), 100)))

            cmdDelete = New OleDbCommand(strSQLString, gdbsDBase)
            cmdDelete.ExecuteNonQuery()

            ' The Finally block repeats these steps; its open-state check skips a connection
            ' already closed here.
            If Not cmdDelete Is Nothing Then
                cmdDelete.Dispose()
            End If

            If Not gdbsDBase Is Nothing Then
                If gdbsDBase.State = ConnectionState.Open Then
                    gdbsDBase.Close()
                    gdbsDBase.Dispose()
                End If
            End If
            ' Refilling and selecting the first remaining row shows a valid record; if the list is
            ' now empty, the boxes keep the deleted record's text.
            LoadUp(mlngParentRecordID, "")
            If lstNames.Items.Count > 0 Then
                lstNames.SelectedIndex = 0
            End If
        Catch ex As Exception
            HandleException(ex, True)

        Finally
            If Not cmdDelete Is Nothing Then
                cmdDelete.Dispose()
            End If
            If Not gdbsDBase Is Nothing Then
                If gdbsDBase.State = ConnectionState.Open Then
                    gdbsDBase.Close()
                    gdbsDBase.Dispose()
                End If
            End If
        End Try
    End Sub
    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        If Trim(txtEmail.Text) <> "" Then
            ' Builds a mailto URI from the typed address.
            OpenWithDesktop("mailto:" & txtEmail.Text)
        End If
    End Sub
    Private Sub btnWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeb.Click
        If Trim(txtWeb.Text) <> "" And Trim(txtWeb.Text) <> "http://" Then
            OpenWithDesktop(txtWeb.Text)
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close has DialogResult set to Cancel, so a click would close the dialog. EnableButtons
        ' clears the edit state first, so mblnDoNotClose is what keeps the form open. The Closing
        ' handler then resets the flag. The selected address is read again over the cancelled text.
        If btnClose.Text = "Cancel" Then
            EnableButtons()
            If lstNames.SelectedIndex >= 0 Then lstNames_SelectedIndexChanged(lstNames, EventArgs.Empty)
            mblnDoNotClose = True
        Else
            ' Reached only in the idle state, so the Closing handler lets the close proceed.
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Each button maps to a label and the trimmed number from its own box; reading sender.name
    ''' needs late binding, which Option Strict Off allows.
    ''' </summary>
    Private Sub btnDial0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDial0.Click, btnDial1.Click, btnDial2.Click, btnDial3.Click, btnDial4.Click
        '----------------------------------------
        'purpose: Execute numbers from number box
        '----------------------------------------

        Select Case sender.name
            Case "btnDial0"
                Call DialNumber("CallHome1", Trim(txtDial_0.Text))
            Case "btnDial1"
                Call DialNumber("CallHome2", Trim(txtDial_1.Text))
            Case "btnDial2"
                Call DialNumber("CallWork1", Trim(txtDial_2.Text))
            Case "btnDial3"
                Call DialNumber("CallWork2", Trim(txtDial_3.Text))
            Case "btnDial4"
                Call DialNumber("CallMobile", Trim(txtDial_4.Text))
        End Select
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help file path joins gstrPath and the provider's namespace, and the index opens at
        ' the given keyword.
        Call Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, _
        HelpNavigator.KeywordIndex, "additional addresses")
    End Sub
    Private Sub lstNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstNames.SelectedIndexChanged


        ' Selection changes before Load, for example while LoadUp fills the list, are ignored.
        If mblnFormLoaded = False Then Exit Sub
        'Retrieve record depending on selected name in "lstNames" list.
        Dim rsSub As OleDbDataReader
        Dim cmdSub As OleDbCommand
        Dim strSQLString As String
        Dim gdbsDBase As OleDbConnection

        Try

            Cursor = System.Windows.Forms.Cursors.WaitCursor

                gdbsDBase = New OleDbConnection(gstrConString)
                gdbsDBase.Open()

                mlngRecordID = CInt(Trim(Mid(CStr(lstNames.SelectedItem), 100)))
                strSQLString = "SELECT * FROM [MoreAddresses] " & _
                "WHERE [MeID] = " & mlngRecordID

                cmdSub = New OleDbCommand(strSQLString, gdbsDBase)
                rsSub = cmdSub.ExecuteReader

                ' Assigning the fields raises TextChanged, but bChangedByUser is False, so loading
                ' does not enter editing state.
                While rsSub.Read()
                    txtName.Text = rsSub("Name")
                    txtAddress.Text = rsSub("Address")
                    txtDial_0.Text = rsSub("PhoneHome1")
                    txtDial_1.Text = rsSub("PhoneHome2")
                    txtDial_2.Text = rsSub("PhoneWork1")
                    txtDial_3.Text = rsSub("PhoneWork2")
                    txtDial_4.Text = rsSub("Mobile")
                    txtFax.Text = rsSub("Fax")
                    txtEmail.Text = rsSub("Email")
                    txtWeb.Text = rsSub("Web")
                End While

        Catch ex As Exception
            HandleException(ex, True)

        Finally
            If Not rsSub Is Nothing Then rsSub.Close()
            If Not gdbsDBase Is Nothing Then
                If gdbsDBase.State = ConnectionState.Open Then
                    gdbsDBase.Close()
                    gdbsDBase.Dispose()
                End If
            End If

            Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Fills a new call form with each non-blank number from the five phone boxes, plus the parent
    ''' ID and the shown name, then displays it.
    ''' </summary>
    Public Sub DialNumber(ByVal strDialWhere As String, ByVal strNumber As String)
        '----------------------------------------------------------------------
        'purpose: Dialing the Number
        '----------------------------------------------------------------------
        Dim frmNumber As New frmNewCallNew
        Dim strWho As String

        Try
            With frmNumber
                If Trim(txtDial_0.Text) <> "" Then
                    .cmbNumber.Items.Add(txtDial_0.Text)
                End If
                If Trim(txtDial_1.Text) <> "" Then
                    .cmbNumber.Items.Add(txtDial_1.Text)
                End If

                If Trim(txtDial_2.Text) <> "" Then
                    .cmbNumber.Items.Add(txtDial_2.Text)
                End If

                If Trim(txtDial_3.Text) <> "" Then
                    .cmbNumber.Items.Add(txtDial_3.Text)
                End If

                If Trim(txtDial_4.Text) <> "" Then
                    .cmbNumber.Items.Add(txtDial_4.Text)
                End If


                strWho = txtName.Text
                .DialWho = strWho
                .IsContact = True
                .MeID = mlngParentRecordID
                ' Names longer than 27 characters are cut to 27 plus "..."; for example, a
                ' 30-character name shows its first 27 characters, then "...", after a leading
                ' space.
                .lblName.Text = " " & IIf(Len(strWho) > 27, Microsoft.VisualBasic.Left(strWho, 27) & "...", strWho)
                ' The trimmed number from the clicked button's box is passed as DialWhat.
                .DialWhat = strNumber

                .ShowForm()
            End With
        Catch ex As Exception
            HandleException(ex, True)

        End Try
    End Sub
End Class
