' Handles the contact form's log toolbar, its menus, the rich-text notes formatting and the window
' settings kept between sessions. Moving between records moves the main form's grid, reads the new
' row's MeID into lngRecordID, then reloads the address and the log. Typing, Delete and
' right-clicks in the listed text boxes set bChangedByUser, and TextBoxChangeEvent turns that into
' a single switch of mstrState to "BeingEdited" plus a DisableButtons call. The notes selection's
' font is mirrored into the font and size combos, and mblnShowingSelectionFont stops that
' mirroring from being written back as a new font. Window geometry, whether the formatting toolbar
' shows, and five log column widths are written to and read back from a key under the current
' user's registry hive.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports Microsoft.Win32


Partial Public Class frmAddressNew
    Inherits System.Windows.Forms.Form


#Region "Default Variables Etc"


    ' Contacts Extra Fields
    'Added var to tame Date section of extra fields.
    ' Contacts Log Variables
    'Contact Log var to tame date column

#End Region

#Region "Log for Contact (Filo Call Files)"

    ''' <summary>
    ''' Chooses the action from the clicked button's Tag string, and any tag outside the four cases
    ''' does nothing. Every failure goes to HandleException with True.
    ''' </summary>
    Private Sub tbrLog_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbrLog.ButtonClick
        Try
            Select Case e.Button.Tag
                Case "Add"
                    ' Save the Grid Layout
                    frmMainForm.SaveGridLayout(Me.GridLog, "GridConLog.gxl")
                    ' Add an Item to the Log
                    AddNewLogItem()
                Case "Open"
                    ' Save the Grid Layout
                    frmMainForm.SaveGridLayout(Me.GridLog, "GridConLog.gxl")
                    ' Open the Selected Item
                    GridLog_DoubleClick(New Object(), New EventArgs())
                Case "Delete"
                    ' Delete the Selected Item
                    Me.GridLog.Delete()
                Case "Refresh"
                    ' Refresh this Log
                    ShowLog(Me.cboGridFilter.Text)
            End Select
        Catch exp As Exception
            HandleException(exp, True)
        End Try
    End Sub

#End Region

#Region "Menu Items"

    ' Added the menu items as per the new form.

#Region "User Defined Functions Placed Inside The Forms Class"

    ' Added the onNextClick and onPrevous click functions here.
    ' The Next button inside the form is an option form the menu bar now


    Private Sub OwnbtnNextClick()
        ' Moves the main form's grid one row forward and shows that row here. A failure, such as a
        ' MeID value that CInt cannot convert, is passed to HandleException with False.
        Try
            frmMainForm.GridEX1.MoveNext()
            ' The row index and record ID are updated after the move and before DoAddresses and
            ' ShowLog, so both run once the form's record fields point at the newly current row.
            lngGridEXRowIndex = frmMainForm.GridEX1.Row
            lngRecordID = CInt(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns("MeID")))
            DoAddresses()
            ShowLog("ALL")
        Catch ex As Exception
            HandleException(ex, False)
        End Try

    End Sub

    Private Sub OwnbtnPreviousClick()
        ' Mirror of OwnbtnNextClick that moves one row back, with the same order of steps and the
        ' same error handling.
        Try
            frmMainForm.GridEX1.MovePrevious()
            lngGridEXRowIndex = frmMainForm.GridEX1.Row
            lngRecordID = CInt(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns("MeID")))
            DoAddresses()
            ShowLog("ALL")
        Catch ex As Exception
            HandleException(ex, False)
        End Try

    End Sub

#End Region

#Region "Various TextBox Menu Options To Replace Right Click"

    ''''''''''''''''''''''''''''''''''''''''''''''''''''

    'NOTES TEXTBOX properties and events


    Private Sub mnuCMDown_Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMDown_Next.Click

        ' The menu item delegates to OwnbtnNextClick, so it shares that method's order of steps
        ' and its error handling.
        OwnbtnNextClick()

    End Sub

    'Event Name : mnuCMEdit_Copy_Click
    'Description : Copy selected text from NotesTextBox to clipboard.
    'Called By : Its own Menu
    'Calls : modRTF.OwnRTFCopyToClipboard
    Private Sub mnuCMEdit_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Copy.Click

        ' Clipboard work on the notes box goes through the module helpers and not through the
        ' RichTextBox methods, so every edit command below is applied only to txtNotes.
        OwnRTFCopyToClipboard(txtNotes)

    End Sub

    Private Sub mnuCMEdit_Cut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Cut.Click

        OwnRTFCutToClipboard(txtNotes)

    End Sub


    Private Sub mnuCMEdit_Paste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Paste.Click


        OwnRTFPasteFromClipboard(txtNotes)

    End Sub
    Private Sub mnuCMEdit_Undo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Undo.Click

        OwnRTFUndo(txtNotes)

    End Sub

    Private Sub mnuCMEdit_SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMEdit_SelectAll.Click
        txtNotes.SelectAll()
    End Sub

    Private Sub mnuCMEdit_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMEdit_Delete.Click
        ' Assigning an empty string removes the selected text, and with no selection nothing
        ' changes. This sets no flag itself, but if the menu was opened with a right-click,
        ' txtBox_MouseDown has already set bChangedByUser, so the TextChanged this raises marks
        ' the record as being edited.
        txtNotes.SelectedText = ""
    End Sub

    ''' <summary>
    ''' Toggles the formatting toolbar with its two combos and divider, and moves the tab control to
    ''' use or give back the space. Hiding sets Top 35 and adds 31 to Height, and showing sets Top
    ''' 66 and removes 31. For a height h, the bottom edge is 66+h either way, so only the top edge
    ''' moves. SetWindowSettings repeats the hide branch, so the two must stay in step.
    ''' </summary>
    Private Sub mnuCMTbars_Formatting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMTbars_Formatting.Click
        ' Is the Formatting Bar Visible
        If tbarFormatting.Visible = True Then
            ' Yes - Hide It
            tbarFormatting.Visible = False
            cmbFont.Visible = False
            cmbSize.Visible = False
            lblToolBarDivider_1.Visible = False
            TabControl1.Top = 35
            TabControl1.Height += 31
            mnuCMTbars_Formatting.Checked = False
        Else
            ' No - Show It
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
    ''' Jumps to the grid's first row, then follows the same steps and error handling as
    ''' OwnbtnNextClick.
    ''' </summary>
    Private Sub mnuCMUp_First_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMUp_First.Click
        Try
            frmMainForm.GridEX1.MoveFirst()
            lngGridEXRowIndex = frmMainForm.GridEX1.Row
            lngRecordID = CInt(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns("MeID")))
            DoAddresses()
            ShowLog("ALL")
        Catch ex As Exception
            HandleException(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Jumps to the grid's last row, then follows the same steps and error handling as
    ''' OwnbtnNextClick.
    ''' </summary>
    Private Sub mnuCMDown_Last_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMDown_Last.Click
        Try
            frmMainForm.GridEX1.MoveLast()
            lngGridEXRowIndex = frmMainForm.GridEX1.Row
            lngRecordID = CInt(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns("MeID")))
            DoAddresses()
            ShowLog("ALL")
        Catch ex As Exception
            HandleException(ex, False)
        End Try

    End Sub

    Private Sub mnuCMUp_Previous_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMUp_Previous.Click

        OwnbtnPreviousClick()

    End Sub

    Private Sub mnuCM_CopyAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCM_CopyAddress.Click
        CopyAddress()
    End Sub

    ''' <summary>
    ''' Builds a postal block from the form fields, each trimmed: name, address, then city and
    ''' postcode on one line, then country only when it is not blank. For example, with name "X",
    ''' address "Y", city "Z" and an empty postcode, the text is "X", "Y" and "Z " on three lines.
    ''' The trailing space appears because the separator is always added. Line breaks inside the
    ''' address box are kept.
    ''' </summary>
    Private Sub CopyAddress()
        Try
            Dim strAddress As String

            strAddress = Trim(Me.txtName.Text) & vbCrLf & Trim(Me.txtAddress.Text) & vbCrLf
            strAddress = strAddress & Trim(Me.txtCity.Text) & " " & Trim(Me.txtPCode.Text)
            If Trim(Me.txtCountry.Text) <> vbNullString Then
                strAddress = strAddress & vbCrLf & Trim(Me.txtCountry.Text)
            End If

            'Put strAddress on the clipboard
            Clipboard.SetDataObject(strAddress)

        Catch exp As Exception
            HandleException(exp, True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the font combo with every installed family name and the size combo with a fixed list,
    ''' then selects Arial and 10. If no item begins with "Arial", FindString gives -1 and the font
    ''' combo is left with no selection. Selecting an item raises the combos' SelectedIndexChanged
    ''' handlers, and those do nothing while no notes text is selected.
    ''' </summary>
    Private Sub AddFontComboItems()
        Dim pvtFont As FontFamily
        Dim int32LoopCounter As Int32
        Try
            'first we add fonts to the font combo box
            For Each pvtFont In FontFamily.Families
                Me.cmbFont.Items.Add(pvtFont.Name)
            Next
            int32LoopCounter = cmbFont.FindString("Arial")
            cmbFont.SelectedIndex = int32LoopCounter
            'second for font size
            int32LoopCounter = 8
            ' Do...Loop While runs its body before the test. The first loop adds 8 to 12 in steps
            ' of 1, the second adds 14 to 28 in steps of 2, and three fixed sizes follow, giving
            ' 16 items: 8,9,10,11,12,14,16,18,20,22,24,26,28,36,48,72.
            Do
                Me.cmbSize.Items.Add(CStr(int32LoopCounter))
                int32LoopCounter += 1
            Loop While int32LoopCounter <= 12
            int32LoopCounter = 14
            Do
                Me.cmbSize.Items.Add(CStr(int32LoopCounter))
                int32LoopCounter += 2
            Loop While int32LoopCounter <= 28
            Me.cmbSize.Items.Add("36")
            Me.cmbSize.Items.Add("48")
            Me.cmbSize.Items.Add("72")
            ' FindString returns the first item that begins with "10", and that is the third item
            ' (index 2), ahead of any longer value.
            int32LoopCounter = cmbSize.FindString("10")
            cmbSize.SelectedIndex = int32LoopCounter
        Catch exp As Exception
            HandleException(exp, True)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the chosen family and size to the selected notes text. With only a caret and no
    ''' selection it returns at once, so it never sets the font for text typed next.
    ''' </summary>
    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged
        Try
            If txtNotes.SelectedText.Length = 0 Then Exit Sub

            ' mblnFormLoaded stops the selections made during loading from applying a font, and
            ' mRTFMouseDown suppresses it while set, as mblnShowingSelectionFont does for the
            ' selection's own font shown by txtNotes_SelectionChanged. Both combos must have text
            ' because the font is rebuilt from both.
            If (mblnFormLoaded = True) And _
                                   (mRTFMouseDown = False) AndAlso (mblnShowingSelectionFont = False) AndAlso _
                                   ((Me.cmbFont.Text <> vbNullString) And _
                                         (cmbSize.Text <> vbNullString)) Then

                ' The font is built from the family name and a size only, so it has the regular
                ' style and replaces any bold or italic on the selection. CInt rounds a size such
                ' as "10.5", written by txtNotes_SelectionChanged, to 10. Text that is not a
                ' number throws and goes to HandleException.
                Me.txtNotes.SelectionFont = New Font(Me.cmbFont.Text, CInt(Me.cmbSize.Text))
                ' The flag is raised only around the call so the font change counts as a user
                ' edit. It is cleared afterwards because TextBoxChangeEvent leaves it set when it
                ' exits early.
                bChangedByUser = True
                TextBoxChangeEvent()
                bChangedByUser = False
            End If
        Catch exp As Exception
            HandleException(exp, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same rules as cmbFont_SelectedIndexChanged, fired from the size combo. Both rebuild the font
    ''' from both combos, so changing either one also reapplies the other.
    ''' </summary>
    Private Sub cmbSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSize.SelectedIndexChanged
        Try
            If txtNotes.SelectedText.Length = 0 Then Exit Sub
            If (mblnFormLoaded = True) And _
                                   (mRTFMouseDown = False) AndAlso (mblnShowingSelectionFont = False) AndAlso _
                                   ((Me.cmbFont.Text <> vbNullString) And _
                                         (Me.cmbSize.Text <> vbNullString)) Then

                Me.txtNotes.SelectionFont = New Font(Me.cmbFont.Text, CInt(Me.cmbSize.Text))
                bChangedByUser = True
                TextBoxChangeEvent()
                bChangedByUser = False
            End If
        Catch exp As Exception
            HandleException(exp, True)
        End Try
    End Sub

#End Region

#End Region

#Region "TextBox Events"

    ''' <summary>
    ''' Moves the form into the edit state at most once. Nothing happens unless bChangedByUser is
    ''' set, or while a record is being added, or while it is already being edited, so
    ''' DisableButtons runs only on the first user change. The flag is cleared only when that switch
    ''' happens, so callers clear it themselves as well.
    ''' </summary>
    Private Sub TextBoxChangeEvent()
        If Not bChangedByUser Then Exit Sub
        If mstrState = "BeingAdded" Then Exit Sub
        If mstrState = "BeingEdited" Then Exit Sub
        mstrState = "BeingEdited"
        DisableButtons()
        bChangedByUser = False
    End Sub


    ' text box rich format ------------------------------------------------ 
    'Made Rich Text box
    Private Sub txtNotes_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.SelectionChanged
        ' Brings the formatting toolbar and combos into line with the current notes selection.
        ' Buttons 0 to 3 follow bold, italic, underline and strikeout, buttons 5 to 7 follow left,
        ' centre and right alignment, and button 11 follows bullets.
        Dim ToolBarMain As ToolBar
        Dim int32Index As Int32
        'font stuff
        Try
            ToolBarMain = Me.tbarFormatting
            ' SelectionFont is Nothing when the selection spans more than one font. The combos are
            ' then cleared and every tracked button, including button 9, is released.
            If txtNotes.SelectionFont Is Nothing Then
                Me.cmbFont.SelectedIndex = -1
                Me.cmbSize.SelectedIndex = -1
                'first clear the previous selection
                If ToolBarMain.Buttons(0).Pushed = True Then ToolBarMain.Buttons(0).Pushed = False

                If ToolBarMain.Buttons(1).Pushed = True Then ToolBarMain.Buttons(1).Pushed = False

                If ToolBarMain.Buttons(2).Pushed = True Then ToolBarMain.Buttons(2).Pushed = False

                If ToolBarMain.Buttons(3).Pushed = True Then ToolBarMain.Buttons(3).Pushed = False

                If ToolBarMain.Buttons(5).Pushed = True Then ToolBarMain.Buttons(5).Pushed = False

                If ToolBarMain.Buttons(6).Pushed = True Then ToolBarMain.Buttons(6).Pushed = False

                If ToolBarMain.Buttons(7).Pushed = True Then ToolBarMain.Buttons(7).Pushed = False

                If ToolBarMain.Buttons(9).Pushed = True Then ToolBarMain.Buttons(9).Pushed = False

                If ToolBarMain.Buttons(11).Pushed = True Then ToolBarMain.Buttons(11).Pushed = False

                ' Leaving here also skips the second Try block, so mblnShowingSelectionFont is not
                ' touched on this path.
                Exit Sub
            End If
            If Me.txtNotes.SelectionFont.Bold = True Then
                ToolBarMain.Buttons(0).Pushed = True
            Else
                ToolBarMain.Buttons(0).Pushed = False
            End If
            If Me.txtNotes.SelectionFont.Italic = True Then
                ToolBarMain.Buttons(1).Pushed = True
            Else
                ToolBarMain.Buttons(1).Pushed = False
            End If
            If Me.txtNotes.SelectionFont.Underline = True Then
                ToolBarMain.Buttons(2).Pushed = True
            Else
                ToolBarMain.Buttons(2).Pushed = False
            End If
            If Me.txtNotes.SelectionFont.Strikeout = True Then
                ToolBarMain.Buttons(3).Pushed = True
            Else
                ToolBarMain.Buttons(3).Pushed = False
            End If
            ' Exactly one of the three alignment buttons is pushed for left, centre or right, and
            ' none is pushed for any other alignment.
            If Me.txtNotes.SelectionAlignment = HorizontalAlignment.Left Then
                ToolBarMain.Buttons(5).Pushed = True
                ToolBarMain.Buttons(6).Pushed = False
                ToolBarMain.Buttons(7).Pushed = False
            ElseIf Me.txtNotes.SelectionAlignment = HorizontalAlignment.Center Then
                ToolBarMain.Buttons(6).Pushed = True
                ToolBarMain.Buttons(5).Pushed = False
                ToolBarMain.Buttons(7).Pushed = False
            ElseIf Me.txtNotes.SelectionAlignment = HorizontalAlignment.Right Then
                ToolBarMain.Buttons(7).Pushed = True
                ToolBarMain.Buttons(5).Pushed = False
                ToolBarMain.Buttons(6).Pushed = False
            Else
                ToolBarMain.Buttons(5).Pushed = False
                ToolBarMain.Buttons(6).Pushed = False
                ToolBarMain.Buttons(7).Pushed = False
            End If
            If Me.txtNotes.SelectionBullet = True Then
                ToolBarMain.Buttons(11).Pushed = True
            Else
                ToolBarMain.Buttons(11).Pushed = False
            End If
            ToolBarMain = Nothing
        Catch exp As Exception
            HandleException(exp, True)
        End Try

        ' Setting SelectedIndex here raises the combos' SelectedIndexChanged. While
        ' mblnShowingSelectionFont is set, those handlers leave the selection's font as it is.
        ' FindString matches the start of an item, so a size of 10.5 finds nothing and is written
        ' into the combo text instead.
        Try
            ' The flag is set before either combo is changed and is cleared after the Try block,
            ' so it is reset even when an exception is handled.
            mblnShowingSelectionFont = True
            'Change point sizes.
            int32Index = Me.cmbSize.FindString(Me.txtNotes.SelectionFont.Size)


            If int32Index = -1 Then
                'if the selection is not found then show it as the combobox text.
                Me.cmbSize.Text = CStr(Me.txtNotes.SelectionFont.Size)
            Else
                Me.cmbSize.SelectedIndex = int32Index
            End If

            ' If the selection's family is not in the list, the first family in the combo is
            ' shown. Because the flag is still set, that name is not applied to the text.
            int32Index = Me.cmbFont.FindString(Me.txtNotes.SelectionFont.Name)

            If int32Index = -1 Then 'If font not found use the first one
                int32Index = 0
            End If
            Me.cmbFont.SelectedIndex = int32Index
        Catch exp As Exception
            HandleException(exp, True)
        End Try
        mblnShowingSelectionFont = False
    End Sub


    ''' <summary>
    ''' Sets the flag for the 24 listed boxes on any character key. KeyPress comes before
    ''' TextChanged, so the TextChanged that follows sees the flag and marks the record edited.
    ''' </summary>
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
            txtNotes.KeyPress, txtName.KeyPress, txtDial_4.KeyPress, txtAddress.KeyPress, txtEmail.KeyPress, _
            txtFax.KeyPress, txtDial_3.KeyPress, txtDial_0.KeyPress, txtCountry.KeyPress, txtDial_2.KeyPress, _
            txtPCode.KeyPress, txtCity.KeyPress, txtDial_1.KeyPress, txtWeb.KeyPress, txtExFld1.KeyPress, _
            txtExFld2.KeyPress, txtExFld4.KeyPress, txtExFld3.KeyPress, txtExFld8.KeyPress, txtExFld7.KeyPress, _
            txtExFld6.KeyPress, txtExFld5.KeyPress, txtExFld10.KeyPress, txtExFld9.KeyPress
        bChangedByUser = True
    End Sub

    'added text change events: this will make sure the change events are triggered for each key presses.
    'Added condition for keyDelete key.
    Private Sub txtBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
            txtNotes.KeyUp, txtName.KeyUp, txtDial_4.KeyUp, txtAddress.KeyUp, txtEmail.KeyUp, _
            txtFax.KeyUp, txtDial_3.KeyUp, txtDial_0.KeyUp, txtCountry.KeyUp, txtDial_2.KeyUp, _
            txtPCode.KeyUp, txtCity.KeyUp, txtDial_1.KeyUp, txtWeb.KeyUp, txtExFld1.KeyUp, _
            txtExFld2.KeyUp, txtExFld4.KeyUp, txtExFld3.KeyUp, txtExFld8.KeyUp, txtExFld7.KeyUp, _
            txtExFld6.KeyUp, txtExFld5.KeyUp, txtExFld10.KeyUp, txtExFld9.KeyUp
        ' Delete raises no KeyPress, so this handles it on key-up and calls TextBoxChangeEvent
        ' directly. The record is marked edited even when nothing was deleted.
        If e.KeyCode = Keys.Delete Then
            bChangedByUser = True
            TextBoxChangeEvent()
            bChangedByUser = False
        End If
    End Sub

    ''' <summary>
    ''' A right-click sets the flag so that a cut, paste or delete from the context menu counts as a
    ''' user edit. The flag stays set until the next TextChanged or TextBoxChangeEvent call clears
    ''' it.
    ''' </summary>
    Private Sub txtBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
            txtNotes.MouseDown, txtName.MouseDown, txtDial_4.MouseDown, txtAddress.MouseDown, txtEmail.MouseDown, _
            txtFax.MouseDown, txtDial_3.MouseDown, txtDial_0.MouseDown, txtCountry.MouseDown, txtDial_2.MouseDown, _
            txtPCode.MouseDown, txtCity.MouseDown, txtDial_1.MouseDown, txtWeb.MouseDown, txtExFld1.MouseDown, _
            txtExFld2.MouseDown, txtExFld4.MouseDown, txtExFld3.MouseDown, txtExFld8.MouseDown, txtExFld7.MouseDown, _
            txtExFld6.MouseDown, txtExFld5.MouseDown, txtExFld10.MouseDown, txtExFld9.MouseDown
        'Really need to avoid this.
        If e.Button = MouseButtons.Right Then bChangedByUser = True
    End Sub
    'added handlers as per above.

    Private Sub txtBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txtNotes.TextChanged, txtName.TextChanged, txtDial_4.TextChanged, txtAddress.TextChanged, txtEmail.TextChanged, _
            txtFax.TextChanged, txtDial_3.TextChanged, txtDial_0.TextChanged, txtCountry.TextChanged, txtDial_2.TextChanged, _
            txtPCode.TextChanged, txtCity.TextChanged, txtDial_1.TextChanged, txtWeb.TextChanged, txtExFld1.TextChanged, _
            txtExFld2.TextChanged, txtExFld4.TextChanged, txtExFld3.TextChanged, txtExFld8.TextChanged, txtExFld7.TextChanged, _
            txtExFld6.TextChanged, txtExFld5.TextChanged, txtExFld10.TextChanged, txtExFld9.TextChanged
        'handles therightClick and TextBoxChange methods
        If bChangedByUser = False Then Exit Sub
        ' Text set by code while the flag is clear, such as when a record is loaded, returns above
        ' and does not mark the record as edited.
        TextBoxChangeEvent()
        bChangedByUser = False
    End Sub

#End Region

#Region "Change Events For Dates On Extra Fields"


    ''' <summary>
    ''' Writes the picker's date into the matching extra field. Value.Date sets the time to
    ''' midnight, so CStr yields only the date in the current culture's format. Assigning Text
    ''' raises that box's TextChanged before ChangedByUser is set, and TextBoxChangeEvent is then
    ''' called directly.
    ''' </summary>
    Private Sub dtpDate1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld1.Text = CStr(dtpDate1.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

    ''' <summary>
    ''' Same as dtpDate1_ValueChanged, for dtpDate2 and txtExFld2.
    ''' </summary>
    Private Sub dtpDate2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld2.Text = CStr(dtpDate2.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

    ''' <summary>
    ''' Same as dtpDate1_ValueChanged, for dtpDate3 and txtExFld3.
    ''' </summary>
    Private Sub dtpDate3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld3.Text = CStr(dtpDate3.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

    ''' <summary>
    ''' Same as dtpDate1_ValueChanged, for dtpDate4 and txtExFld4.
    ''' </summary>
    Private Sub dtpDate4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld4.Text = CStr(dtpDate4.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

    ''' <summary>
    ''' Same as dtpDate1_ValueChanged, for dtpDate5 and txtExFld5.
    ''' </summary>
    Private Sub dtpDate5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld5.Text = CStr(dtpDate5.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

    ''' <summary>
    ''' Same as dtpDate1_ValueChanged, for dtpDate6 and txtExFld6.
    ''' </summary>
    Private Sub dtpDate6_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld6.Text = CStr(dtpDate6.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

    ''' <summary>
    ''' Same as dtpDate1_ValueChanged, for dtpDate7 and txtExFld7.
    ''' </summary>
    Private Sub dtpDate7_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld7.Text = CStr(dtpDate7.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

    ''' <summary>
    ''' Same as dtpDate1_ValueChanged, for dtpDate8 and txtExFld8.
    ''' </summary>
    Private Sub dtpDate8_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld8.Text = CStr(dtpDate8.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

    ''' <summary>
    ''' Same as dtpDate1_ValueChanged, for dtpDate9 and txtExFld9.
    ''' </summary>
    Private Sub dtpDate9_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld9.Text = CStr(dtpDate9.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

    ''' <summary>
    ''' Same as dtpDate1_ValueChanged, for dtpDate10 and txtExFld10.
    ''' </summary>
    Private Sub dtpDate10_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtExFld10.Text = CStr(dtpDate10.Value.Date)
        Me.ChangedByUser = True
        Me.TextBoxChangeEvent()
    End Sub

#End Region

#Region "Window Management Code"

    ''' <summary>
    ''' Writes the form state under the current user's key, which SetWindowSettings reads back.
    ''' Every value is stored as a string.
    ''' </summary>
    Private Sub SaveWindowSettings()
        Dim objRegKey As Microsoft.Win32.RegistryKey

        Try
            objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Example Vendor\FiLO XP\Contacts", True)
            If objRegKey Is Nothing Then

                ' CreateSubKey returns a key handle, which is closed at once, and the key is then
                ' reopened writable so the rest of the method works on a single handle. The
                ' Finally block closes that handle.
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Example Vendor\FiLO XP\Contacts").Close()
                objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Example Vendor\FiLO XP\Contacts", True)
            End If

            ' Nothing about the window is written while it is minimized, so the stored state and
            ' bounds stay as they last were. CStr of the enum stores its number: "0" for normal
            ' and "2" for maximized.
            If Not Me.WindowState = FormWindowState.Minimized Then
                objRegKey.SetValue("WindowState", "" & CStr(Me.WindowState))
                ' Save other settings
                If Not Me.WindowState = FormWindowState.Maximized And Not Me.WindowState = FormWindowState.Minimized Then
                    objRegKey.SetValue("Top", "" & CStr(Me.Location.Y))
                    objRegKey.SetValue("Left", "" & CStr(Me.Location.X))
                    objRegKey.SetValue("Height", "" & CStr(Me.Size.Height))
                    objRegKey.SetValue("Width", "" & CStr(Me.Size.Width))
                End If
            End If
            If Me.tbarFormatting.Visible = False Then
                objRegKey.SetValue("FormatToolbar", "Hide")
            Else
                objRegKey.SetValue("FormatToolbar", "Show")
            End If
            ' The five log column widths are stored whatever the window state, so they are kept
            ' even when the form closes minimized.
            objRegKey.SetValue("CW_Type", "" & CStr(Me.mshtCW_Type))
            objRegKey.SetValue("CW_Date", "" & CStr(Me.mshtCW_Date))
            objRegKey.SetValue("CW_Desc", "" & CStr(Me.mshtCW_Desc))
            objRegKey.SetValue("CW_Note", "" & CStr(Me.mshtCW_Note))
            objRegKey.SetValue("CW_Status", "" & CStr(Me.mshtCW_Status))
        Catch exp As Exception
            HandleException(exp, False)
        Finally
            If Not objRegKey Is Nothing Then
                objRegKey.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Restores what SaveWindowSettings wrote. When the key is missing it is created and the
    ''' geometry block is skipped, so every later read returns Nothing and falls back to its
    ''' default.
    ''' </summary>
    Private Sub SetWindowSettings()
        Dim objRegKey As Microsoft.Win32.RegistryKey

        Try
            objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Example Vendor\FiLO XP\Contacts", True)
            If objRegKey Is Nothing Then      ' Create the key if it doesn't exist
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Example Vendor\FiLO XP\Contacts").Close()
                objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Example Vendor\FiLO XP\Contacts", True)
            Else                                ' Registry Key Exists
                ' Set the Window state first
                If objRegKey.GetValue("WindowState") = "2" Then
                    Me.WindowState = FormWindowState.Maximized
                End If
                If Not Me.WindowState = FormWindowState.Maximized And Not Me.WindowState = FormWindowState.Minimized Then
                    ' IIf evaluates both branches, so CType runs even when the value is missing,
                    ' and CType of Nothing gives 0. A stored value that is not numeric throws, and
                    ' HandleException then skips the settings after it.
                    Me.Top = IIf(objRegKey.GetValue("Top") Is Nothing, 0, CType(objRegKey.GetValue("Top"), Int32))
                    Me.Left = IIf(objRegKey.GetValue("Left") Is Nothing, 0, CType(objRegKey.GetValue("Left"), Int32))
                    ' A missing height or width falls back to 458 or 583.
                    Me.Height = IIf(objRegKey.GetValue("Height") Is Nothing, 458, CType(objRegKey.GetValue("Height"), Int32))
                    Me.Width = IIf(objRegKey.GetValue("Width") Is Nothing, 583, CType(objRegKey.GetValue("Width"), Int32))
                End If
            End If
            ' A stored "Hide" applies the same changes as the hide branch of
            ' mnuCMTbars_Formatting_Click. Any other value leaves the designer layout, with the
            ' toolbar shown.
            If objRegKey.GetValue("FormatToolbar") = "Hide" Then
                tbarFormatting.Visible = False
                cmbFont.Visible = False
                cmbSize.Visible = False
                lblToolBarDivider_1.Visible = False
                TabControl1.Top = 35
                TabControl1.Height += 31
                mnuCMTbars_Formatting.Checked = False
            End If

            ' Column widths default to 80, 80, 180, 230 and 90. Each is read as Int32 and narrowed
            ' to Int16, so a stored value above 32767 fails the conversion and goes to
            ' HandleException.
            Me.mshtCW_Type = CType(IIf(objRegKey.GetValue("CW_Type") Is Nothing, 80, CType(objRegKey.GetValue("CW_Type"), Int32)), Int16)
            Me.mshtCW_Date = CType(IIf(objRegKey.GetValue("CW_Date") Is Nothing, 80, CType(objRegKey.GetValue("CW_Date"), Int32)), Int16)
            Me.mshtCW_Desc = CType(IIf(objRegKey.GetValue("CW_Desc") Is Nothing, 180, CType(objRegKey.GetValue("CW_Desc"), Int32)), Int16)
            Me.mshtCW_Note = CType(IIf(objRegKey.GetValue("CW_Note") Is Nothing, 230, CType(objRegKey.GetValue("CW_Note"), Int32)), Int16)
            Me.mshtCW_Status = CType(IIf(objRegKey.GetValue("CW_Status") Is Nothing, 90, CType(objRegKey.GetValue("CW_Status"), Int32)), Int16)

        Catch exp As Exception
            HandleException(exp, False)
        Finally
            If Not objRegKey Is Nothing Then
                objRegKey.Close()
            End If
        End Try
    End Sub


#End Region

End Class
