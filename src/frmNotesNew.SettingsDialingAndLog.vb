' Restores the notes form's window placement, formatting-toolbar visibility and log-grid column
' widths from a per-user registry subkey, builds a dial popup from the form's phone fields, and
' loads the current record's activity log into the grid. SetWindowSettings fills the column-width
' fields, ShowLog applies them each time it rebinds the grid, and the SizingColumn/MouseUp pair
' updates them when the user drags a column. ShowLog does nothing until mblnFormLoaded is set. It
' reruns when the filter combo changes, after a log item is added, and after an edit dialog
' returns OK. Deletes go to the database row by row, keyed on MeID, and double-clicking opens a
' log dialog for the selected row, or for a new row when the grid is empty.
Imports System.Data.OleDb
Imports Microsoft.Win32

Partial Public Class frmNotesNew
    Inherits System.Windows.Forms.Form

#Region "Old Code"

    ''' <summary>
    ''' Opens the Notes subkey under HKEY_CURRENT_USER with write access. When the subkey is
    ''' missing, it is created and the placement branch is skipped, so the designer size and
    ''' position stay. Each missing value falls back to a default: no "Height" gives 458 and no
    ''' "Width" gives 567.
    ''' </summary>
    Private Sub SetWindowSettings()
        Dim objSubKey As RegistryKey
        Try
            objSubKey = Registry.CurrentUser.OpenSubKey( _
                                    "Software\Melvivik Systems\FiLO XP\Notes", True)

            'if the subkey does not exist , create it 
            If objSubKey Is Nothing Then
                ' CreateSubKey returns an open key, which is closed at once; the reopen below sets
                ' objSubKey so the toolbar and width reads further down have a key to read from.
                Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\Notes").Close()

                objSubKey = Registry.CurrentUser.OpenSubKey( _
                                    "Software\Melvivik Systems\FiLO XP\Notes", True)
            Else
                ' The stored string "2" matches the numeric value of FormWindowState.Maximized.
                If objSubKey.GetValue("WindowState") = "2" Then Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

                ' Bounds are restored only for a normal window; a maximized form keeps its
                ' designer bounds.
                If Me.WindowState <> FormWindowState.Maximized And Me.WindowState <> FormWindowState.Minimized Then

                    ' IIf evaluates both arguments, so CInt also runs on a missing value; that
                    ' result is discarded because the condition selects the default.
                    Me.Top = IIf(objSubKey.GetValue("Top") = Nothing, 0, CInt(objSubKey.GetValue("Top")))
                    Me.Left = IIf(objSubKey.GetValue("Left") = Nothing, 0, CInt(objSubKey.GetValue("Left")))
                    Me.Height = IIf(objSubKey.GetValue("Height") = Nothing, 458, CInt(objSubKey.GetValue("Height")))
                    Me.Width = IIf(objSubKey.GetValue("Width") = Nothing, 567, CInt(objSubKey.GetValue("Width")))
                End If
            End If

            'show/hide formatting toolbar (the toolbar with word processing features):
            If objSubKey.GetValue("FormatToolbar") = "Hide" Then
                ' Only the exact string "Hide" hides the toolbar, both font combos and the
                ' divider; any other or missing value leaves them shown. The tab control then
                ' moves up to 35 and grows by 31 pixels to take the freed space, and the menu
                ' check is cleared so it matches.
                Me.tbarFormatting.Visible = False
                Me.cmbFont.Visible = False
                Me.cmbSize.Visible = False
                Me.lblToolBarDivider_1.Visible = False

                Me.TabControl1.Top = 35
                Me.TabControl1.Height = Me.TabControl1.Height + 31
                Me.mnuCMTbars_Formatting.Checked = False
            End If

            'widths of columns for log grid (top right inner grid)
            mshtCW_Type = IIf(objSubKey.GetValue("CW_Type") = Nothing, 80, CInt(objSubKey.GetValue("CW_Type")))
            ' The defaults are 80, 80, 180, 230 and 90 pixels for Type, Date, Description, Note
            ' and Status. They are kept in fields rather than applied here because the grid's
            ' columns exist only after ShowLog retrieves its structure.
            mshtCW_Date = IIf(objSubKey.GetValue("CW_Date") = Nothing, 80, CInt(objSubKey.GetValue("CW_Date")))
            mshtCW_Desc = IIf(objSubKey.GetValue("CW_Desc") = Nothing, 180, CInt(objSubKey.GetValue("CW_Desc")))
            mshtCW_Note = IIf(objSubKey.GetValue("CW_Note") = Nothing, 230, CInt(objSubKey.GetValue("CW_Note")))
            mshtCW_Status = IIf(objSubKey.GetValue("CW_Status") = Nothing, 90, CInt(objSubKey.GetValue("CW_Status")))

        Catch ex As Exception
            ' A failure part-way through leaves the settings applied so far in place, and the rest
            ' keep their designer values.
            Call HandleException(ex, False)
        Finally
            ' Closing in Finally releases the registry handle on both the success and failure
            ' paths.
            If Not objSubKey Is Nothing Then objSubKey.Close()
        End Try
    End Sub

#End Region

#Region " Dialing "

    ''' <summary>
    ''' Clears the popup first, so each call reflects the current text boxes and blank numbers are
    ''' left out. The two fixed phone boxes qualify whenever they are not blank. Each extra field
    ''' also needs its Tag to be "P", and its caption comes from the matching label. For example,
    ''' lblExFld3 "Mobile" with txtExFld3 " 123 " and Tag "P" gives the item "Mobile:  123".
    ''' </summary>
    Private Sub AddNumbersToDialMenu()
        'sets the phone numbers to the dial button's list popup
        Try
            CMenuDial.MenuItems.Clear()
            With CMenuDial
                ' Concatenating with "" turns a Nothing Text into an empty string before Trim.
                If Trim("" & txtDial_0.Text) <> "" Then
                    .MenuItems.Add("Phone 1:  " & txtDial_0.Text, AddressOf mnuWork_1_Click)
                End If

                If Trim("" & txtDial_1.Text) <> "" Then
                    .MenuItems.Add("Phone 2:  " & txtDial_1.Text, AddressOf mnuWork_2_Click)
                End If

                ' And evaluates both operands, so the Tag comparison runs even when the text is
                ' blank.
                If (Trim("" & txtExFld1.Text) <> "") And (txtExFld1.Tag = "P") Then
                    .MenuItems.Add(lblExFld1.Text & ":  " & Trim(txtExFld1.Text), _
                                    AddressOf mnutxtExFld1_Click)
                End If

                If (Trim("" & txtExFld2.Text) <> "") And (txtExFld2.Tag = "P") Then
                    .MenuItems.Add(lblExFld2.Text & ":  " & Trim(txtExFld2.Text), _
                                    AddressOf mnutxtExFld2_Click)
                End If

                If (Trim("" & txtExFld3.Text) <> "") And (txtExFld3.Tag = "P") Then
                    .MenuItems.Add(lblExFld3.Text & ":  " & Trim(txtExFld3.Text), _
                                    AddressOf mnutxtExFld3_Click)
                End If

                If (Trim("" & txtExFld4.Text) <> "") And (txtExFld4.Tag = "P") Then
                    .MenuItems.Add(lblExFld4.Text & ":  " & Trim(txtExFld4.Text), _
                                    AddressOf mnutxtExFld4_Click)
                End If

                If (Trim("" & txtExFld5.Text) <> "") And (txtExFld5.Tag = "P") Then
                    .MenuItems.Add(lblExFld5.Text & ":  " & Trim(txtExFld5.Text), _
                                    AddressOf mnutxtExFld5_Click)
                End If

                If (Trim("" & txtExFld6.Text) <> "") And (txtExFld6.Tag = "P") Then
                    .MenuItems.Add(lblExFld6.Text & ":  " & Trim(txtExFld6.Text), _
                                    AddressOf mnutxtExFld6_Click)
                End If

                If (Trim("" & txtExFld7.Text) <> "") And (txtExFld7.Tag = "P") Then
                    .MenuItems.Add(lblExFld7.Text & ":  " & Trim(txtExFld7.Text), _
                                    AddressOf mnutxtExFld7_Click)
                End If

                If (Trim("" & txtExFld8.Text) <> "") And (txtExFld8.Tag = "P") Then
                    .MenuItems.Add(lblExFld8.Text & ":  " & Trim(txtExFld8.Text), _
                                    AddressOf mnutxtExFld8_Click)
                End If

                If (Trim("" & txtExFld9.Text) <> "") And (txtExFld9.Tag = "P") Then
                    .MenuItems.Add(lblExFld9.Text & ":  " & Trim(txtExFld9.Text), _
                                    AddressOf mnutxtExFld9_Click)
                End If

                If (Trim("" & txtExFld10.Text) <> "") And (txtExFld10.Tag = "P") Then
                    .MenuItems.Add(lblExFld10.Text & ":  " & Trim(txtExFld10.Text), _
                                    AddressOf mnutxtExFld10_Click)
                End If
            End With

        Catch ex As Exception
            Call HandleException(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' The handler passes the clicked item's whole caption, such as "Phone 1:  123", not the bare
    ''' number. sender.text is late-bound, which works only with Option Strict Off.
    ''' </summary>
    Protected Sub mnuWork_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallWork1", sender.text)
    End Sub

    Protected Sub mnuWork_2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMainForm.DialNumber("CallWork2", sender.text)
    End Sub

    ''' <summary>
    ''' The ten extra-field handlers are identical and share the "CallPhone" key; only the two fixed
    ''' phones get distinct keys.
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

#End Region

    ''' <summary>
    ''' Toolbar buttons are addressed by position (4, 12, 14, 16, 17), so inserting or removing a
    ''' button shifts which ones get disabled.
    ''' </summary>
    Private Sub DisableButtons()
        With Me.ToolBar1

            .Buttons(4).Enabled = False
            .Buttons(12).Enabled = False
            .Buttons(14).Enabled = False
            .Buttons(16).Enabled = False
            .Buttons(17).Enabled = False
        End With

        tbrLog.Enabled = False
        GridLog.Enabled = False
        cboGridFilter.Enabled = False
    End Sub

    ''' <summary>
    ''' "ALL" or "Show All", compared case-insensitively, loads every log row for lngRecordID. Any
    ''' other text is uppercased and bound as the Type filter, so combo text "Call" sends "CALL".
    ''' Rows are ordered by date, then by description.
    ''' </summary>
    Public Sub ShowLog(ByVal strShowWhat As String)

        Dim fc As Janus.Windows.GridEX.GridEXFormatCondition

        Try
            Dim strSQL As String
            Dim blnFilterType As Boolean

            ' Calls made before mblnFormLoaded is set, such as the one raised when
            ' FillGridFilterCombo selects index 0, return without querying.
            If Not mblnFormLoaded Then Exit Sub

            ' The RIGHT JOIN keeps log rows with no matching Status entry, whose Status is then
            ' null. MeID is the fifth column (index 4), which the delete and double-click handlers
            ' read by position.
            strSQL = "SELECT ActivityLog_References.Type, ActivityLog_References.DateTime, ActivityLog_References.Description, ActivityLog_References.Note, ActivityLog_References.MeID, Status.Status" & _
                        " FROM Status RIGHT JOIN ActivityLog_References ON Status.NumericID = ActivityLog_References.Status" & _
                        " WHERE ActivityLog_References.ParentID = " & lngRecordID

            If UCase(strShowWhat) <> "ALL" And UCase(strShowWhat) <> "SHOW ALL" Then
                strSQL &= " AND ActivityLog_References.Type = ?"
                blnFilterType = True
            End If

            strSQL &= " ORDER BY ActivityLog_References.DateTime, ActivityLog_References.Description"

            mdaLocal = New OleDb.OleDbDataAdapter(strSQL, gstrConString)
            ' The parameter is added only when its placeholder was appended. OleDb matches
            ' parameters by position, so the "@Type" name plays no part.
            If blnFilterType Then mdaLocal.SelectCommand.Parameters.AddWithValue("@Type", UCase(strShowWhat))
            ' Clearing before Fill stops a reload from adding rows on top of the previous result.
            mdsLocal.Clear()
            mdaLocal.Fill(mdsLocal)

            ' The "no records" label shows only when the query returns no rows.
            If mdsLocal.Rows.Count = 0 Then
                lblNoRecordNotification.Visible = True
            Else
                lblNoRecordNotification.Visible = False
            End If

            With GridLog
                .ClearStructure()
                With GridLog
                    .ClearStructure()
                    ' Rebinding and RetrieveStructure rebuild the columns from the query, so
                    ' hiding MeID, the captions and the widths must be reapplied after every load.
                    .SetDataBinding(mdsLocal, "")
                    .RetrieveStructure()
                    .AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
                    .AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
                    .AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
                    .GroupByBoxVisible = False
                    .RowHeaders = Janus.Windows.GridEX.InheritableBoolean.False
                    .SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection

                    'note: Janus col width = 1 when hidden

                    .RootTable.Columns.Item("MeID").Visible = False

                    ' GridLog_MouseUp identifies columns by these captions, "Date" and "Notes", so
                    ' renaming them here means changing its Select Case as well.
                    .RootTable.Columns.Item("DateTime").Caption = "Date"
                    .RootTable.Columns.Item("Note").Caption = "Notes"

                    ' These apply the widths held in the fields, which come from the registry or
                    ' from the user's last column drag.
                    .RootTable.Columns.Item("Type").Width = mshtCW_Type
                    .RootTable.Columns.Item("DateTime").Width = mshtCW_Date
                    .RootTable.Columns.Item("Description").Width = mshtCW_Desc
                    .RootTable.Columns.Item("Note").Width = mshtCW_Note
                    .RootTable.Columns.Item("Status").Width = mshtCW_Status

                    .GroupByBoxVisible = True
                End With
            End With

            'Version 5.0.  Completed notes are now struck out and gray. 
            'This formats the status column to show that.
            fc = New Janus.Windows.GridEX.GridEXFormatCondition( _
                GridLog.RootTable.Columns("Status"), _
                Janus.Windows.GridEX.ConditionOperator.Equal, _
                "Completed")
            ' Rows whose Status equals "Completed" are drawn struck through in gray; rows with a
            ' null Status don't match.
            fc.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
            fc.FormatStyle.ForeColor = System.Drawing.SystemColors.GrayText
            GridLog.RootTable.FormatConditions.Add(fc)

            ' This runs after the structure and format condition are rebuilt, so it works on the
            ' columns of this load.
            Call frmMainForm.LoadSavedLayout(GridLog, "GridNotLog.gxl")

        Catch ex As Exception
            Call HandleException(ex, True)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button; No cancels the grid's delete. Each
    ''' selected row is deleted by its MeID (cell 4) with its own command on one shared connection.
    ''' On an error, e.Cancel keeps the rows in the grid, but rows already deleted from the database
    ''' stay deleted because no transaction wraps the loop.
    ''' </summary>
    Private Sub GridLog_DeletingRecords(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridLog.DeletingRecords
        Dim cmdLocal As OleDbCommand
        Dim cnnLocal As OleDbConnection
        Dim objRow As Janus.Windows.GridEX.GridEXSelectedItem
        Dim strSQL As String

        If MsgBox("Are you sure you want to permanently delete the selected item(s)?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            e.Cancel = True
            Exit Sub
        End If

        Try
            If GridLog.SelectedItems.Count = 0 Then
                MsgBox("Please select one or more items to be deleted.", MsgBoxStyle.Information)
                Exit Sub
            End If

            cnnLocal = New OleDbConnection(gstrConString)
            cnnLocal.Open()

            For Each objRow In GridLog.SelectedItems
                ' DELETE * FROM is Jet SQL syntax.
                strSQL = "DELETE * FROM [ActivityLog_References] WHERE [MeID] = ?"
                cmdLocal = New OleDbCommand(strSQL, cnnLocal)
                cmdLocal.Parameters.AddWithValue("@MeID", objRow.GetRow.Cells.Item(4).Value)
                cmdLocal.ExecuteNonQuery()
                cmdLocal.Dispose()
            Next
        Catch ex As Exception
            e.Cancel = True
            Call HandleException(ex, True)
        Finally
            ' On a single-line If, everything after Then, including the part after the colon, is
            ' conditional, so Close and Dispose both run only when the connection is open.
            If Not cnnLocal Is Nothing AndAlso cnnLocal.State = ConnectionState.Open Then cnnLocal.Close() : cnnLocal.Dispose()
            If Not cmdLocal Is Nothing Then cmdLocal.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' On an empty grid this adds a new item instead. Otherwise it opens frmLog modally for the
    ''' first selected row's MeID and the grid's current row, and reloads with the current filter
    ''' text only when the dialog returns OK.
    ''' </summary>
    Private Sub GridLog_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridLog.DoubleClick
        Try
            If GridLog.RecordCount <= 0 Then
                'no rows to open 
                Call AddNewLogItem()
                Exit Sub
            End If

            Dim frmNew As New frmLog

            ' The wait cursor is reset in Finally, even if the dialog throws.
            Me.Cursor = Cursors.WaitCursor

            With frmNew
                .ParentNotesForm = Me
                .ShowWhat = "Note"
                .RecordID = GridLog.SelectedItems(0).GetRow.Cells(4).Value
                .GridEXRowIndex = GridLog.Row
                .ShowDialog()
                If .DialogResult = Windows.Forms.DialogResult.OK Then Me.ShowLog(Me.cboGridFilter.Text)
            End With
            frmNew.Dispose()
        Catch ex As Exception
            Call HandleException(ex, False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Only records which column is being dragged; its final width is read on MouseUp once the drag
    ''' is over.
    ''' </summary>
    Private Sub GridLog_SizingColumn(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.SizingColumnEventArgs) Handles GridLog.SizingColumn
        GridEXColumn_Resize = e.Column
    End Sub

    Private Sub GridLog_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridLog.MouseUp
        If GridEXColumn_Resize Is Nothing Then Exit Sub

        ' Matching is by caption, so "Date" and "Notes" refer to the renamed DateTime and Note
        ' columns, and other captions change nothing. The recorded column is never cleared, so a
        ' later mouse-up copies the same column's width again.
        Select Case GridEXColumn_Resize.Caption
            Case "Type"
                mshtCW_Type = GridEXColumn_Resize.Width
            Case "Date"
                mshtCW_Date = GridEXColumn_Resize.Width
            Case "Description"
                mshtCW_Desc = GridEXColumn_Resize.Width
            Case "Notes"
                mshtCW_Note = GridEXColumn_Resize.Width
            Case "Status"
                mshtCW_Status = GridEXColumn_Resize.Width
        End Select
    End Sub

    Private Sub GridLog_CellEdited(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridLog.CellEdited

    End Sub

#Region "Filter Combo (only applies to top right grid"

    ''' <summary>
    ''' Index 0 is the "Show All" entry that FillGridFilterCombo adds first, so it maps to "ALL";
    ''' other entries pass their type description as the filter.
    ''' </summary>
    Private Sub cboGridFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGridFilter.SelectedIndexChanged
        Dim intID As Integer
        intID = Me.cboGridFilter.SelectedIndex

        If intID = 0 Then
            Call ShowLog("ALL")
        Else
            Call ShowLog(Me.cboGridFilter.Text)
        End If
    End Sub

    ''' <summary>
    ''' "Show All" is added before the Try, so it sits at index 0 even if the query fails. Types
    ''' follow in [Desc] order, and &amp; "" turns DBNull into an empty string. Items are appended
    ''' without clearing, so each call adds another full set. Setting SelectedIndex to 0 raises
    ''' SelectedIndexChanged, which calls ShowLog("ALL").
    ''' </summary>
    Private Sub FillGridFilterCombo()
        Dim cmdLocal As OleDbCommand
        Dim cnnLocal As OleDbConnection
        Dim strSQL As String
        Dim rdrLocal As OleDbDataReader

        cboGridFilter.Items.Add("Show All")
        Try
            cnnLocal = New OleDbConnection(gstrConString)
            cnnLocal.Open()

            strSQL = "SELECT * FROM ActivityLog_Types ORDER BY [Desc] ASC"
            cmdLocal = New OleDbCommand(strSQL, cnnLocal)
            rdrLocal = cmdLocal.ExecuteReader()

            While rdrLocal.Read
                cboGridFilter.Items.Add(rdrLocal.Item("Desc") & "")
            End While
            cboGridFilter.SelectedIndex = 0
        Catch ex As Exception
            Call HandleException(ex, True)
        Finally
            ' The reader is closed before its connection.
            If Not rdrLocal Is Nothing Then rdrLocal.Close()
            If Not cnnLocal Is Nothing AndAlso cnnLocal.State = ConnectionState.Open Then cnnLocal.Close() : cnnLocal.Dispose()
        End Try
    End Sub

#End Region

#Region "Adding a Log Note"

    ''' <summary>
    ''' Opens frmLog in new-record mode and always reloads the grid after the dialog closes,
    ''' whatever its result, unlike the double-click edit path, which reloads only on OK.
    ''' </summary>
    Private Sub AddNewLogItem()

        Dim frmNew As New frmLog

        Try
            Me.Cursor = Cursors.WaitCursor

            With frmNew
                .ParentNotesForm = Me
                .ShowWhat = "Note"
                .NewRecord = True
                .ShowDialog()
            End With
            frmNew.Dispose()
            Call ShowLog(cboGridFilter.Text)
        Catch ex As Exception
            Call HandleException(ex, False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region


End Class
