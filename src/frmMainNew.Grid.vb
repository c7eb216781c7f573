Option Strict Off
Option Explicit On

Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports Janus.Windows.GridEX
Imports Janus.Windows.ButtonBar
Imports System.Data
Imports System.Data.OleDb

Partial Public Class frmMainNew
    Inherits System.Windows.Forms.Form

    ' *************************************************************************
    ' Purpose: Save the column widths when being resized
    ' *************************************************************************


    Private Sub GridEX1_MouseUp(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        ' *************************************************************************
        ' Purpose: Save the columns width when it's being resized.  This
        '          doesn't detect the moving of columns yet (i.e. drag and drop
        '          move stuff).
        ' *************************************************************************
        Try

            ' We are no longer dragging a value
            mblnItemIsDragged = False

            ' With no column recorded for resizing, there is no width to store.
            If IsNothing(GridEXColumnColumn_Resize) Then
                Exit Sub
            End If

            ' Widths are matched by column caption, not key. Renaming a caption stops that
            ' column's width being recorded. Width is narrowed to Short implicitly under Option
            ' Strict Off.
            Select Case GridEXColumnColumn_Resize.Caption
                Case "Name"
                    mintAdd_Name = GridEXColumnColumn_Resize.Width
                Case "Address"
                    mintAdd_Add = GridEXColumnColumn_Resize.Width
                Case "City"
                    mintAdd_City = GridEXColumnColumn_Resize.Width
                Case "Post Code"
                    mintAdd_PCode = GridEXColumnColumn_Resize.Width
                Case "Home 1"
                    mintAdd_Home1 = GridEXColumnColumn_Resize.Width
                Case "Home 2"
                    mintAdd_Home2 = GridEXColumnColumn_Resize.Width
                Case "Work 1"
                    mintAdd_Work1 = GridEXColumnColumn_Resize.Width
                Case "Work 2"
                    mintAdd_Work2 = GridEXColumnColumn_Resize.Width
                Case "Mobile"
                    mintAdd_Mobile = GridEXColumnColumn_Resize.Width
                Case "Fax"
                    mintAdd_Fax = GridEXColumnColumn_Resize.Width
                Case "Email"
                    mintAdd_Email = GridEXColumnColumn_Resize.Width
                Case "Web"
                    mintAdd_Web = GridEXColumnColumn_Resize.Width
                Case "Title"
                    mintNote_Tile = GridEXColumnColumn_Resize.Width
                Case "Date"
                    mintNote_Date = GridEXColumnColumn_Resize.Width
                Case "Field 1"
                    mintNote_Fld1 = GridEXColumnColumn_Resize.Width
                Case "Field 2"
                    mintNote_Fld2 = GridEXColumnColumn_Resize.Width
                Case "Field 3"
                    mintNote_Fld3 = GridEXColumnColumn_Resize.Width
                Case "Field 4"
                    mintNote_Fld4 = GridEXColumnColumn_Resize.Width
            End Select

        Catch

            ' Ingore as a catalogue column has been selected for resize

        End Try
    End Sub


    Overloads Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        Dim frmNotes As frmNotesNew
        Dim frmAdd As frmAddressNew
        Dim wasPushed As Boolean = True
        'Change the pushed status of the organizer
        Try

            ' An empty grid has no current row to open, so nothing happens.
            If GridEX1.RecordCount > 0 Then

                ' This next bit of code depends on more of the REALLY FRIG code in this program
                ' In the SelectedItem_Changed event, a sub group is removed from the notes item
                ' whenever it's the item that's selected (i.e. more frig code)
                ' Now if the person wants to edit something when(or just add something),
                ' we need the following which then reloads the 'Add' group and thus the item.
                If Microsoft.VisualBasic.Left(abrListItem.Key, 3) = "NOT" And Microsoft.VisualBasic.Left(ButtonBar1.SelectedGroup.Key, 3) <> "NOT" Or _
                   Microsoft.VisualBasic.Left(abrListItem.Key, 3) = "ADD" And Microsoft.VisualBasic.Left(ButtonBar1.SelectedGroup.Key, 3) <> "ADD" Then
                    'Set the buttonbar group and item
                    ButtonBar1.SelectedGroup = ButtonBar1.SelectedItem.Group
                End If

                Me.Cursor = Cursors.WaitCursor
                ' The "NOT" key prefix picks the notes editor; every other group opens the address
                ' editor.
                If Microsoft.VisualBasic.Left(ButtonBar1.SelectedGroup.Key, 3) = "NOT" Then
                    frmNotes = New frmNotesNew

                    With frmNotes
                        'Set the buttonbar group and item
                        .ParentGroup = ButtonBar1.SelectedGroup
                        .ParentListItem = ButtonBar1.SelectedItem
                        'Get the listview item, gridex row etc.
                        .GridEXRowIndex = GridEX1.Row
                        ' The editor is given the MeID of the grid's current row and the row
                        ' index, so it can find the record again.
                        .RecordID = GridEX1.GetValue(GridEX1.RootTable.Columns("MeID"))
                        .NewRecord = False
                        .FormMainInstance = Me
                        ' Show is modeless, so this method carries on while the editor stays open.
                        ' Clearing the local reference afterwards does not close the form.
                        .Show()
                    End With
                    frmNotes = Nothing
                Else
                    frmAdd = New frmAddressNew

                    With frmAdd
                        'Set the buttonbar group and item
                        .ParentGroup = ButtonBar1.SelectedGroup
                        .ParentListItem = ButtonBar1.SelectedItem
                        'Get the listview item, gridex row etc
                        .GridEXRowIndex = GridEX1.Row
                        .RecordID = GridEX1.GetValue(GridEX1.RootTable.Columns("MeID"))
                        .NewRecord = False
                        .FormMainInstance = Me
                        .Show()
                    End With

                    frmAdd = Nothing
                End If
                Me.Cursor = Cursors.Default

                ' Need to close the organizer group thing
                If ToolBar.Buttons(11).Pushed = wasPushed Then
                    GridEX1.CollapseCards()
                End If
            End If


        Catch ex As Exception
            Call HandleException(ex, True)
        End Try

    End Sub

    Private Sub GridEX1_DeletingRecords(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridEX1.DeletingRecords

        Dim strSQL As String
        Dim dcmdData As OleDbCommand
        Dim dconData As OleDbConnection
        Dim SelectedRow As Janus.Windows.GridEX.GridEXSelectedItem
        Dim NumOfItems As Short
        Dim strParentGroup As String

        ' When this one-shot flag is set, it is cleared and the handler returns at once, with no
        ' prompt and no DELETE. e.Cancel stays False, so the grid still removes the selected rows.
        If mblnJustDeleteThem = True Then
            mblnJustDeleteThem = False
            Exit Sub
        End If

        If mblnCurrentViewIsOrganizer = True Then
            ' In the organizer view, deletion is always cancelled before any prompt or database
            ' work.
            e.Cancel = True
            Exit Sub
        End If

        'Check that the person really wants to do this
        If MsgBox("Are you sure you want to permanently delete the selected item(s)?", _
            MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            ' DefaultButton2 makes No the default answer. Cancelling here keeps the rows in the
            ' grid.
            e.Cancel = True
            Exit Sub
        End If

        Try

            dconData = New OleDbConnection(gstrConString)
            dconData.Open()

            ' Only the first three characters of the group key pick the table. "NOT" means
            ' References, and any other prefix means Addresses.
            strParentGroup = Microsoft.VisualBasic.Left(ButtonBar1.SelectedGroup.Key, 3)

            ' The count starts at the grid's total and drops by one per selected row. For example,
            ' 10 records with 3 selected shows "7 Item(s)".
            NumOfItems = GridEX1.RecordCount

            ' Each selected row is deleted by its own statement with no transaction. If one fails,
            ' the rows deleted before it stay deleted.
            For Each SelectedRow In GridEX1.SelectedItems
                'Set the SQL statement - select selected row
                If strParentGroup = "NOT" Then
                    strSQL = "DELETE * FROM [References] WHERE [MeID] = ?"
                Else
                    strSQL = "DELETE * FROM [Addresses] WHERE [MeID] = ?"
                End If

                dcmdData = New OleDbCommand(strSQL, dconData)
                ' OLE DB matches ? placeholders by position, not by name, so the parameter name
                ' here has no effect. Cells(6) is read as the MeID, so reordering the root table's
                ' columns changes which value is deleted.
                dcmdData.Parameters.AddWithValue("MeID", SelectedRow.GetRow.Cells(6).Value)
                dcmdData.ExecuteNonQuery()
                dcmdData.Dispose()

                NumOfItems = NumOfItems - 1
            Next

            StatusBar1.Panels(1).Text = CType(NumOfItems, String) & " Item(s)"

        Catch ex As Exception
            e.Cancel = True
            Call HandleException(ex, True)
        Finally

            'Tidy up
            If Not dcmdData Is Nothing Then
                dcmdData.Dispose()
            End If

            ' The connection is closed and disposed only when it is still open.
            If Not dconData Is Nothing Then
                If dconData.State = ConnectionState.Open Then
                    dconData.Close()
                    dconData.Dispose()
                End If
            End If

        End Try
    End Sub

    Private Sub GridEX1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyUp
        ' *************************************************************************
        ' Purpose: Handle the return key being pressed. Because of a bug in
        '          .NET we need to have the constant mblnAllowDoubleClick, which
        '          tells us if we should allow the double click event to occur or
        '          not, because we've just sucked in a double click twice because
        '          of the bug
        ' *************************************************************************

        If e.KeyCode = Keys.Enter Then
            ' If it's ok to do, then lets do it
            If mblnAllowDoubleClick = True Then
                ' Enter runs the double-click handler directly, with a dummy sender.
                GridEX1_DoubleClick(New [Object], New System.EventArgs)
            End If

            ' Whatever happens set this back to true so that if we change our mind,
            ' then another double click will occur if the return key is pressed again
            mblnAllowDoubleClick = True
        End If
    End Sub

    Private Sub GridEX1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GridEX1.KeyPress
        'Find data that matches string from keypress.
        Dim dummyControl As Button
        ' A temporary Button carries the typed character in its Text so cmdABC_Click can be
        ' reused. It is disposed straight after the call.
        dummyControl = New Button
        dummyControl.Text = e.KeyChar
        cmdABC_Click(dummyControl, New System.EventArgs)
        dummyControl.Dispose()
    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged

        ' RootTable is Nothing until a table is bound to the grid, so the phone menu is not filled
        ' before then.
        If Not GridEX1.RootTable Is Nothing Then
            FillTelephoneNumbersMenu()
        End If

    End Sub

    Private Sub GridEX1_GroupsChanged(ByVal sender As Object, ByVal e As GroupsChangedEventArgs) Handles GridEX1.GroupsChanged
        ' **********************************************************************
        ' Purpose: If the current grid is changed (ie collapse or expand a
        '          group) then save the current grid layout
        ' **********************************************************************

        Dim strFile As String

        ' Depending on which item it is
        If UCase(strDisplayedGroup) = "NOTESGROUP" Then
            strFile = "GridMainNot.gxl"
        Else
            strFile = "GridMainCon.gxl"
        End If

        ' Save the file
        Call SaveGridLayout(GridEX1, strFile)
    End Sub

    Function Is_Catalogue() As Boolean
        ' ******************************************************************************
        ' Purpose: Returns TRUE if there are catalogues for this item
        '
        ' Returns: True/False
        '
        ' Created: code copied from 4.0 app
        ' ******************************************************************************

        Dim strSQL As String
        Dim conData As OleDbDataAdapter
        Dim dstData As New DataSet

        Try

            ' The result defaults to False, so any failure below reports no catalogue.
            Is_Catalogue = False

            ' Make connection
            If strDisplayedGroup = "NotesGroup" Then
                ' CType to Long means only a number is concatenated into the SQL. A non-numeric or
                ' missing MeID throws, and the function then returns False.
                strSQL = "SELECT [MeID] FROM [IntCat_Notes] WHERE [ForeignKey] = " & CType(GridEX1.GetValue(GridEX1.RootTable.Columns("MeID")), Long)
            Else
                strSQL = "SELECT [MeID] FROM [IntCat_Contacts] WHERE [ForeignKey] = " & CType(GridEX1.GetValue(GridEX1.RootTable.Columns("MeID")), Long)
            End If


            ' Fill opens and closes the adapter's own connection when it is not already open.
            conData = New OleDbDataAdapter(strSQL, gstrConString)
            conData.Fill(dstData)

            ' If there's at least one record then return true
            If dstData.Tables(0).Rows.Count > 0 Then
                Is_Catalogue = True
            Else
                Is_Catalogue = False
            End If

        Catch ex As Exception
            Call HandleException(ex, True)
        Finally
            ' Tidy up
            If Not dstData Is Nothing Then
                dstData.Dispose()
            End If

            If Not conData Is Nothing Then
                conData.Dispose()
            End If

        End Try

    End Function

    Private Sub mnuCMGridEX_Catalogue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMGridEX_Catalogue.Click

        Try

            Dim Catalogue As frmCatalogueNew
            Catalogue = New frmCatalogueNew

            Catalogue.ShowExisting = True
            'Added to remove WAITCURSOR
            Catalogue.FormMainInstance = Me
            Catalogue.RecordID = GridEX1.GetValue(GridEX1.RootTable.Columns("MeID"))
            If strDisplayedGroup = "NotesGroup" Then
                ' The dialog caption is the note's Title or the contact's Name, depending on the
                ' displayed group.
                Catalogue.Text = GridEX1.GetValue(GridEX1.RootTable.Columns("Title"))
                Catalogue.NotesItem = True

            Else
                Catalogue.Text = GridEX1.GetValue(GridEX1.RootTable.Columns("Name"))
                Catalogue.NotesItem = False
            End If

            ' ShowDialog is modal, so the form is closed before it is disposed on the next line.
            Catalogue.ShowDialog()

            Catalogue.Dispose()

        Catch ex As Exception
            Call HandleException(ex, True)
        End Try

    End Sub

    Sub LoadSavedLayout(ByVal ThisGrid As Janus.Windows.GridEX.GridEX, ByVal FileName As String)
        ' ******************************************************************************
        ' Purpose: Loads the grid layout from a saved file
        '
        ' Inputs:  ThisGrid - grid to load saved file into
        '          FileName - name of gxl file
        '
        ' Created: code copied from 4.0 app
        ' ******************************************************************************
        Dim FileString As String
        Dim myStream As FileStream


        ' Get the path of the file
        FileString = gstrPath & "\" & FileName
        Dim fs As FileInfo
        fs = New FileInfo(FileString)

        ' If the file exists then open it
        If fs.Exists = True Then
            Try

                With ThisGrid

                    If (.CurrentLayout IsNot Nothing) Then
                        .Update()
                    End If

                    ' FileMode.Open needs the file to exist, which the check above has confirmed.
                    myStream = New System.IO.FileStream(fs.FullName, System.IO.FileMode.Open)
                    .LoadLayoutFile(myStream)
                    myStream.Close()
                End With

            Catch ex As Exception
                Call HandleException(ex, False)
            Finally
                If Not myStream Is Nothing Then
                    myStream.Close()
                End If
            End Try
        End If
    End Sub


    Public Sub SaveGridLayout(ByVal ThisGrid As Janus.Windows.GridEX.GridEX, ByVal FileName As String)
        ' ******************************************************************************
        ' Purpose: SaveGridLayout - Saves the grid layout
        '
        ' Inputs: ThisGrid - grid to save
        '         FileName - name of gxl file
        '
        ' Returns: NONE
        '
        ' Created: code copied from 4.0 app
        ' ******************************************************************************
        Dim FileString As String
        Dim myStream As FileStream

        ' Open the file
        FileString = gstrPath

        Try
            ' FileMode.Create overwrites any existing layout file. Failures are swallowed, so the
            ' layout is simply not saved.
            myStream = New System.IO.FileStream(FileString & "\" & FileName, System.IO.FileMode.Create)
            ThisGrid.SaveLayoutFile(myStream)

            ' Save the layout
            myStream.Close()

        Catch
            '         Just ignore the error, but continue with the program
        End Try


    End Sub

    Private Sub CMenuGridEX_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenuGridEX.Popup

        Dim objMenuItem As System.Windows.Forms.MenuItem

        ' The tests run in order and the first match wins. An empty button bar group or a disabled
        ' toolbar button 0 disables every entry. An empty grid leaves only New enabled.
        If ButtonBar1.SelectedGroup.Items.Count <= 0 Then

            For Each objMenuItem In Me.CMenuGridEX.MenuItems()
                objMenuItem.Enabled = False
            Next

        ElseIf ToolBar.Buttons(0).Enabled = False Then

            For Each objMenuItem In Me.CMenuGridEX.MenuItems()
                objMenuItem.Enabled = False
            Next

        ElseIf GridEX1.RowCount <= 0 Then

            For Each objMenuItem In Me.CMenuGridEX.MenuItems()
                objMenuItem.Enabled = False
            Next

            mnuCMGridEX_New.Enabled = True

        Else
            For Each objMenuItem In Me.CMenuGridEX.MenuItems()
                objMenuItem.Enabled = True
            Next

            ' If there is nothing selected
            If Microsoft.VisualBasic.Left(ButtonBar1.SelectedGroup.Key, 3) <> Microsoft.VisualBasic.Left(ButtonBar1.SelectedItem.Key, 3) Then
                mnuCMGridEX_New.Enabled = False
            Else
                mnuCMGridEX_New.Enabled = True
            End If

            ' If we're dealing with a catalogue item then add the extra catalogue one
            If Is_Catalogue() Then
                mnuCMGridEX_Catalogue.Visible = True
            Else
                mnuCMGridEX_Catalogue.Visible = False
            End If

            ' Add the handlers for the menus
            Call AddCopyMenuItems()
            Call AddMoveMenuItems()
        End If

    End Sub

    Private Sub AddCopyMenuItems()
        ' ******************************************************************************
        ' Purpose: Add the menu items to the menus by copying some code from
        '          the paste_click procedure.
        '
        ' Created: 28th May 2003 during the June Launch
        ' ******************************************************************************
        Dim intI, intNumOfItems, intNumOfGroups, intJ As Integer
        Dim mnuGroup, mnu As MenuItem

        Try

            intNumOfGroups = ButtonBar1.Groups.Count()

            'Clear current menu items
            mnuCMGridEX_CopyTo.MenuItems.Clear()

            'Nasty hack to get around NOTES fields
            If strDisplayedGroup = "AddressGroup" Then
                For intI = 0 To intNumOfGroups - 1
                    'If NOT a NOTE group then add to the menu, else do except
                    If Microsoft.VisualBasic.Left(ButtonBar1.Groups.Item(intI).Key, 3) <> "NOT" Then
                        intNumOfItems = ButtonBar1.Groups.Item(intI).Items.Count()

                        mnuGroup = New MenuItem
                        mnuGroup.Text = ButtonBar1.Groups.Item(intI).Text

                        'Loop through all the items and add a sub menu item for each one
                        For intJ = 0 To intNumOfItems - 1
                            mnu = New MenuItem
                            ' The entries are added in the same order as the group's items, with
                            ' none skipped. A submenu entry's Index therefore equals its item's
                            ' index in the group.
                            mnu = mnuGroup.MenuItems.Add(ButtonBar1.Groups.Item(intI).Items.Item(intJ).Text _
                                                         , AddressOf mnuCopy_Click)

                            'We don't want to allow the user to copy an item to where it came from. So let's disable that bit
                            If abrListItem.Key = ButtonBar1.Groups.Item(intI).Items.Item(intJ).Key Then
                                mnu.Enabled = False
                            End If
                            mnu = Nothing
                        Next

                        mnuCMGridEX_CopyTo.MenuItems.Add(mnuGroup)


                        mnuGroup = Nothing
                    End If

                Next
            Else

                'Loop through every group in the button bar
                For intI = 0 To intNumOfGroups - 1
                    'If NOT a CONTACTS group then add to the menu
                    If Microsoft.VisualBasic.Left(ButtonBar1.Groups.Item(intI).Key, 3) <> "ADD" Then
                        intNumOfItems = ButtonBar1.Groups.Item(intI).Items.Count()

                        mnuGroup = New MenuItem
                        mnuGroup.Text = ButtonBar1.Groups.Item(intI).Text

                        'Loop through all the items and add a sub menu item for each one
                        For intJ = 0 To intNumOfItems - 1
                            mnu = New MenuItem
                            mnu = mnuGroup.MenuItems.Add(ButtonBar1.Groups.Item(intI).Items.Item(intJ).Text _
                                                         , AddressOf mnuCopy_Click)

                            'We don't want to allow the user to copy an item to where it came from. So let's disable that bit
                            If abrListItem.Key = ButtonBar1.Groups.Item(intI).Items.Item(intJ).Key Then
                                mnu.Enabled = False
                            End If
                            mnu = Nothing
                        Next

                        mnuCMGridEX_CopyTo.MenuItems.Add(mnuGroup)


                        mnuGroup = Nothing
                    End If

                Next

            End If

        Catch ex As Exception
            Call HandleException(ex, False)
        End Try

    End Sub

    Private Sub AddMoveMenuItems()
        ' ******************************************************************************
        ' Created: 28th May 2003 as part of the June Launch
        ' ******************************************************************************
        Dim intI, intNumOfItems, intNumOfGroups, intJ As Integer
        Dim mnuGroup, mnu As MenuItem

        Try

            intNumOfGroups = ButtonBar1.Groups.Count()

            'Clear current menu items
            mnuCMGridEX_MoveTo.MenuItems.Clear()

            'Nasty hack to get around NOTES fields
            If strDisplayedGroup = "AddressGroup" Then
                For intI = 0 To intNumOfGroups - 1
                    'If NOT a NOTE group then add to the menu, else do except
                    If Microsoft.VisualBasic.Left(ButtonBar1.Groups.Item(intI).Key, 3) <> "NOT" Then
                        intNumOfItems = ButtonBar1.Groups.Item(intI).Items.Count()

                        mnuGroup = New MenuItem
                        mnuGroup.Text = ButtonBar1.Groups.Item(intI).Text

                        'Loop through all the items and add a sub menu item for each one
                        For intJ = 0 To intNumOfItems - 1
                            mnu = New MenuItem
                            mnu = mnuGroup.MenuItems.Add(ButtonBar1.Groups.Item(intI).Items.Item(intJ).Text _
                                                         , AddressOf mnuMove_Click)

                            'We don't want to allow the user to copy an item to where it came from. So let's disable that bit
                            If abrListItem.Key = ButtonBar1.Groups.Item(intI).Items.Item(intJ).Key Then
                                mnu.Enabled = False
                            End If
                            mnu = Nothing
                        Next

                        mnuCMGridEX_MoveTo.MenuItems.Add(mnuGroup)


                        mnuGroup = Nothing
                    End If

                Next
            Else

                'Loop through every group in the button bar
                For intI = 0 To intNumOfGroups - 1
                    'If NOT a CONTACTS group then add to the menu
                    If Microsoft.VisualBasic.Left(ButtonBar1.Groups.Item(intI).Key, 3) <> "ADD" Then
                        intNumOfItems = ButtonBar1.Groups.Item(intI).Items.Count()

                        mnuGroup = New MenuItem
                        mnuGroup.Text = ButtonBar1.Groups.Item(intI).Text

                        'Loop through all the items and add a sub menu item for each one
                        For intJ = 0 To intNumOfItems - 1
                            mnu = New MenuItem
                            mnu = mnuGroup.MenuItems.Add(ButtonBar1.Groups.Item(intI).Items.Item(intJ).Text _
                                                         , AddressOf mnuMove_Click)

                            'We don't want to allow the user to copy an item to where it came from. So let's disable that bit
                            If abrListItem.Key = ButtonBar1.Groups.Item(intI).Items.Item(intJ).Key Then
                                mnu.Enabled = False
                            End If
                            mnu = Nothing
                        Next

                        mnuCMGridEX_MoveTo.MenuItems.Add(mnuGroup)


                        mnuGroup = Nothing
                    End If

                Next

            End If

        Catch ex As Exception
            Call HandleException(ex, False)
        End Try

    End Sub
    Private Sub mnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intI, intNumberOfGroups As Integer
        Dim grpCurrent As ButtonBarGroup
        Dim itmCurrent As Janus.Windows.ButtonBar.ButtonBarItem

        Try

            'The menu item Key text is the same as the group name

            'Find the correct group
            'Nasty hack to get around NOTES fields
            If strDisplayedGroup = "AddressGroup" Then
                intNumberOfGroups = ButtonBar1.Groups.Count()

                For intI = 0 To intNumberOfGroups - 1
                    ' In the address view, only groups with an "ADD" key prefix are searched for
                    ' the target.
                    If Microsoft.VisualBasic.Left(ButtonBar1.Groups.Item(intI).Key, 3) = "ADD" Then
                        ' The target group is found by matching its Text to the parent submenu's
                        ' Text, using late binding under Option Strict Off. The first group with
                        ' that text wins.
                        If ButtonBar1.Groups.Item(intI).Text = sender.parent.text Then
                            grpCurrent = ButtonBar1.Groups.Item(intI)
                            Exit For
                        End If
                    End If
                Next

                ' sender.index is the entry's position in its submenu. That matches the item index
                ' because the submenu was built in item order.
                itmCurrent = grpCurrent.Items.Item(sender.index)

                'Now call the routine to do the copy
                Call CopyMoveAddress(itmCurrent, "COPY")

            Else

                intNumberOfGroups = ButtonBar1.Groups.Count()

                For intI = 0 To intNumberOfGroups - 1
                    ' In the notes view, only groups with a "NOT" key prefix are searched for the
                    ' target.
                    If Microsoft.VisualBasic.Left(ButtonBar1.Groups.Item(intI).Key, 3) = "NOT" Then
                        If ButtonBar1.Groups.Item(intI).Text = sender.parent.text Then
                            grpCurrent = ButtonBar1.Groups.Item(intI)
                            Exit For
                        End If
                    End If
                Next

                ' The item is picked by the menu entry's position, which follows the group's item
                ' order.
                itmCurrent = grpCurrent.Items.Item(sender.index)

                'Now call the routine to do the copy
                Call CopyMoveNotes(itmCurrent, "COPY")
            End If

        Catch ex As Exception
            Call HandleException(ex, False)
        End Try

    End Sub

End Class
