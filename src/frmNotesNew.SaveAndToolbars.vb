' Holds the save logic and toolbar handlers for the notes window, which edits one row of the
' References table and its row in ExtraFieldsReferences. SaveRecord checks the input and writes
' the main row with an UPDATE or an INSERT. After an insert it reads back the new MeID into
' lngRecordID and clears blnNewRecord, so the next save updates that row. It then calls
' SaveExtraFieldData, which needs lngRecordID set first and chooses its own insert or update by
' looking for an existing row. The toolbar handlers use the form-level flag bChangedByUser to mark
' their edits as user changes before calling TextBoxChangeEvent.
Option Strict Off
Option Explicit On
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Partial Public Class frmNotesNew
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Returns True only when both statements have run without an exception. SaveClose relies on
    ''' this to decide whether the window may close.
    ''' </summary>
    Private Function SaveRecord() As Boolean
        Const conBLANK_STRING As String = ""

        Dim dbConnection As New OleDbConnection(gstrConString)
        Dim dbCommand As OleDbCommand

        Try
            Dim strSQL As String
            Dim strWebAddress As String
            Dim strPrettyDateString As String
            Dim dtmTheDate As Date

            ' The result starts as False, so an early Exit Function on bad input, or an exception
            ' caught below, both report failure to the caller.
            SaveRecord = False

            'First check whether the title is empty then you know you can't save the record.
            If Trim(txtTitle.Text) = conBLANK_STRING Then
                MsgBox("Please type a title before you save.", MsgBoxStyle.Information)
                Exit Function
            End If

            'Check that the length of the notes field is not >Memo/hyperlink max length.
            If Len(Trim(txtNotes.Text)) > 65535 Then
                MsgBox("The maximum length for notes is 65,535 characters. The text in the notes field " & _
                    "exceeds the allowed length. Please revise the text to make it short.", _
                    MsgBoxStyle.Information)
                Exit Function
            End If

            ' The date is written as a Jet date literal in month/day/year order, whatever the
            ' regional settings are. For example, the 5th of March becomes #3/5/yyyy#.
            dtmTheDate = jccDate.Value
            strPrettyDateString = "#" & Month(dtmTheDate) & "/" & _
                    DateAndTime.Day(dtmTheDate) & _
                    "/" & Year(dtmTheDate) & "#"
            'Omit the webaddress if the user hasn't changed it.
            strWebAddress = IIf(Trim(txtWeb.Text) = "http://", "", txtWeb.Text)

            dbConnection.Open()
            ' blnNewRecord chooses between UPDATE and INSERT. It is set to False after a
            ' successful insert, so later saves of the same window update that row.
            If blnNewRecord = False Then
                'The user wants to update the record...
                strSQL = "UPDATE [References] SET [Title] = '" & _
                JetSQLFixup(txtTitle.Text) & "', [Date] = " & strPrettyDateString & _
                ", [Field 1] = '" & JetSQLFixup(txtAuthor.Text) & _
                "', [Field 2] = '" & JetSQLFixup(txtISBN.Text) & _
                "', [Field 3] = '" & JetSQLFixup(txtPub.Text) & _
                "', [Field 4] = '" & JetSQLFixup(txtEdNo.Text) & _
                "', [Phone_1] = '" & JetSQLFixup(txtDial_0.Text) & _
                "', [Phone_2] = '" & JetSQLFixup(txtDial_1.Text) & _
                "', [Email] = '" & JetSQLFixup(txtEmail.Text) & _
                "', [Web] = '" & JetSQLFixup(strWebAddress) & _
                "', [MoreNotes] = '"

                'Save the notes with the control characters.
                If Trim(txtNotes.Text) <> conBLANK_STRING Then
                    ' Notes are stored as RTF, not plain text, so formatting survives a reload.
                    ' When the plain text is blank, nothing is written between the quotes.
                    strSQL = strSQL & JetSQLFixup(txtNotes.Rtf)
                    'Cut off the last character.
                    strSQL = Strings.Left(strSQL, Len(strSQL) - 1)
                End If

                ' The WHERE clause uses lngRecordID, so the update affects only the row this
                ' window was opened on.
                strSQL = strSQL & "' WHERE [MeID] = " & lngRecordID
                dbCommand = New OleDbCommand(strSQL, dbConnection)
                dbCommand.ExecuteNonQuery()

                'Update the grid.
                With frmMainForm.GridEX1
                    ' Only the Title cell of the main grid's current row is refreshed. Other
                    ' edited columns show their new values only after the grid is reloaded.
                    .SetValue(.RootTable.Columns("Title"), txtTitle.Text)
                End With
            Else

                'The user is adding a new record...
                strSQL = "INSERT INTO [References] ([Title], [Date], [Field 1], [Field 2], [Field 3], " & _
                         "[Field 4], [Phone_1], [Phone_2], [Email], [Web], [MoreNotes], [IntGroupID]) VALUES ('" & _
                         JetSQLFixup(txtTitle.Text) & "', " & strPrettyDateString & _
                         ", '" & JetSQLFixup(txtAuthor.Text) & _
                         "', '" & JetSQLFixup(txtISBN.Text) & _
                         "', '" & JetSQLFixup(txtPub.Text) & _
                         "', '" & JetSQLFixup(txtEdNo.Text) & _
                         "', '" & JetSQLFixup(txtDial_0.Text) & _
                         "', '" & JetSQLFixup(txtDial_1.Text) & _
                         "', '" & JetSQLFixup(txtEmail.Text) & _
                         "', '" & JetSQLFixup(strWebAddress) & _
                         "', '"


                If Trim(txtNotes.Text) <> conBLANK_STRING Then
                    strSQL = strSQL & JetSQLFixup(txtNotes.Rtf)
                    'Cut off the last character.
                    strSQL = Strings.Left(strSQL, Len(strSQL) - 1)
                End If

                ' The group id comes from the key of the main form's selected button bar item,
                ' taking the fifth character onward. For example, a key with four leading
                ' characters followed by 12 gives 12. A key whose tail is not numeric makes CInt
                ' throw, and the catch block handles it.
                strSQL = strSQL & "', " & _
                    CStr(CInt(Mid(frmMainForm.ButtonBar1.SelectedItem.Key, 5))) & ");"

                dbCommand = New OleDbCommand(strSQL, dbConnection)
                dbCommand.ExecuteNonQuery()
                ' The extra fields and the log are kept under the new row's id, and a later save
                ' updates that row. The main grid is reloaded to show it.
                lngRecordID = LastMeID(dbConnection)
                blnNewRecord = False
                frmMainForm.OwnButtonBarItemClickEventHandler(frmMainForm.ButtonBar1.SelectedItem, False)
            End If

            ' This runs after the main row is written, so lngRecordID already holds the new id
            ' when a record has just been inserted.
            SaveExtraFieldData()
            ' mstrState is cleared only after both saves have run.
            mstrState = ""

            'Update the telephone number menu.
            frmMainForm.FillTelephoneNumbersMenu()

            SaveRecord = True
            Exit Function

        Catch exp As Exception
            HandleException(exp, True)

        Finally
            'Clean up
            If dbCommand IsNot Nothing Then
                dbCommand.Dispose()
            End If
            If dbConnection IsNot Nothing AndAlso dbConnection.State = ConnectionState.Open Then
                dbConnection.Close()
                dbConnection.Dispose() 'Close and dispose of the connection.
            End If
        End Try

    End Function
    
    'This sub saves the extra field data.
    Private Sub SaveExtraFieldData()
        ' Appended just before the closing parenthesis of the INSERT.
        Const conCLOSE_BRACKET As String = ""

        Dim blnSomethingEntered As Boolean = True

        Dim dbConnection As New OleDbConnection(gstrConString)
        Dim dbCommand As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        Try
            Dim strSQL As String
            ' This local variable is separate from the form's blnNewRecord. Here it means only
            ' that no ExtraFieldsReferences row exists yet for this record.
            Dim blnNewRecord As Boolean

            strSQL = "SELECT * FROM [ExtraFieldsReferences] WHERE [ReferencesID] = " & CStr(lngRecordID)

            ' The adapter opens its own connection from gstrConString to run this lookup. The
            ' dbConnection object is opened later, only to run the write.
            da = New OleDbDataAdapter(strSQL, gstrConString)
            da.Fill(ds)

            ' The number of rows found decides between updating the existing extra-fields row and
            ' inserting a new one.
            If ds.Tables(0).Rows.Count <= 0 Then
                blnNewRecord = True
            End If

            ' An existing row is always updated with all ten fields, even when every field is now
            ' blank.
            If blnNewRecord = False Then

                strSQL = "UPDATE [ExtraFieldsReferences] SET [Field1] = '" & _
                    JetSQLFixup(Trim(txtExFld1.Text)) & "', "
                strSQL = strSQL & "[Field2] = '" & _
                    JetSQLFixup(Trim(txtExFld2.Text)) & "', "
                strSQL = strSQL & "[Field3] = '" & _
                    JetSQLFixup(Trim(txtExFld3.Text)) & "', "
                strSQL = strSQL & "[Field4] = '" & _
                    JetSQLFixup(Trim(txtExFld4.Text)) & "', "
                strSQL = strSQL & "[Field5] = '" & _
                    JetSQLFixup(Trim(txtExFld5.Text)) & "', "
                strSQL = strSQL & "[Field6] = '" & _
                    JetSQLFixup(Trim(txtExFld6.Text)) & "', "
                strSQL = strSQL & "[Field7] = '" & _
                    JetSQLFixup(Trim(txtExFld7.Text)) & "', "
                strSQL = strSQL & "[Field8] = '" & _
                    JetSQLFixup(Trim(txtExFld8.Text)) & "', "
                strSQL = strSQL & "[Field9] = '" & _
                    JetSQLFixup(Trim(txtExFld9.Text)) & "', "
                strSQL = strSQL & "[Field10] = '" & _
                    JetSQLFixup(Trim(txtExFld10.Text)) & "' "
                strSQL = strSQL & "WHERE [ReferencesID] = " & CStr(lngRecordID)
            Else
                ' A new extra-fields row is created only when at least one of the ten fields has
                ' text in it.
                If SomethingEntered() = blnSomethingEntered Then
                    'The user is adding a new record.
                    strSQL = "INSERT INTO [ExtraFieldsReferences] ([ReferencesID], "
                    strSQL = strSQL & "[Field1], [Field2], [Field3], [Field4], [Field5], [Field6], [Field7], "
                    strSQL = strSQL & "[Field8], [Field9], [Field10]) "
                    strSQL = strSQL & "VALUES (" & CStr(lngRecordID) & ", '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld1.Text)) & "', '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld2.Text)) & "', '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld3.Text)) & "', '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld4.Text)) & "', '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld5.Text)) & "', '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld6.Text)) & "', '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld7.Text)) & "', '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld8.Text)) & "', '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld9.Text)) & "', '"
                    strSQL = strSQL & JetSQLFixup(Trim(txtExFld10.Text)) & "'"
                    strSQL = strSQL & conCLOSE_BRACKET & ");"
                End If
            End If

            dbConnection.Open()
            dbCommand = New OleDbCommand(strSQL, dbConnection)
            dbCommand.ExecuteNonQuery()

        Catch exp As Exception
            HandleException(exp, True)

        Finally

            'Clean up
            If dbCommand IsNot Nothing Then
                dbCommand.Dispose()
            End If
            If dbConnection IsNot Nothing AndAlso dbConnection.State = ConnectionState.Open Then
                dbConnection.Close()
                dbConnection.Dispose() 'Close and dispose of the connection.
            End If
            If ds IsNot Nothing Then
                ds.Dispose()
            End If
            If da IsNot Nothing Then
                da.Dispose()
            End If
        End Try
    End Sub
    
    
    ''' <summary>
    ''' Checks the ten extra fields in order and returns True at the first one with text after
    ''' trimming. It returns False only when all ten are blank.
    ''' </summary>
    Private Function SomethingEntered() As Boolean
        Const conBLANK_STRING As String = ""
        Const conFALSE As Short = 0

        ' The Short zero converts to False, which is the result when no field has text.
        SomethingEntered = conFALSE

        If Trim(txtExFld1.Text) <> conBLANK_STRING Then Return True
        If Trim(txtExFld2.Text) <> conBLANK_STRING Then Return True
        If Trim(txtExFld3.Text) <> conBLANK_STRING Then Return True
        If Trim(txtExFld4.Text) <> conBLANK_STRING Then Return True
        If Trim(txtExFld5.Text) <> conBLANK_STRING Then Return True
        If Trim(txtExFld6.Text) <> conBLANK_STRING Then Return True
        If Trim(txtExFld7.Text) <> conBLANK_STRING Then Return True
        If Trim(txtExFld8.Text) <> conBLANK_STRING Then Return True
        If Trim(txtExFld9.Text) <> conBLANK_STRING Then Return True
        If Trim(txtExFld10.Text) <> conBLANK_STRING Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Dispatches on the tag string of the clicked button. A tag that matches no case does nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		'UPGRADE_WARNING: Couldn't resolve default property of object e.Button.Tag.
		Select Case e.Button.Tag
			Case "Close"
                Me.Close()
			' The window closes only if the save succeeded. On failed validation the user stays on
			' the form with their edits.
			Case "SaveClose" 'the user wants to save and exit form.
                If SaveRecord() = True Then
                    Me.Close()
                End If
			Case "Print"
				Dim oForm As New frmPrintNew
                oForm.FormMainInstance = frmMainForm
                oForm.ShowWhat = "NOTES"
				' The print dialog is modal and is disposed as soon as it closes.
				oForm.ShowDialog()
                oForm.Dispose()
			Case "Dial"
                frmMainForm.DialNumber("", "")
			Case "Cut"
				' The notes box is a rich text box with its own RTF clipboard helpers. The other
				' fields are handled only when they are TextBoxes.
				If Me.ActiveControl.Name = "txtNotes" Then
                    OwnRTFCutToClipboard(txtNotes)
				Else
					If TypeOf Me.ActiveControl Is TextBox Then
						'Backup the current text and setup for undo.
                        OwnCutToClipboard()
						
						' The flag is set only for the duration of this call, so
						' TextBoxChangeEvent treats the cut as a user edit. It is cleared again
						' straight after.
						bChangedByUser = True
                        TextBoxChangeEvent()
						bChangedByUser = False
					End If
				End If
			Case "Copy"
				If Me.ActiveControl.Name = "txtNotes" Then
                    OwnRTFCopyToClipboard(txtNotes)
				Else
					If TypeOf Me.ActiveControl Is TextBox Then
                        OwnCopyToClipboard()
					End If
				End If
			Case "Paste"
				If Me.ActiveControl.Name = "txtNotes" Then
                    OwnRTFPasteFromClipboard(txtNotes)
				Else
					'Check that data in the paste buffer is text.
					Dim oClipObject As IDataObject = Clipboard.GetDataObject()

                    ' Pasting into plain text boxes goes ahead only when the clipboard holds text,
                    ' so other clipboard formats are ignored.
                    If oClipObject IsNot Nothing AndAlso oClipObject.GetDataPresent(DataFormats.Text) = True Then
                        If TypeOf Me.ActiveControl Is TextBox Then
                            CType(Me.ActiveControl, TextBox).Paste()
                            bChangedByUser = True
                            TextBoxChangeEvent()
                            bChangedByUser = False
                        End If
                    End If
                End If
            Case "Undo"
                Dim strControlName As String
                strControlName = Me.ActiveControl.Name
                ' Undo covers only these six named controls. In any other active control the
                ' button does nothing.
                Select Case strControlName
                    Case "txtTitle"
                        txtTitle.Undo()
                    Case "txtAuthor"
                        txtAuthor.Undo()
                    Case "txtPub"
                        txtPub.Undo()
                    Case "txtISBN"
                        txtISBN.Undo()
                    Case "txtEdNo"
                        txtEdNo.Undo()
                    Case "txtNotes"
                        txtNotes.Undo()
                End Select
            Case "Up"
                OwnbtnPreviousClick()
            Case "Down"
                OwnbtnNextClick()
            Case "Help"
                ' The help topic depends on the selected tab. Any tab other than contact details
                ' or extra fields opens the "logs" topic.
                Select Case TabControl1.SelectedTab.Name
                    Case "tabContactDetails"
                        Help.ShowHelp(Me, gstrPath & hlpHelp.HelpNamespace, HelpNavigator.KeywordIndex, "Notes window")
                    Case "tabExtraFields"
                        Help.ShowHelp(Me, gstrPath & hlpHelp.HelpNamespace, HelpNavigator.KeywordIndex, "custom fields")
                    Case Else
                        Help.ShowHelp(Me, gstrPath & hlpHelp.HelpNamespace, HelpNavigator.KeywordIndex, "logs")
                End Select
			Case "FileCab"
                Dim oForm As frmCatalogueNew
				' The wait cursor stays on until the catalogue dialog closes, because ShowDialog
				' blocks until then.
				Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
				oForm = New frmCatalogueNew
                ' Is_Catalogue on the main form decides whether the catalogue opens an existing
                ' entry, titled like this window, or a new one.
                If frmMainForm.Is_Catalogue() Then
                    oForm.ShowExisting = True
                    oForm.Text = Me.Text
                Else
                    oForm.ShowExisting = False
                    oForm.Text = "New"    'This info is not used but it's useful for debugging purposes.
                End If
                oForm.FormMainInstance = frmMainForm
                oForm.NotesItem = True
                oForm.SilentRun = True
                ' The catalogue is tied to this note through lngRecordID. For a record that has
                ' not been saved yet, this is whatever value the form currently holds.
                oForm.RecordID = lngRecordID
                oForm.ShowDialog()
                oForm.Dispose()
				Me.Cursor = System.Windows.Forms.Cursors.Default
		End Select
	End Sub
	
	''' <summary>
	''' Handles the rich text formatting toolbar. The buttons are found by position, so reordering
	''' them changes behaviour: 0 to 3 are the font styles, 5 to 7 the alignments and 11 the bullet.
	''' </summary>
	Private Sub tbarFormatting_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbarFormatting.ButtonClick
        Dim objFont As Font = txtNotes.SelectionFont
		'UPGRADE_WARNING: Couldn't resolve default property of object e.Button.Tag.
		
		Try
            objFont = txtNotes.SelectionFont

            With tbarFormatting
                Select Case e.Button.Tag
                    Case "Bold"
                        ' The four style buttons are passed in together so
                        ' Format_ApplyTextFormatting can update their state along with the
                        ' selection.
                        Format_ApplyTextFormatting(txtNotes, "B", .Buttons(0), .Buttons(1), .Buttons(2), .Buttons(3))
                    Case "Italic"
                        Format_ApplyTextFormatting(txtNotes, "I", .Buttons(0), .Buttons(1), .Buttons(2), .Buttons(3))
                    Case "Underline"
                        Format_ApplyTextFormatting(txtNotes, "U", .Buttons(0), .Buttons(1), .Buttons(2), .Buttons(3))
                    Case "Strikeout"
                        Format_ApplyTextFormatting(txtNotes, "S", .Buttons(0), .Buttons(1), .Buttons(2), .Buttons(3))
                    Case "AlignLeft"
                        txtNotes.SelectionAlignment = HorizontalAlignment.Left
                        ' The three alignment buttons act as a group. Exactly one of them is shown
                        ' pushed, matching the alignment just applied.
                        .Buttons(5).Pushed = True
                        .Buttons(6).Pushed = False
                        .Buttons(7).Pushed = False
                    Case "AlignCentre"
                        txtNotes.SelectionAlignment = HorizontalAlignment.Center
                        .Buttons(5).Pushed = False
                        .Buttons(6).Pushed = True
                        .Buttons(7).Pushed = False
                    Case "AlignRight"
                        txtNotes.SelectionAlignment = HorizontalAlignment.Right
                        .Buttons(5).Pushed = False
                        .Buttons(6).Pushed = False
                        .Buttons(7).Pushed = True
                    Case "TextColour"
                        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' The change event runs only when the chosen colour differs from the
                            ' selection's current colour, compared through their string forms.
                            ' Picking the same colour does not count as an edit.
                            If txtNotes.SelectionColor.ToString <> ColorDialog1.Color.ToString Then
                                bChangedByUser = True
                                TextBoxChangeEvent()
                                bChangedByUser = False
                            End If
                            txtNotes.SelectionColor = ColorDialog1.Color
                        End If
                    Case "Bullet"
                        ' The bullet button toggles the bullet state of the selection and keeps
                        ' button 11 in step with it. Every toggle is reported as a user change.
                        If txtNotes.SelectionBullet = False Then
                            txtNotes.SelectionBullet = True
                            .Buttons(11).Pushed = True
                        Else
                            txtNotes.SelectionBullet = False
                            .Buttons(11).Pushed = False
                        End If
                        bChangedByUser = True
                        TextBoxChangeEvent()
                        bChangedByUser = False
                End Select
            End With

        Catch exp As Exception
            HandleException(exp, True)
        End Try
	End Sub
	
	''' <summary>
	''' Handles the log toolbar. Errors here are passed to HandleException with False, unlike the
	''' save and formatting handlers, which pass True.
	''' </summary>
	Private Sub tbrLog_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbrLog.ButtonClick
        Try
            'UPGRADE_WARNING: Couldn't resolve default property of object e.Button.Tag.
            Select Case e.Button.Tag
                Case "Add"
                    ' The log grid layout is saved before a log item opens, so column changes are
                    ' kept while the item window is shown.
                    frmMainForm.SaveGridLayout(Me.GridLog, "GridNotLog.gxl")
                    AddNewLogItem()

                Case "Open"
                    frmMainForm.SaveGridLayout(Me.GridLog, "GridNotLog.gxl")
                    ' Reuses the grid's double-click handler, with placeholder sender and
                    ' arguments, to open the selected log entry.
                    GridLog_DoubleClick(New Object, New EventArgs)

                Case "Delete"
                    GridLog.Delete()

                Case "Refresh"
                    ' Reloads the log using the filter text currently in the combo box.
                    ShowLog(cboGridFilter.Text)
            End Select
        Catch exp As Exception
            HandleException(exp, False)
        End Try
    End Sub


    ''' <summary>
    ''' Moves the main grid to its first row and loads that record into this window.
    ''' </summary>
    Private Sub mnuCMUp_First_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMUp_First.Click
        Try
            frmMainForm.GridEX1.MoveFirst()
            ' The row index and the record id must both be taken from the main grid before DoNotes
            ' runs, because the reload reads them.
            lngGridEXRowIndex = frmMainForm.GridEX1.Row
            lngRecordID = CInt(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns("MeID")))

            DoNotes()
            ' After moving to another record, the log is shown unfiltered.
            ShowLog("ALL")
        Catch exp As Exception
            HandleException(exp, False)
        End Try
    End Sub

End Class
