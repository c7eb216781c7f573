' Handles the address form's phone dialing menu, clipboard actions and its activity log grid.
' AddNumbersToDialMenu rebuilds the dial menu from the phone boxes, and each menu handler passes
' its caption to frmMainForm.DialNumber. ShowLog reloads the mdsLocal table for the record in
' lngRecordID, binds it to GridLog, applies the column widths kept in the mshtCW_ fields, and then
' loads the saved layout. The grid's sizing and mouse-up events write widths back into those
' fields, so widths survive each reload. The filter combo, the delete handler and the double-click
' editor all end up in ShowLog or act on the MeID column.
Imports System.Data.OleDb
Imports Janus.Windows.GridEX

Partial Public Class frmAddressNew
    Inherits System.Windows.Forms.Form


#Region "Phone Dialing Mods"

    ''' <summary>
    ''' Builds the menu from scratch on each call, so it always matches what the boxes hold at that
    ''' moment. Empty or blank boxes get no entry.
    ''' </summary>
    Private Sub AddNumbersToDialMenu()

        Try
            ' Clearing first stops repeat calls from adding duplicate entries.
            CMenuDial.MenuItems.Clear()

            With CMenuDial
                ' Concatenating with "" turns a Nothing Text into an empty string before Trim.
                If Trim("" & txtDial_0.Text) <> "" Then _
                    .MenuItems.Add("Home 1:  " & txtDial_0.Text, AddressOf mnuHome_1_Click)

                If Trim("" & txtDial_1.Text) <> "" Then _
                    .MenuItems.Add("Home 2:  " & txtDial_1.Text, AddressOf mnuHome_2_Click)

                If Trim("" & txtDial_2.Text) <> "" Then _
                    .MenuItems.Add("Work 1:  " & txtDial_2.Text, AddressOf mnuWork_1_Click)

                If Trim("" & txtDial_3.Text) <> "" Then _
                    .MenuItems.Add("Work 2:  " & txtDial_3.Text, AddressOf mnuWork_2_Click)

                If Trim("" & txtDial_4.Text) <> "" Then _
                    .MenuItems.Add("Mobile:  " & txtDial_4.Text, AddressOf mnuMobile_Click)


                ' Each extra field appears only when it holds text and its Tag is "P". The caption
                ' is that field's label text, so a label "Pager" with value " 123 " gives "Pager:
                ' 123".
                If Not Trim("" & txtExFld1.Text) = "" And txtExFld1.Tag = "P" Then _
                    .MenuItems.Add(lblExFld1.Text & ":  " & Trim(txtExFld1.Text), AddressOf mnutxtExFld1_Click)

                If Not Trim("" & txtExFld2.Text) = "" And txtExFld2.Tag = "P" Then _
                    .MenuItems.Add(lblExFld2.Text & ":  " & Trim(txtExFld2.Text), AddressOf mnutxtExFld2_Click)

                If Not Trim("" & txtExFld3.Text) = "" And txtExFld3.Tag = "P" Then _
                    .MenuItems.Add(lblExFld3.Text & ":  " & Trim(txtExFld3.Text), AddressOf mnutxtExFld3_Click)

                If Not Trim("" & txtExFld4.Text) = "" And txtExFld4.Tag = "P" Then _
                    .MenuItems.Add(lblExFld4.Text & ":  " & Trim(txtExFld4.Text), AddressOf mnutxtExFld4_Click)

                If Not Trim("" & txtExFld5.Text) = "" And txtExFld5.Tag = "P" Then _
                    .MenuItems.Add(lblExFld5.Text & ":  " & Trim(txtExFld5.Text), AddressOf mnutxtExFld5_Click)

                If Not Trim("" & txtExFld6.Text) = "" And txtExFld6.Tag = "P" Then _
                    .MenuItems.Add(lblExFld6.Text & ":  " & Trim(txtExFld6.Text), AddressOf mnutxtExFld6_Click)

                If Not Trim("" & txtExFld7.Text) = "" And txtExFld7.Tag = "P" Then _
                    .MenuItems.Add(lblExFld7.Text & ":  " & Trim(txtExFld7.Text), AddressOf mnutxtExFld7_Click)

                If Not Trim("" & txtExFld8.Text) = "" And txtExFld8.Tag = "P" Then _
                    .MenuItems.Add(lblExFld8.Text & ":  " & Trim(txtExFld8.Text), AddressOf mnutxtExFld8_Click)

                If Not Trim("" & txtExFld9.Text) = "" And txtExFld9.Tag = "P" Then _
                    .MenuItems.Add(lblExFld9.Text & ":  " & Trim(txtExFld9.Text), AddressOf mnutxtExFld9_Click)

                If Not Trim("" & txtExFld10.Text) = "" And txtExFld10.Tag = "P" Then _
                    .MenuItems.Add(lblExFld10.Text & ":  " & Trim(txtExFld10.Text), AddressOf mnutxtExFld10_Click)
            End With

        Catch ex As Exception
            ' Any failure goes to HandleException, so the menu may be left only partly filled.
            HandleException(ex, False)
        End Try

    End Sub

    ' Below will be the functions to respond to whenever an item is clicked in the phone
    ' numbers dialing menu.

    Protected Sub mnuHome_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender.text is resolved at run time, because sender is typed Object. The value passed is
        ' the whole menu caption, label prefix included, such as "Home 1:  " followed by the
        ' number.
        frmMainForm.DialNumber("CallHome1", sender.text)
    End Sub


    Protected Sub mnuHome_2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallHome2", sender.text)
    End Sub


    Protected Sub mnuWork_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallWork1", sender.text)
    End Sub


    Protected Sub mnuWork_2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallWork2", sender.text)
    End Sub


    Protected Sub mnuMobile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallMobile", sender.text)
    End Sub


    ''' <summary>
    ''' All ten extra fields share the "CallPhone" key and differ only by the caption they pass.
    ''' </summary>
    Protected Sub mnutxtExFld1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub


    Protected Sub mnutxtExFld2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub


    Protected Sub mnutxtExFld3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub


    Protected Sub mnutxtExFld4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub


    Protected Sub mnutxtExFld5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub


    Protected Sub mnutxtExFld6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub


    Protected Sub mnutxtExFld7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub


    Protected Sub mnutxtExFld8_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub


    Protected Sub mnutxtExFld9_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub


    Protected Sub mnutxtExFld10_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallPhone", sender.text)
    End Sub

    ''' <summary>
    ''' Acts only when the focused control's Name is one of the listed text boxes. Any other control
    ''' does nothing, so a new text box needs its own Case here and in OwnCopyToClipboard.
    ''' </summary>
    Private Sub OwnCutToClipboard()

        Select Case Me.ActiveControl.Name
            Case "txtName" : txtName.Cut()
            Case "txtAddress" : txtAddress.Cut()
            Case "txtCity" : txtCity.Cut()
            Case "txtPCode" : txtPCode.Cut()
            Case "txtCountry" : txtCountry.Cut()
            Case "txtDial_0" : txtDial_0.Cut()
            Case "txtDial_1" : txtDial_1.Cut()
            Case "txtDial_2" : txtDial_2.Cut()
            Case "txtDial_3" : txtDial_3.Cut()
            Case "txtDial_4" : txtDial_4.Cut()
            Case "txtFax" : txtFax.Cut()
            Case "txtEmail" : txtEmail.Cut()
            Case "txtWeb" : txtWeb.Cut()
        End Select

    End Sub


    ''' <summary>
    ''' Mirrors OwnCutToClipboard with the same Name list, but copies without removing the text.
    ''' </summary>
    Private Sub OwnCopyToClipboard()

        Select Case Me.ActiveControl.Name
            Case "txtName" : txtName.Copy()
            Case "txtAddress" : txtAddress.Copy()
            Case "txtCity" : txtCity.Copy()
            Case "txtPCode" : txtPCode.Copy()
            Case "txtCountry" : txtCountry.Copy()
            Case "txtDial_0" : txtDial_0.Copy()
            Case "txtDial_1" : txtDial_1.Copy()
            Case "txtDial_2" : txtDial_2.Copy()
            Case "txtDial_3" : txtDial_3.Copy()
            Case "txtDial_4" : txtDial_4.Copy()
            Case "txtFax" : txtFax.Copy()
            Case "txtEmail" : txtEmail.Copy()
            Case "txtWeb" : txtWeb.Copy()
        End Select

    End Sub

#End Region

    ''' <summary>
    ''' Turns off a fixed set of toolbar buttons by index, along with the log toolbar, grid and
    ''' filter. Adding or reordering ToolBar1 buttons shifts which ones these indexes hit.
    ''' </summary>
    Private Sub DisableButtons()

        With ToolBar1
            .Buttons(4).Enabled = False
            .Buttons(12).Enabled = False
            .Buttons(14).Enabled = False
            .Buttons(16).Enabled = False
            .Buttons(18).Enabled = False
            .Buttons(19).Enabled = False
        End With

        tbrLog.Enabled = False
        GridLog.Enabled = False
        cboGridFilter.Enabled = False

    End Sub


    ''' <summary>
    ''' Reloads the activity log for the current record. "ALL" or "SHOW ALL", in any case, shows
    ''' every type; any other text filters on Type.
    ''' </summary>
    Sub ShowLog(ByVal strShowWhat As String)

        Dim strQuery As String

        Try

            ' Skipping calls made before the form finishes loading avoids querying with a record
            ' ID that is not set yet.
            If Not mblnFormLoaded Then Exit Sub

            ' This will be the statement used to select the records to be shown on the
            ' activity tabs.
            strQuery = "SELECT ActivityLog_Addresses.Type, ActivityLog_Addresses.DateTime, " & _
                        "ActivityLog_Addresses.Description, ActivityLog_Addresses.Note, " & _
                        "ActivityLog_Addresses.MeID, Status.Status " & _
                        "FROM Status RIGHT JOIN ActivityLog_Addresses " & _
                        "ON Status.NumericID = ActivityLog_Addresses.Status " & _
                        "WHERE ActivityLog_Addresses.ParentID = " & CStr(lngRecordID)

            ' The RIGHT JOIN keeps log rows that have no matching Status, leaving their Status
            ' empty. The type filter is added as a placeholder before ORDER BY.
            If UCase(strShowWhat) <> "ALL" And UCase(strShowWhat) <> "SHOW ALL" Then
                strQuery = strQuery & " AND ActivityLog_Addresses.Type = ?"
            End If

            'The following line of code should ALWAYS come after any thing added to filter the records!!
            strQuery = strQuery & " ORDER BY ActivityLog_Addresses.DateTime, ActivityLog_Addresses.Description"

            ' OleDb binds "?" placeholders by position, so the "@Type" name below is only a label.
            ' It must be added in the same order as the placeholder.
            mdaLocal = New OleDb.OleDbDataAdapter(strQuery, modMain.gstrConString)

            If UCase(strShowWhat) <> "ALL" And UCase(strShowWhat) <> "SHOW ALL" Then
                ' The filter value is upper-cased, so "Call" in the combo is matched as "CALL".
                mdaLocal.SelectCommand.Parameters.AddWithValue("@Type", UCase(strShowWhat))
            End If

            ' Fill appends to existing rows, so the table is emptied first to avoid repeating the
            ' previous load.
            mdsLocal.Clear()

            mdaLocal.Fill(mdsLocal)

            'data population:
            If mdsLocal.Rows.Count = 0 Then
                ' The notice shows only when the record has no log rows.
                lblNoRecordNotification.Visible = True
            Else
                lblNoRecordNotification.Visible = False
            End If

            GridLog.ClearStructure()

            With GridLog

                .ClearStructure()

                ' RetrieveStructure then builds columns from the table's fields, in SELECT order:
                ' Type, DateTime, Description, Note, MeID, Status. Other handlers read MeID as
                ' cell index 4.
                .SetDataBinding(mdsLocal, "")

                .RetrieveStructure()

                .AllowAddNew = InheritableBoolean.False
                ' Delete is allowed while add and edit are not. Deletions go through
                ' GridLog_DeletingRecords.
                .AllowDelete = InheritableBoolean.True
                .AllowEdit = InheritableBoolean.False
                .GroupByBoxVisible = False
                .RowHeaders = InheritableBoolean.True
                .SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection

                'format:
                .RootTable.Columns("MeID").Visible = False
                ' These captions are the keys GridLog_MouseUp uses to store resized widths.
                ' Renaming "Date" or "Notes" here means changing its Case there too.
                .RootTable.Columns("DateTime").Caption = "Date"
                .RootTable.Columns("Note").Caption = "Notes"

                ' Widths come from form fields that GridLog_MouseUp updates, so a user's resize
                ' carries over to the next reload.
                .RootTable.Columns("Type").Width = mshtCW_Type
                .RootTable.Columns("DateTime").Width = mshtCW_Date
                .RootTable.Columns("Description").Width = mshtCW_Desc
                .RootTable.Columns("Note").Width = mshtCW_Note
                .RootTable.Columns("Status").Width = mshtCW_Status

                .GroupByBoxVisible = True

            End With

            'formatting:
            Dim objFormatCondition As GridEXFormatCondition
            ' Rows whose Status equals "Completed" are drawn in the system grey text colour.
            objFormatCondition = New GridEXFormatCondition(GridLog.RootTable.Columns("Status"), ConditionOperator.Equal, "Completed")
            objFormatCondition.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.False
            objFormatCondition.FormatStyle.ForeColor = System.Drawing.SystemColors.GrayText
            GridLog.RootTable.FormatConditions.Add(objFormatCondition)

            ' The saved layout is applied last, so its settings override the formatting above.
            Call frmMainForm.LoadSavedLayout(GridLog, "GridConLog.gxl")
        Catch e As Exception
            HandleException(e, True)
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Runs before the grid removes the selected rows. Setting e.Cancel keeps them in the grid.
    ''' </summary>
    Private Sub GridLog_DeletingRecords(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridLog.DeletingRecords

        Dim objCommand As OleDbCommand
        Dim objConnection As OleDbConnection
        Dim objRow As GridEXSelectedItem
        Dim strQuery As String

        ' The second button, No, is the default, so pressing Enter does not delete.
        If MsgBox("Are you sure you want to permanently delete the selected item(s)?", vbYesNo + vbExclamation + vbDefaultButton2) = vbNo Then
            e.Cancel = True
            Exit Sub
        End If

        Try
            'first, check something is selected:
            If GridLog.SelectedItems.Count = 0 Then
                MsgBox("Please select one or more items to be deleted.", vbInformation + vbOKOnly)
                Exit Sub
            End If

            ' One connection is opened and shared by every delete in the loop.
            objConnection = New OleDbConnection(gstrConString)
            Call objConnection.Open()

            For Each objRow In GridLog.SelectedItems
                ' Each selected row is deleted by its MeID, which is cell index 4 in ShowLog's
                ' column order.
                strQuery = "DELETE * FROM [ActivityLog_Addresses] WHERE [MeID] = ?"

                objCommand = New OleDbCommand(strQuery, objConnection)
                ' For example, if the selected rows have MeID 12 and 15, two separate DELETE
                ' commands run.
                objCommand.Parameters.AddWithValue("@MeID", objRow.GetRow.Cells(4).Value)
                Call objCommand.ExecuteNonQuery()
                Call objCommand.Dispose()
            Next objRow

        Catch e1 As Exception
            ' Each DELETE is committed on its own, so rows removed before a failure stay gone in
            ' the database. Cancelling only keeps them in the grid.
            e.Cancel = True
            HandleException(e1, True)
        Finally
            ' The connection is closed only if it got as far as opening.
            If objConnection IsNot Nothing AndAlso objConnection.State = ConnectionState.Open Then
                Call objConnection.Close()
                Call objConnection.Dispose()
            End If

            If objCommand IsNot Nothing Then
                Call objCommand.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' When the grid is empty, a double-click starts a new log item instead of opening one.
    ''' </summary>
    Private Sub GridLog_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridLog.DoubleClick
        Try

            If GridLog.RecordCount <= 0 Then
                Call AddNewLogItem() : Exit Sub
            End If

            Dim objfrm As New frmLog

            Me.Cursor = Cursors.WaitCursor

            objfrm.ParentAddressForm = Me
            objfrm.ShowWhat = "Contact"
            ' The chosen item's MeID, cell 4, tells frmLog which log entry to load. The grid's
            ' current row index is passed along with it.
            objfrm.RecordID = GridLog.SelectedItems(0).GetRow.Cells(4).Value
            objfrm.GridEXRowIndex = GridLog.Row

            ' Modal, so the refresh below waits until frmLog closes.
            Call objfrm.ShowDialog()

            If objfrm.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Have to update the grid, so that if they added or deleted any 
                ' records, the contact form list will be updated.
                Call Me.ShowLog(Me.cboGridFilter.Text)
            End If

            ' Disposal sits in the Try, so it is skipped if showing the dialog or the refresh
            ' throws.
            objfrm.Dispose()

        Catch ex As Exception
            HandleException(ex, False)
        Finally
            ' The cursor is reset in Finally, so it is restored even after an error.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Remembers the column being sized; its final width is read on mouse up.
    ''' </summary>
    Private Sub GridLog_SizingColumn(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.SizingColumnEventArgs) Handles GridLog.SizingColumn
        GridEXColumn_Resize = e.Column
    End Sub


    ''' <summary>
    ''' Saves the width of the last sized column into its mshtCW_ field by caption. For example,
    ''' dragging Notes to 250 stores 250 in mshtCW_Note, and the next ShowLog applies it. The column
    ''' is never reset, so later mouse ups store its width again.
    ''' </summary>
    Private Sub GridLog_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridLog.MouseUp
        If GridEXColumn_Resize Is Nothing Then Exit Sub

        Select Case GridEXColumn_Resize.Caption
            Case "Type" : mshtCW_Type = GridEXColumn_Resize.Width
            Case "Date" : mshtCW_Date = GridEXColumn_Resize.Width
            Case "Description" : mshtCW_Desc = GridEXColumn_Resize.Width
            Case "Notes" : mshtCW_Note = GridEXColumn_Resize.Width
            Case "Status" : mshtCW_Status = GridEXColumn_Resize.Width
        End Select

    End Sub

    Private Sub GridLog_CellEdited(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridLog.CellEdited

    End Sub

    Private Sub GridLog_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridLog.UpdatingRecord

    End Sub

    ''' <summary>
    ''' Item 0 always loads every type. Any other item's text is used as the Type filter.
    ''' </summary>
    Private Sub cboGridFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGridFilter.SelectedIndexChanged
        Dim intCurrentComboIndex As Integer

        intCurrentComboIndex = Me.cboGridFilter.SelectedIndex

        If intCurrentComboIndex = 0 Then
            ShowLog("ALL")
        Else
            ShowLog(Me.cboGridFilter.Text)
        End If

    End Sub
End Class
