' Runs the notes form's record navigation, formatting toolbar, clipboard commands, edit-state
' tracking and saving of window settings. The navigation handlers move the main form's grid and
' reload this form from the row that is now current. Edits are detected in two steps: key presses,
' Delete key-ups and right mouse-downs raise the bChangedByUser flag, and the next TextChanged, or
' a direct call, goes through TextBoxChangeEvent, which switches State to BeingEdited once and
' disables buttons. The font and size combos and txtNotes' selection mirror each other, while
' mblnShowingSelectionFont and mRTFMouseDown keep that mirroring from being written back onto the
' text. SaveWindowSettings writes window, toolbar and column-width state as strings under a Notes
' subkey of the current user's registry hive.
Imports Microsoft.Win32

Partial Public Class frmNotesNew
    Inherits System.Windows.Forms.Form

    'State variables and related pointers
    '------------------------------------

    'Column Width conatiners
    '-----------------------

#Region "Navigation"
    ''' <summary>
    ''' Wired to mnuCMDown_Last's Click. It jumps the main grid to its last row and reloads this
    ''' form from that row.
    ''' </summary>
    Private Sub mnuCMUp_Last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMDown_Last.Click
        Try
            With frmMainForm
                .GridEX1.MoveLast()
                ' The row index and record ID are stored before DoNotes and ShowLog run, so both
                ' calls start with the new row's values already in place.
                lngGridEXRowIndex = .GridEX1.Row
                ' CInt throws if the MeID cell can't be converted, for example when it is empty.
                ' The Catch then hands the error to HandleException, and DoNotes and ShowLog are
                ' skipped for that move.
                lngRecordID = CInt(.GridEX1.GetValue(.GridEX1.RootTable.Columns("MeID")))
                DoNotes()
                ShowLog("ALL")
            End With
        Catch ex As Exception
            HandleException(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Has the same steps as the Last handler, but MoveNext advances one row. The two menu handlers
    ''' below share this method and its counterpart for moving back.
    ''' </summary>
    Private Sub OwnbtnNextClick()
        Try
            With frmMainForm
                .GridEX1.MoveNext()
                lngGridEXRowIndex = .GridEX1.Row
                lngRecordID = CInt(.GridEX1.GetValue(.GridEX1.RootTable.Columns("MeID")))
                DoNotes()
                ShowLog("ALL")
            End With
        Catch ex As Exception
            HandleException(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The same sequence as OwnbtnNextClick, with MovePrevious stepping back one row before the row
    ''' index and MeID are read again.
    ''' </summary>
    Private Sub OwnbtnPreviousClick()
        Try
            With frmMainForm
                .GridEX1.MovePrevious()
                lngGridEXRowIndex = .GridEX1.Row
                lngRecordID = CInt(.GridEX1.GetValue(.GridEX1.RootTable.Columns("MeID")))
                DoNotes()
                ShowLog("ALL")
            End With
        Catch ex As Exception
            HandleException(ex, False)
        End Try
    End Sub

    Private Sub mnuCMUp_Previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMUp_Previous.Click
        OwnbtnPreviousClick()
    End Sub

    Private Sub mnuCMDown_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMDown_Next.Click
        OwnbtnNextClick()
    End Sub
#End Region

    ''' <summary>
    ''' Toggles the formatting toolbar together with its font and size combos and divider. The tab
    ''' control's top moves by 31 pixels and its height changes by the same 31, so its bottom edge
    ''' stays put. For example, top 66 and height 400 become top 35 and height 431, and the bottom
    ''' stays at 466 either way.
    ''' </summary>
    Private Sub mnuCMTbars_Formatting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMTbars_Formatting.Click
        If tbarFormatting.Visible = True Then
            tbarFormatting.Visible = False
            cmbFont.Visible = False
            cmbSize.Visible = False
            lblToolBarDivider_1.Visible = False
            TabControl1.Top = 35
            TabControl1.Height += 31
            mnuCMTbars_Formatting.Checked = False
        Else
            tbarFormatting.Visible = True
            cmbFont.Visible = True
            cmbSize.Visible = True
            lblToolBarDivider_1.Visible = True
            TabControl1.Top = 66
            TabControl1.Height -= 31
            mnuCMTbars_Formatting.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the font combo with every installed font family name and the size combo with preset
    ''' point sizes. Each combo then starts on a default: Arial and 10.
    ''' </summary>
    Private Sub AddFontComboItems()
        Dim ffFF As FontFamily
        Dim TempSelectedIndex As Integer
        Dim intFor As Integer
        Dim intArray() As FontFamily = FontFamily.Families

        Try
            For intFor = 0 To intArray.Length - 1
                ffFF = intArray(intFor)
                cmbFont.Items.Add(ffFF.Name)
            Next
            ' FindString matches by prefix and returns -1 when nothing matches. If no family
            ' starts with Arial, setting SelectedIndex to -1 leaves the combo with no selection.
            TempSelectedIndex = cmbFont.FindString("Arial")
            cmbFont.SelectedIndex = TempSelectedIndex

            ' Sizes are added in list order: 8 to 12 one by one, then 14 to 28 in steps of 2, then
            ' 36, 48 and 72. That gives 16 entries, and their order matters to the FindString
            ' calls elsewhere.
            For intFor = 8 To 12
                cmbSize.Items.Add(CStr(intFor))
            Next

            For intFor = 14 To 28 Step 2
                cmbSize.Items.Add(CStr(intFor))
            Next

            cmbSize.Items.Add("36")
            cmbSize.Items.Add("48")
            cmbSize.Items.Add("72")

            ' FindString is a prefix search. Among "8", "9" and "10", the first item starting with
            ' "10" sits at index 2.
            TempSelectedIndex = cmbSize.FindString("10")
            cmbSize.SelectedIndex = TempSelectedIndex
        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the chosen font to the selected text in txtNotes, and only when there is a
    ''' selection.
    ''' </summary>
    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged
        Try

            If txtNotes.SelectedText.Length = 0 Then Exit Sub

            ' txtNotes_SelectionChanged sets both combos to mirror the font at the caret, which
            ' raises this event again. That echo, and any change while the mouse is held in
            ' txtNotes, must not be written back onto the selection.
            If mblnFormLoaded = True And mRTFMouseDown = False And mblnShowingSelectionFont = False Then
                If cmbFont.Text <> "" And cmbSize.Text <> "" Then
                    ' The new Font is built from the combos' text with regular style. Any bold,
                    ' italic, underline or strikeout in the selection is replaced along with the
                    ' face and size. CInt rounds a typed size such as 10.5 to 10, and text that
                    ' isn't a number throws into the Catch.
                    txtNotes.SelectionFont = New Font(cmbFont.Text, CInt(cmbSize.Text))
                    ' The flag is raised around TextBoxChangeEvent so that a font change counts as
                    ' an edit just like typing does, and it is lowered again right after.
                    bChangedByUser = True
                    TextBoxChangeEvent()
                    bChangedByUser = False
                End If
            End If
        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors cmbFont_SelectedIndexChanged. Picking a size rebuilds the font from both combos, so
    ''' the current face text is applied again together with the new size.
    ''' </summary>
    Private Sub cmbSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSize.SelectedIndexChanged
        Try

            If txtNotes.SelectedText.Length = 0 Then Exit Sub

            ' The same three guards as the font combo: the form is loaded, the mouse is not held
            ' in txtNotes, and the combos are not being set from the selection.
            If mblnFormLoaded = True And mRTFMouseDown = False And mblnShowingSelectionFont = False Then
                If cmbFont.Text <> "" And cmbSize.Text <> "" Then
                    txtNotes.SelectionFont = New Font(cmbFont.Text, CInt(cmbSize.Text))
                    bChangedByUser = True
                    TextBoxChangeEvent()
                    bChangedByUser = False
                End If
            End If
        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub

#Region "CopyPaste"
    ''' <summary>
    ''' The four rich-text commands pass txtNotes to shared helpers. Select All and Delete act on
    ''' the control directly.
    ''' </summary>
    Private Sub mnuCMEdit_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Copy.Click
        OwnRTFCopyToClipboard(txtNotes)
    End Sub

    Private Sub mnuCMEdit_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Paste.Click
        OwnRTFPasteFromClipboard(txtNotes)
    End Sub

    Private Sub mnuCMEdit_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Cut.Click
        OwnRTFCutToClipboard(txtNotes)
    End Sub

    Private Sub mnuCMEdit_Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Undo.Click
        OwnRTFUndo(txtNotes)
    End Sub

    Private Sub mnuCMEdit_SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMEdit_SelectAll.Click
        txtNotes.SelectAll()
    End Sub

    Private Sub mnuCMEdit_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Delete.Click
        ' Assigning an empty string replaces the selection. With nothing selected, nothing is
        ' removed.
        txtNotes.SelectedText = ""
    End Sub

    Private Sub mnuCMUp_CopyAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMUp_CopyAddress.Click
        ' As the contact window copies its postal address, a note copies its title and fields, a
        ' line each.
        Clipboard.SetDataObject(Trim(txtTitle.Text) & vbCrLf & Trim(txtAuthor.Text) & vbCrLf & Trim(txtISBN.Text) & vbCrLf & Trim(txtPub.Text) & vbCrLf & Trim(txtEdNo.Text))
    End Sub

    ''' <summary>
    ''' Cuts from whichever of the five single-line fields has focus, picked by the focused
    ''' control's name. For any other control, txtNotes included, nothing happens; txtNotes uses the
    ''' rich-text helpers instead.
    ''' </summary>
    Private Sub OwnCutToClipboard()
        Dim strControl As String

        strControl = ActiveControl.Name

        Select Case strControl
            Case "txtTitle"
                txtTitle.Cut()
            Case "txtAuthor"
                txtAuthor.Cut()
            Case "txtPub"
                txtPub.Cut()
            Case "txtISBN"
                txtISBN.Cut()
            Case "txtEdNo"
                txtEdNo.Cut()
        End Select
    End Sub

    ''' <summary>
    ''' The copy counterpart of OwnCutToClipboard, with the same five fields and the same by-name
    ''' match on the focused control.
    ''' </summary>
    Private Sub OwnCopyToClipboard()
        Dim strControl As String

        strControl = ActiveControl.Name

        Select Case strControl
            Case "txtTitle"
                txtTitle.Copy()
            Case "txtAuthor"
                txtAuthor.Copy()
            Case "txtPub"
                txtPub.Copy()
            Case "txtISBN"
                txtISBN.Copy()
            Case "txtEdNo"
                txtEdNo.Copy()
        End Select

    End Sub
#End Region

    ''' <summary>
    ''' Switches the form into edit mode on the first user change. When ChangedByUser is not set, or
    ''' State is already BeingAdded or BeingEdited, it returns at once, so DisableButtons runs only
    ''' once per switch into BeingEdited. The flag is cleared afterwards.
    ''' </summary>
    Private Sub TextBoxChangeEvent()
        If Not ChangedByUser Or State = "BeingAdded" Or State = "BeingEdited" Then Exit Sub
        State = "BeingEdited"
        DisableButtons()
        ChangedByUser = False
    End Sub

    ''' <summary>
    ''' Makes the toolbar buttons and the two combos reflect the formatting at the caret or
    ''' selection. Buttons 0 to 3 follow bold, italic, underline and strikeout, 5 to 7 follow left,
    ''' center and right alignment, and 11 follows bullets.
    ''' </summary>
    Private Sub txtNotes_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.SelectionChanged
        Dim TempIndex As Integer
        Const blnTest As Boolean = True

        Try
            With tbarFormatting
                ' SelectionFont is Nothing when the selection spans more than one font. The combos
                ' are then cleared and the buttons released, and Exit Sub skips the second Try, so
                ' the combos are not filled from a font that isn't there.
                If txtNotes.SelectionFont Is Nothing Then
                    ' Clearing the combos raises their SelectedIndexChanged handlers, which only
                    ' write a font when both combos hold text.
                    cmbFont.SelectedIndex = -1
                    cmbSize.SelectedIndex = -1
                    If .Buttons(0).Pushed = blnTest Then .Buttons(0).Pushed = False
                    If .Buttons(1).Pushed = blnTest Then .Buttons(1).Pushed = False
                    If .Buttons(2).Pushed = blnTest Then .Buttons(2).Pushed = False
                    If .Buttons(3).Pushed = blnTest Then .Buttons(3).Pushed = False
                    If .Buttons(5).Pushed = blnTest Then .Buttons(5).Pushed = False
                    If .Buttons(6).Pushed = blnTest Then .Buttons(6).Pushed = False
                    If .Buttons(7).Pushed = blnTest Then .Buttons(7).Pushed = False
                    If .Buttons(9).Pushed = blnTest Then .Buttons(9).Pushed = False
                    If .Buttons(11).Pushed = blnTest Then .Buttons(11).Pushed = False
                    Exit Sub
                Else
                    If txtNotes.SelectionFont.Bold = blnTest Then
                        .Buttons(0).Pushed = True
                    Else
                        .Buttons(0).Pushed = False
                    End If

                    If txtNotes.SelectionFont.Italic = blnTest Then
                        .Buttons(1).Pushed = True
                    Else
                        .Buttons(1).Pushed = False
                    End If

                    If txtNotes.SelectionFont.Underline = blnTest Then
                        .Buttons(2).Pushed = True
                    Else
                        .Buttons(2).Pushed = False
                    End If

                    If txtNotes.SelectionFont.Strikeout = blnTest Then
                        .Buttons(3).Pushed = True
                    Else
                        .Buttons(3).Pushed = False
                    End If

                    ' Exactly one of buttons 5, 6 and 7 is left pushed, matching the selection's
                    ' alignment, so the three act as a group.
                    If txtNotes.SelectionAlignment = HorizontalAlignment.Left Then
                        .Buttons(5).Pushed = True
                        .Buttons(6).Pushed = False
                        .Buttons(7).Pushed = False
                    ElseIf txtNotes.SelectionAlignment = HorizontalAlignment.Center Then
                        .Buttons(6).Pushed = True
                        .Buttons(5).Pushed = False
                        .Buttons(7).Pushed = False
                    ElseIf txtNotes.SelectionAlignment = HorizontalAlignment.Right Then
                        .Buttons(7).Pushed = True
                        .Buttons(5).Pushed = False
                        .Buttons(6).Pushed = False
                    Else
                        .Buttons(5).Pushed = False
                        .Buttons(6).Pushed = False
                        .Buttons(7).Pushed = False
                    End If

                    If txtNotes.SelectionBullet = blnTest Then
                        .Buttons(11).Pushed = True
                    Else
                        .Buttons(11).Pushed = False
                    End If
                End If
            End With
        Catch ex As Exception
            HandleException(ex, True)
        End Try

        Try
            ' While this flag is True, the combo handlers ignore the SelectedIndexChanged events
            ' raised by the assignments below, so showing the caret's font is not applied back to
            ' the text as an edit.
            mblnShowingSelectionFont = True
            ' The Single size is turned into text for a prefix search. A size of 11 finds "11" at
            ' index 3. A size of 13 finds nothing, so the combo text is set to "13" directly
            ' instead.
            TempIndex = cmbSize.FindString(txtNotes.SelectionFont.Size)
            If TempIndex = -1 Then
                cmbSize.Text = txtNotes.SelectionFont.Size
            Else
                cmbSize.SelectedIndex = TempIndex
            End If

            TempIndex = cmbFont.FindString(txtNotes.SelectionFont.Name)
            ' A font name that isn't in the list falls back to the first family in the combo,
            ' index 0.
            If TempIndex = -1 Then TempIndex = 0
            cmbFont.SelectedIndex = TempIndex
        Catch ex As Exception
            HandleException(ex, True)
        End Try
        ' The flag is reset after the Try rather than inside it, so an exception while filling the
        ' combos can't leave the font handlers blocked.
        mblnShowingSelectionFont = False
    End Sub

#Region "ReMapped controls"
    ''' <summary>
    ''' A date change counts as an edit only once the form is loaded and while
    ''' mblnDoNotFireTextChange is False. When either condition fails, the change is not treated as
    ''' the user's.
    ''' </summary>
    Private Sub jccDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jccDate.ValueChanged
        If mblnFormLoaded = True Then
            If mblnDoNotFireTextChange = False Then
                bChangedByUser = True
                TextBoxChangeEvent()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each TextChanged handler below acts only when bChangedByUser was raised first, by a key
    ''' press, a Delete key-up or a right mouse-down. Text put into the box by code therefore never
    ''' starts edit mode. The flag is lowered after each use.
    ''' </summary>
    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtAuthor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuthor.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtPub_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPub.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtEdNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEdNo.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtISBN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtISBN.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtDial_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDial_0.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtDial_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDial_1.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtWeb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWeb.TextChanged
        If bChangedByUser = True Then
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    ''' <summary>
    ''' KeyPress comes before the text changes, so the flag is already set when the matching
    ''' TextChanged handler runs. The KeyPress handlers below all follow this pattern.
    ''' </summary>
    Private Sub txtTitle_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTitle.KeyPress
        bChangedByUser = True
    End Sub

    Private Sub txtYear_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        bChangedByUser = True
    End Sub

    Private Sub txtAuthor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAuthor.KeyPress
        bChangedByUser = True
    End Sub

    Private Sub txtPub_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPub.KeyPress
        bChangedByUser = True
    End Sub

    Private Sub txtEdNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEdNo.KeyPress
        bChangedByUser = True
    End Sub

    Private Sub txtISBN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtISBN.KeyPress
        bChangedByUser = True
    End Sub

    Private Sub txtDial_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDial_0.KeyPress
        bChangedByUser = True
    End Sub

    Private Sub txtDial_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDial_1.KeyPress
        bChangedByUser = True
    End Sub

    Private Sub txtNotes_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNotes.KeyPress
        bChangedByUser = True
    End Sub

    Private Sub txtEmail_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail.KeyPress
        bChangedByUser = True
    End Sub

    Private Sub txtWeb_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWeb.KeyPress
        bChangedByUser = True
    End Sub

    ''' <summary>
    ''' The Delete key raises no KeyPress, so these KeyUp handlers set the flag and call
    ''' TextBoxChangeEvent themselves. Without them, deleting text with Delete would not start edit
    ''' mode.
    ''' </summary>
    Private Sub txtAuthor_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAuthor.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtYear_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtPub_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPub.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtEdNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdNo.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtISBN_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtISBN.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtNotes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNotes.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub
    Private Sub txtTitle_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTitle.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub
    Private Sub txtDial_0_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDial_0.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub
    Private Sub txtDial_1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDial_1.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub
    Private Sub txtEmail_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    Private Sub txtWeb_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWeb.KeyUp
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    ''' <summary>
    ''' A right-button press sets the flag, so a later cut or paste from a context menu is treated
    ''' as the user's change when TextChanged fires.
    ''' </summary>
    Private Sub txtTitle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTitle.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    Private Sub txtAuthor_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtAuthor.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    Private Sub txtYear_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    Private Sub txtPub_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPub.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    Private Sub txtEdNo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtEdNo.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    Private Sub txtISBN_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtISBN.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    ''' <summary>
    ''' mRTFMouseDown stays True until MouseUp. While it is True, selection changes made by dragging
    ''' update the combos but are not written back as font changes.
    ''' </summary>
    Private Sub txtNotes_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtNotes.MouseDown
        mRTFMouseDown = True
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    Private Sub txtDial_0_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDial_0.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub
    Private Sub txtDial_1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDial_1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    Private Sub txtEmail_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtEmail.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    Private Sub txtWeb_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtWeb.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then bChangedByUser = True
    End Sub

    ''' <summary>
    ''' Clears the drag flag, so choices made in the font and size combos apply to txtNotes again.
    ''' </summary>
    Private Sub txtNotes_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtNotes.MouseUp
        mRTFMouseDown = False
    End Sub

    ''' <summary>
    ''' Copies the picked date into its extra field. Value.Date drops the time, so the text shows
    ''' only the date, in the current culture's short format. The handler then marks the change as
    ''' the user's and calls TextBoxChangeEvent.
    ''' </summary>
    Private Sub dtpDate1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld1.Text = dtpDate1.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

    Private Sub dtpDate2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld2.Text = dtpDate2.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

    Private Sub dtpDate3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld3.Text = dtpDate3.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

    Private Sub dtpDate4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld4.Text = dtpDate4.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

    Private Sub dtpDate5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld5.Text = dtpDate5.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

    Private Sub dtpDate6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld6.Text = dtpDate6.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

    Private Sub dtpDate7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld7.Text = dtpDate7.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

    Private Sub dtpDate8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld8.Text = dtpDate8.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

    Private Sub dtpDate9_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld9.Text = dtpDate9.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

    Private Sub dtpDate10_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtExFld10.Text = dtpDate10.Value.Date
        ChangedByUser = True
        TextBoxChangeEvent()
    End Sub

#End Region


    ''' <summary>
    ''' Saves window placement, toolbar visibility and grid column widths under the Notes subkey of
    ''' the current user's registry. Every value is written as a string made by concatenating with
    ''' an empty string.
    ''' </summary>
    Private Sub SaveWindowSettings()
        Dim objSubKey As RegistryKey

        Try
            ' Open the Window sub-section of tha FiLO Registry section.
            '   - if not found build subkey.
            '----------------------------------------------------------
            objSubKey = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP\Notes", True)
            ' OpenSubKey returns Nothing when the key is missing. CreateSubKey makes it, its
            ' handle is closed at once, and the key is opened again for writing.
            If objSubKey Is Nothing Then
                Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\Notes").Close()
                objSubKey = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP\Notes", True)
            End If

            ' Set up registry data
            '   - Main Form Window state, size and position
            '----------------------------------------------
            If Me.WindowState <> FormWindowState.Minimized Then
                objSubKey.SetValue("WindowState", "" & Me.WindowState)
            End If

            ' Position and size are saved only in the normal state. A maximized or minimized
            ' window therefore keeps the previous normal bounds in the registry.
            If (Not Me.WindowState = FormWindowState.Maximized) _
            And (Not Me.WindowState = FormWindowState.Minimized) Then
                objSubKey.SetValue("Top", "" & Me.Location.Y)
                objSubKey.SetValue("Left", "" & Me.Location.X)
                objSubKey.SetValue("Height", "" & Me.Size.Height)
                objSubKey.SetValue("Width", "" & Me.Size.Width)
            End If

            ' Set up registry data
            '   - FiLO Toolbar state
            '-----------------------
            If tbarFormatting.Visible = False Then
                objSubKey.SetValue("FormatToolbar", "Hide")
            Else
                objSubKey.SetValue("FormatToolbar", "Show")
            End If

            ' Set up registry column width data
            '---------------------------------
            objSubKey.SetValue("CW_Type", "" & mshtCW_Type)
            objSubKey.SetValue("CW_Date", "" & mshtCW_Date)
            objSubKey.SetValue("CW_Desc", "" & mshtCW_Desc)
            objSubKey.SetValue("CW_Note", "" & mshtCW_Note)
            objSubKey.SetValue("CW_Status", "" & mshtCW_Status)

        Catch ex As Exception
            HandleException(ex, False)

        Finally
            'resource recovery
            '#################
            If objSubKey IsNot Nothing Then
                objSubKey.Close()
            End If
        End Try
    End Sub

End Class
