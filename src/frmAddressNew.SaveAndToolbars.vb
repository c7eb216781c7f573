' Saves the address form's contact record and its ten extra fields to the database, and handles
' the form's two toolbars. SaveRecord checks the name and notes, then builds an UPDATE or an
' INSERT from the text boxes depending on blnNewRecord. After an insert it reads the new id back
' into lngRecordID and only then calls SaveExtraFieldData, which uses that id for its own UPDATE
' or INSERT. The main toolbar handler drives saving, closing, clipboard, undo, help and child
' windows. The formatting toolbar edits the rich-text notes and keeps its toggle buttons in step.
' Clipboard and formatting edits call TextBoxChangeEvent with bChangedByUser set True only for the
' length of that call.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Data.OleDb
Partial Public Class frmAddressNew
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns True only when the main row, the extra fields and the menu refresh all finish
	''' without an exception. Any early exit or caught error leaves the result False, which the
	''' SaveClose button uses to keep the form open.
	''' </summary>
	Private Function SaveRecord() As Boolean

        Dim objTempCommand As OleDbCommand
        ' The connection is opened only after validation passes, so the early exits below never
        ' open it.
        Dim conTemp As New OleDbConnection(gstrConString)

        Try
            Dim strSQL As String
            Dim strWebAddress As String

            Try
                ' The result is set False first, so the two validation exits and the Catch block
                ' all report failure.
                SaveRecord = False
                If Trim(txtName.Text) = "" Then
                    MsgBox("Please type a title before you save.", 64)
                    Exit Function
                End If

                ' The limit is checked against the trimmed plain text, but the value stored
                ' further down is the RTF markup of the notes. The RTF markup is usually longer
                ' than the plain text.
                If Len(Trim(txtNotes.Text)) > 65535 Then
                    MsgBox("The maximum length for notes is 65,535 characters. The text in the notes field exceeds the allowed length. Please revise the text to make it short.", 64)
                    Exit Function
                End If

                strWebAddress = IIf(Trim(txtWeb.Text) = "http://", "", txtWeb.Text)

                conTemp.Open()

                ' An existing record is updated by its id. A new record is inserted and then
                ' switched into update mode for later saves.
                If blnNewRecord = False Then
                    strSQL = "UPDATE [Addresses] SET " & _
                             "[Name] = '" & JetSQLFixup(txtName.Text) & "', " & _
                             "[Address] = '" & JetSQLFixup(txtAddress.Text) & "', " & _
                             "[City] = '" & JetSQLFixup(txtCity.Text) & "', " & _
                             "[Country] = '" & JetSQLFixup(txtCountry.Text) & "', " & _
                             "[Post Code] = '" & JetSQLFixup(txtPCode.Text) & "', " & _
                             "[Phone Home] = '" & JetSQLFixup(txtDial_0.Text) & "', " & _
                             "[Phone_Home_1] = '" & JetSQLFixup(txtDial_1.Text) & "', " & _
                             "[Phone 1] = '" & JetSQLFixup(txtDial_2.Text) & "', " & _
                             "[Phone 2] = '" & JetSQLFixup(txtDial_3.Text) & "', " & _
                             "[Mobile] = '" & JetSQLFixup(txtDial_4.Text) & "', " & _
                             "[Fax] = '" & JetSQLFixup(txtFax.Text) & "', " & _
                             "[Email] = '" & JetSQLFixup(txtEmail.Text) & "', " & _
                             "[Web] = '" & JetSQLFixup(strWebAddress) & "', " & _
                             "[MoreNotes] = '"

                    ' Blank or whitespace-only notes leave MoreNotes as an empty string. Otherwise
                    ' the rich-text markup, not the plain text, goes into the column.
                    If Trim(txtNotes.Text) <> "" Then
                        strSQL = strSQL & JetSQLFixup(txtNotes.Rtf)
                        ' The last character of the escaped RTF is dropped before the closing
                        ' quote is added. For example, an escaped string of 120 characters is
                        ' stored as its first 119.
                        strSQL = VB.Left(strSQL, Len(strSQL) - 1)
                    End If

                    ' lngRecordID picks the single row to change; it is appended as a number, so
                    ' it gets no quotes.
                    strSQL = strSQL & "' WHERE [Addresses].[MeID] = " & lngRecordID
                    objTempCommand = New OleDbCommand(strSQL, conTemp)
                    objTempCommand.ExecuteNonQuery()
                    ' Only the Name cell of the main grid's current row is refreshed here, without
                    ' reloading the grid. Other edited columns show their new values only after
                    ' the main form reloads.
                    With frmMainForm.GridEX1
                        .SetValue(.RootTable.Columns("Name"), txtName.Text)
                    End With
                Else
                    strSQL = "INSERT INTO [Addresses] (" & _
                             "[Name], " & _
                             "[Address], " & _
                             "[City], " & _
                             "[Country], " & _
                             "[Post Code], " & _
                             "[Phone Home], " & _
                             "[Phone_Home_1], " & _
                             "[Phone 1], " & _
                             "[Phone 2], " & _
                             "[Mobile], " & _
                             "[Fax], " & _
                             "[Email], " & _
                             "[Web], " & _
                             "[MoreNotes], " & _
                             "[IntGroupID]" & _
                             ") " & _
                             "VALUES ('" & _
                             JetSQLFixup(txtName.Text) & "', '" & _
                             JetSQLFixup(txtAddress.Text) & "', '" & _
                             JetSQLFixup(txtCity.Text) & "', '" & _
                             JetSQLFixup(txtCountry.Text) & "', '" & _
                             JetSQLFixup(txtPCode.Text) & "', '" & _
                             JetSQLFixup(txtDial_0.Text) & "', '" & _
                             JetSQLFixup(txtDial_1.Text) & "', '" & _
                             JetSQLFixup(txtDial_2.Text) & "', '" & _
                             JetSQLFixup(txtDial_3.Text) & "', '" & _
                             JetSQLFixup(txtDial_4.Text) & "', '" & _
                             JetSQLFixup(txtFax.Text) & "', '" & _
                             JetSQLFixup(txtEmail.Text) & "', '" & _
                             JetSQLFixup(strWebAddress) & "', '"

                    If Trim(txtNotes.Text) <> "" Then
                        strSQL = strSQL & JetSQLFixup(txtNotes.Rtf)
                        strSQL = VB.Left(strSQL, Len(strSQL) - 1)
                    End If

                    ' The group id is the integer formed from the selected button bar item's key,
                    ' starting at its fifth character. For example, a key "abcd12" gives 12. If
                    ' the text from that position is not numeric, CInt throws before the INSERT
                    ' runs, so no row is written.
                    strSQL = strSQL & "', " & CInt(Mid(frmMainForm.ButtonBar1.SelectedItem.Key, 5)) & ");"
                    objTempCommand = New OleDbCommand(strSQL, conTemp)
                    objTempCommand.ExecuteNonQuery()
                    ' The extra fields and the log are kept under the new row's id, and a later save
                    ' updates that row. The main grid is reloaded to show it.
                    lngRecordID = LastMeID(conTemp)
                    ' Cleared only after LastMeID has read the id on the still-open connection.
                    ' The next save then updates this row instead of inserting a second copy.
                    blnNewRecord = False
                    frmMainForm.OwnButtonBarItemClickEventHandler(frmMainForm.ButtonBar1.SelectedItem, False)
                End If

                ' Must follow the insert branch, because the extra fields are keyed on
                ' lngRecordID, and for a new record that id exists only after LastMeID.
                Call SaveExtraFieldData()

                ' Reset only on the success path; a failed save leaves mstrState unchanged.
                mstrState = ""

                Call frmMainForm.FillTelephoneNumbersMenu()

                SaveRecord = True

            Catch ex As Exception
                ' The error is reported through HandleException and swallowed, so callers see only
                ' the False result.
                HandleException(ex, True)
            End Try

        Finally
            ' The command is created only once the SQL is built. If validation exits early,
            ' objTempCommand is still Nothing and is skipped here.
            If Not objTempCommand Is Nothing Then
                objTempCommand.Dispose()
            End If

            If Not conTemp Is Nothing Then
                ' The connection is closed and disposed only when it is open, so a connection that
                ' was never opened is left as it is.
                If conTemp.State = ConnectionState.Open Then
                    conTemp.Close()
                    conTemp.Dispose()
                End If
            End If
        End Try
    End Function
	
	''' <summary>
	''' Writes the ten extra fields for the record in lngRecordID. An existing ExtraFieldsAddresses
	''' row is updated, and a new row is inserted only when at least one field has text. Each value
	''' is trimmed before it is stored, unlike the main record.
	''' </summary>
	Private Sub SaveExtraFieldData()
        Dim blnSomeData As Boolean = True
        Dim blnNoData As Boolean
        Dim objCommand As OleDbCommand
        Dim objConnection As New OleDbConnection(gstrConString)
        Dim objAdapter As OleDbDataAdapter
        Dim objDataSet As New DataSet

        'Code Purpose:      Save extra field information

        Try
            Dim strSQL As String = "SELECT * FROM [ExtraFieldsAddresses] " & _
                     "WHERE [AddressesID] = " & lngRecordID

            ' The lookup uses its own connection from the connection string, separate from
            ' objConnection, which is opened later for the write.
            objAdapter = New OleDbDataAdapter(strSQL, gstrConString)
            objAdapter.Fill(objDataSet)

            ' Zero matching rows means this record has no extra-field row yet, so the insert
            ' branch is the one considered.
            If objDataSet.Tables(0).Rows.Count <= 0 Then
                blnNoData = True
            End If

            ' When a row exists, all ten fields are overwritten, even with empty strings. Clearing
            ' every box therefore blanks the row instead of deleting it.
            If blnNoData = False Then
                strSQL = "UPDATE [ExtraFieldsAddresses] SET " & _
                         "[Field1] = '" & JetSQLFixup(Trim(txtExFld1.Text)) & "', "

                strSQL = strSQL & "[Field2] = '" & JetSQLFixup(Trim(txtExFld2.Text)) & "', "

                strSQL = strSQL & "[Field3] = '" & JetSQLFixup(Trim(txtExFld3.Text)) & "', "

                strSQL = strSQL & "[Field4] = '" & JetSQLFixup(Trim(txtExFld4.Text)) & "', "

                strSQL = strSQL & "[Field5] = '" & JetSQLFixup(Trim(txtExFld5.Text)) & "', "

                strSQL = strSQL & "[Field6] = '" & JetSQLFixup(Trim(txtExFld6.Text)) & "', "

                strSQL = strSQL & "[Field7] = '" & JetSQLFixup(Trim(txtExFld7.Text)) & "', "

                strSQL = strSQL & "[Field8] = '" & JetSQLFixup(Trim(txtExFld8.Text)) & "', "

                strSQL = strSQL & "[Field9] = '" & JetSQLFixup(Trim(txtExFld9.Text)) & "', "

                strSQL = strSQL & "[Field10] = '" & JetSQLFixup(Trim(txtExFld10.Text)) & "' "

                strSQL = strSQL & "WHERE [AddressesID] = " & lngRecordID

            ElseIf SomethingEntered() = blnSomeData Then
                strSQL = "INSERT INTO [ExtraFieldsAddresses] " & _
                          "([AddressesID], "

                strSQL = strSQL & "[Field1], [Field2], [Field3], [Field4], [Field5], [Field6], [Field7], "

                strSQL = strSQL & "[Field8], [Field9], [Field10]) "

                strSQL = strSQL & "VALUES ("

                ' The record id comes first and is unquoted, matching the numeric AddressesID
                ' column used in the WHERE clause above.
                strSQL = strSQL & lngRecordID & ", '"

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

                strSQL = strSQL & ");"

            End If

            ' Opened only here, after the SQL text is settled, and used just for the single
            ' ExecuteNonQuery.
            objConnection.Open()
            objCommand = New OleDbCommand(strSQL, objConnection)
            objCommand.ExecuteNonQuery()

        Catch ex As Exception
            ' Failures are reported and swallowed, so SaveRecord still goes on to clear mstrState
            ' and return True after an extra-field error.
            HandleException(ex, True)

        Finally
            If Not objCommand Is Nothing Then
                objCommand.Dispose()
            End If

            If Not objConnection Is Nothing Then
                If objConnection.State = ConnectionState.Open Then
                    objConnection.Close()
                    objConnection.Dispose()
                End If
            End If

            If Not objDataSet Is Nothing Then
                objDataSet.Dispose()
            End If

            If Not objAdapter Is Nothing Then
                objAdapter.Dispose()
            End If
        End Try
    End Sub
	
	''' <summary>
	''' Returns True at the first of the ten extra-field boxes that holds anything besides spaces.
	''' It returns False when all ten are empty or whitespace only. Its only use is deciding whether
	''' a missing extra-field row should be inserted.
	''' </summary>
	Private Function SomethingEntered() As Boolean

        'Code Purpose:      To validate the data in the text boxes

        'Check whether any extra field textbox is not empty
        SomethingEntered = False
        If Trim(txtExFld1.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        ElseIf Trim(txtExFld2.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        ElseIf Trim(txtExFld3.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        ElseIf Trim(txtExFld4.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        ElseIf Trim(txtExFld5.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        ElseIf Trim(txtExFld6.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        ElseIf Trim(txtExFld7.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        ElseIf Trim(txtExFld8.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        ElseIf Trim(txtExFld9.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        ElseIf Trim(txtExFld10.Text) <> "" Then
            SomethingEntered = True
            Exit Function
        End If

    End Function
	
    ''' <summary>
    ''' Dispatches on each button's Tag string. Tags not listed fall through and do nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        'Code Purpose:    Handle button clicks on the toolbar

        Dim blnAllOK As Boolean = True

        Select Case e.Button.Tag
            Case "Close"
                Me.Close()

            Case "SaveClose"
                ' The form closes only when SaveRecord returns True. A failed validation or a
                ' database error keeps the window open with its edits.
                If SaveRecord() = blnAllOK Then Me.Close()
            Case "Print"
                ' The print form is shown modally for addresses and disposed straight after it
                ' closes.
                Dim frmPrint As frmPrintNew
                frmPrint = New frmPrintNew
                frmPrint.FormMainInstance = frmMainForm
                frmPrint.ShowWhat = "ADDRESSES"
                frmPrint.ShowDialog()
                frmPrint.Dispose()

            Case "Dial"
                frmMainForm.DialNumber("", "")
            Case "Cut"
                ' The notes box is rich text and uses the RTF clipboard helpers. Plain TextBoxes
                ' use the plain helpers, and any other active control is ignored.
                If ActiveControl.Name = "txtNotes" Then
                    OwnRTFCutToClipboard(txtNotes)
                ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
                    OwnCutToClipboard()
                    ' bChangedByUser is raised only around TextBoxChangeEvent, so that handler
                    ' treats the cut as a user edit. The flag is then reset, so later programmatic
                    ' changes are not counted.
                    bChangedByUser = True
                    TextBoxChangeEvent()
                    bChangedByUser = False
                End If
            Case "Copy"
                ' Copy changes no text, so unlike Cut and Paste it does not raise
                ' TextBoxChangeEvent.
                If ActiveControl.Name = "txtNotes" Then
                    OwnRTFCopyToClipboard(txtNotes)
                ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
                    OwnCopyToClipboard()
                End If
            Case "Paste"
                If ActiveControl.Name = "txtNotes" Then
                    OwnRTFPasteFromClipboard(txtNotes)
                Else
                    Dim data As IDataObject = Clipboard.GetDataObject()
                    ' A plain paste happens only when the clipboard holds text and the focus is on
                    ' a TextBox. Otherwise the click does nothing.
                    If data IsNot Nothing AndAlso data.GetDataPresent(DataFormats.Text) Then
                        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
                            DirectCast(ActiveControl, TextBox).Paste()
                            bChangedByUser = True
                            TextBoxChangeEvent()
                            bChangedByUser = False
                        End If

                    End If
                End If
            Case "Undo"
                ' Undo covers only the fourteen contact-detail boxes named here. The extra-field
                ' boxes and any other control fall through unchanged.
                Select Case Me.ActiveControl.Name
                    Case "txtName"
                        Me.txtName.Undo()
                    Case "txtAddress"
                        Me.txtAddress.Undo()
                    Case "txtCity"
                        Me.txtCity.Undo()
                    Case "txtCountry"
                        Me.txtCountry.Undo()
                    Case "txtPCode"
                        Me.txtPCode.Undo()
                    Case "txtDial_0"
                        Me.txtDial_0.Undo()
                    Case "txtDial_1"
                        Me.txtDial_1.Undo()
                    Case "txtDial_2"
                        Me.txtDial_2.Undo()
                    Case "txtDial_3"
                        Me.txtDial_3.Undo()
                    Case "txtDial_4"
                        Me.txtDial_4.Undo()
                    Case "txtFax"
                        Me.txtFax.Undo()
                    Case "txtEmail"
                        Me.txtEmail.Undo()
                    Case "txtWeb"
                        Me.txtWeb.Undo()
                    Case "txtNotes"
                        Me.txtNotes.Undo()
                End Select
            Case "Up"
                Call OwnbtnPreviousClick()
            Case "Down"
                Call OwnbtnNextClick()
            Case "Help"
                ' The help keyword follows the selected tab. Any tab other than contact details
                ' and extra fields opens the "logs" entry.
                If TabControl1.SelectedTab.Name = "tabContactDetails" Then
                    Help.ShowHelp(Me, gstrPath & hlpHelp.HelpNamespace, HelpNavigator.KeywordIndex, "Contacts window")
                ElseIf TabControl1.SelectedTab.Name = "tabExtraFields" Then
                    Help.ShowHelp(Me, gstrPath & hlpHelp.HelpNamespace, HelpNavigator.KeywordIndex, "custom fields")
                Else
                    Help.ShowHelp(Me, gstrPath & hlpHelp.HelpNamespace, HelpNavigator.KeywordIndex, "logs")
                End If
            Case "MoreAddresses"
                Dim frmSubContacts As frmSubContacts
                ' The wait cursor covers creating and loading the child form. It is restored only
                ' after the modal dialog closes.
                Me.Cursor = Cursors.WaitCursor
                frmSubContacts = New frmSubContacts

                'Pass in the name of the current contact to the more addresses form.
                frmSubContacts.LoadUp(lngRecordID, Me.Text)
                frmSubContacts.ShowDialog(Me)
                frmSubContacts.Dispose()
                Me.Cursor = Cursors.Default
            Case "FileCab"
                'code purpose: open the filing cabinet
                Dim frmCabNew As frmCatalogueNew
                Me.Cursor = Cursors.WaitCursor
                frmCabNew = New frmCatalogueNew
                ' If the main form reports a catalogue, the cabinet opens in existing mode under
                ' this window's title. Otherwise it opens titled "New".
                If frmMainForm.Is_Catalogue() Then
                    frmCabNew.ShowExisting = True
                    frmCabNew.Text = Me.Text
                Else
                    frmCabNew.ShowExisting = False
                    frmCabNew.Text = "New"
                End If
                frmCabNew.FormMainInstance = frmMainForm
                frmCabNew.NotesItem = False
                frmCabNew.SilentRun = True
                ' The cabinet is bound to lngRecordID. For an unsaved new contact this is whatever
                ' id the form currently holds.
                frmCabNew.RecordID = lngRecordID
                frmCabNew.ShowDialog(Me)
                frmCabNew.Dispose()
                Me.Cursor = Cursors.Default

        End Select

    End Sub

    ''' <summary>
    ''' Applies the formatting toolbar to the current selection in the notes box. Buttons 0 to 3 are
    ''' the style toggles, 5 to 7 the alignment group and 11 the bullet toggle.
    ''' </summary>
    Private Sub tbarFormatting_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbarFormatting.ButtonClick


        Dim fntCurrentFont As Font = txtNotes.SelectionFont

        'Code Purpose:     Handles the formatting textboxes


        Try
            fntCurrentFont = txtNotes.SelectionFont
            With tbarFormatting
                Select Case e.Button.Tag
                    Case "Bold"
                        ' All four style buttons are passed in each time, so
                        ' Format_ApplyTextFormatting can update their pressed states together with
                        ' the font.
                        Format_ApplyTextFormatting(txtNotes, "B", .Buttons(0), .Buttons(1), .Buttons(2), .Buttons(3))
                    Case "Italic"
                        Format_ApplyTextFormatting(txtNotes, "I", .Buttons(0), .Buttons(1), .Buttons(2), .Buttons(3))
                    Case "Underline"
                        Format_ApplyTextFormatting(txtNotes, "U", .Buttons(0), .Buttons(1), .Buttons(2), .Buttons(3))
                    Case "Strikeout"
                        Format_ApplyTextFormatting(txtNotes, "S", .Buttons(0), .Buttons(1), .Buttons(2), .Buttons(3))
                    Case "AlignLeft"
                        txtNotes.SelectionAlignment = HorizontalAlignment.Left
                        ' The three alignment buttons act as a radio group: exactly one is left
                        ' pressed after any alignment click.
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
                        ' A cancelled colour dialog changes nothing.
                        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' Colours are compared by their string form. The change event fires
                            ' only when the chosen colour differs from the selection's current
                            ' one, but the colour is applied either way.
                            If txtNotes.SelectionColor.ToString <> ColorDialog1.Color.ToString Then
                                bChangedByUser = True
                                TextBoxChangeEvent()
                                bChangedByUser = False
                            End If
                            txtNotes.SelectionColor = ColorDialog1.Color
                        End If
                    Case "Bullet"
                        ' The bullet state of the selection is flipped, and button 11 is set to
                        ' match.
                        If txtNotes.SelectionBullet = False Then
                            txtNotes.SelectionBullet = True
                            .Buttons(11).Pushed = True
                        Else
                            txtNotes.SelectionBullet = False
                            .Buttons(11).Pushed = False
                        End If
                        ' A bullet toggle always counts as a user edit, whichever way it went.
                        bChangedByUser = True
                        TextBoxChangeEvent()
                        bChangedByUser = False
                End Select
            End With
        Catch ex As Exception
            ' Formatting errors are reported and swallowed, so the toolbar and the selection may
            ' be left partly updated.
            HandleException(ex, True)
        End Try
    End Sub
	
End Class
