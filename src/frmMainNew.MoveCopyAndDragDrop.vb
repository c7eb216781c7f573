' Moves or copies the address or note rows selected in GridEX1 into another group of ButtonBar1,
' started either from a Move menu item or by dragging grid rows onto a side bar item. Both paths
' end in CopyMoveAddress or CopyMoveNotes, chosen by strDisplayedGroup; these ask GetConfirmation
' and then run one SQL statement per selected row on a single OleDb connection. Drag state is
' shared between handlers: MouseDown sets mblnItemIsDragged, DragOver records mCopyOrMove from the
' key state, and DragDrop reads both. DragDrop also uses abrListItem, set when a side bar item is
' opened through OwnButtonBarItemClickEventHandler, to refuse drops on the list already shown.
' RegisteredYet reads one setting row and fills gstrSerialNo.
Imports System.Data.OleDb

Partial Public Class frmMainNew
    Inherits System.Windows.Forms.Form

#Region "Drag and Drop Variables"
#End Region

#Region "Notes and/or Addresses methods"

#Region "Move and Copy Methods"
    ''' <summary>
    ''' Finds the side bar group whose caption matches the text of the clicked menu item's parent
    ''' menu. For the address view it searches groups whose key starts with "ADD", and otherwise
    ''' groups starting with "NOT". It then takes the item at the menu item's index within that
    ''' group as the move destination. sender is used late bound, so its parent and index are
    ''' resolved at run time.
    ''' </summary>
    Private Sub mnuMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intGroupCount As Integer
        Dim i As Integer
        Dim tempGroup As Janus.Windows.ButtonBar.ButtonBarGroup
        Dim tempItem As Janus.Windows.ButtonBar.ButtonBarItem

        Try
            If strDisplayedGroup = "AddressGroup" Then
                intGroupCount = ButtonBar1.Groups.Count
                For i = 0 To intGroupCount - 1
                    ' The key prefix check keeps an address group and a notes group that share a
                    ' caption from being confused.
                    If (Strings.Left(ButtonBar1.Groups.Item(i).Key, 3) = "ADD") AndAlso (ButtonBar1.Groups.Item(i).Text = sender.parent.text) Then
                        tempGroup = ButtonBar1.Groups.Item(i)
                        Exit For
                    End If
                Next i

                ' sender.index is the position of the menu entry, so the menu entries must be in
                ' the same order as the group's items for the right destination to be picked.
                tempItem = tempGroup.Items.Item(sender.index)
                CopyMoveAddress(tempItem, "MOVE")
            Else
                intGroupCount = ButtonBar1.Groups.Count
                For i = 0 To intGroupCount - 1
                    If (Strings.Left(ButtonBar1.Groups.Item(i).Key, 3) = "NOT") AndAlso (ButtonBar1.Groups.Item(i).Text = sender.parent.text) Then
                        tempGroup = ButtonBar1.Groups.Item(i)
                        Exit For
                    End If
                Next i

                tempItem = tempGroup.Items.Item(sender.index)
                CopyMoveNotes(tempItem, "MOVE")
            End If
        Catch exError As Exception
            HandleException(exError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies or moves every selected grid row of the Addresses table into the group whose numeric
    ''' ID comes from the destination item's key. Nothing happens if no row is selected or the user
    ''' answers No. strCopyOrMove must be exactly "MOVE" or "COPY" to build a statement.
    ''' </summary>
    Private Sub CopyMoveAddress(ByVal strDestinationListItem As Janus.Windows.ButtonBar.ButtonBarItem, ByVal strCopyOrMove As String)
        Dim cmdThing As OleDbCommand
        Dim conAddresses As OleDbConnection
        Dim adpAddresses As OleDbDataAdapter
        Dim dtsAddresses As New DataSet
        Dim GridEXRowCount As Long
        Dim mySelectedItem As Janus.Windows.GridEX.GridEXSelectedItem
        Dim drowAddresses As DataRow
        Dim strUpdateSQL As String
        Dim strSelectSQL As String

        Try
            GridEXRowCount = GridEX1.SelectedItems.Count
            ' OrElse means the confirmation box is shown only when at least one row is selected.
            If (GridEXRowCount = 0) OrElse (GetConfirmation(strDestinationListItem, strCopyOrMove) = False) Then
                Exit Sub
            End If

            ' One connection serves every UPDATE or INSERT in the loop, while the SELECT for a
            ' copy runs through its own adapter built from gstrConString.
            conAddresses = New OleDbConnection(gstrConString)
            conAddresses.Open()

            For Each mySelectedItem In GridEX1.SelectedItems
                If strCopyOrMove = "MOVE" Then
                    ' Mid(Key, 5) drops the first four characters of the key, so a key such as
                    ' "ADD_42" gives group 42. Cells(6) of the selected row holds the record's
                    ' MeID. A move changes only IntGroupID and leaves the rest of the row
                    ' untouched.
                    strUpdateSQL = "UPDATE [Addresses] SET " & _
                                   "[IntGroupID] = " & CLng(Mid(strDestinationListItem.Key, 5)) & _
                                   " WHERE [MeID] = " & CLng(mySelectedItem.GetRow.Cells(6).Value)
                ElseIf strCopyOrMove = "COPY" Then
                    ' A copy first reads the full source row by MeID, then rebuilds it as an
                    ' INSERT into the destination group.
                    strUpdateSQL = "SELECT * FROM [Addresses] WHERE [MeID] = " & CLng(mySelectedItem.GetRow().Cells(6).Value)
                    adpAddresses = New OleDbDataAdapter(strUpdateSQL, gstrConString)
                    adpAddresses.Fill(dtsAddresses)
                    If dtsAddresses.Tables(0).Rows.Count <> 0 Then
                        drowAddresses = dtsAddresses.Tables(0).Rows(0)
                        ' MeID is not in the column list. Each text value goes through JetSQLFixup
                        ' inside single quotes, and prefixing "" turns a DBNull field into an
                        ' empty string before the call. Only IntGroupID is written unquoted, as a
                        ' number.
                        strUpdateSQL = "INSERT INTO [Addresses] (" & _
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
                                    "[IntGroupID]) " & _
                                    "VALUES ('" & _
                                        JetSQLFixup("" & drowAddresses.Item("Name")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Address")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("City")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Country")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Post Code")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Phone Home")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Phone_Home_1")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Phone 1")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Phone 2")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Mobile")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Fax")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Email")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("Web")) & _
                                        "', '" & _
                                        JetSQLFixup("" & drowAddresses.Item("MoreNotes")) & _
                                        "', " & _
                                        CLng(Mid(strDestinationListItem.Key, 5)) & _
                                        ")"
                    End If

                    ' Fill appends to the same table, so clearing the DataSet here keeps the next
                    ' copied row at Rows(0) instead of behind an earlier one.
                    dtsAddresses.Clear()
                    If Not dtsAddresses Is Nothing Then
                        dtsAddresses.Dispose()
                    End If
                    If Not adpAddresses Is Nothing Then
                        adpAddresses.Dispose()
                    End If
                End If

                ' Runs the statement built above for this row before moving on to the next
                ' selection. If an exception stops the loop, rows already handled stay changed in
                ' the database.
                cmdThing = New OleDbCommand(strUpdateSQL, conAddresses)
                cmdThing.ExecuteNonQuery()
                cmdThing.Dispose()
            Next mySelectedItem

            ' After a move the rows belong to another group, so they are removed from the
            ' displayed grid. mblnJustDeleteThem is set before Delete runs.
            If strCopyOrMove = "MOVE" Then
                mblnJustDeleteThem = True
                GridEX1.Delete()
            End If
        Catch exError As Exception
            HandleException(exError, True)
        Finally
            ' The loop already disposes each command. This covers a command left undisposed when
            ' ExecuteNonQuery threw.
            If cmdThing IsNot Nothing Then
                cmdThing.Dispose()
            End If
            ' The connection is closed and disposed only if it reached the Open state.
            If Not conAddresses Is Nothing AndAlso conAddresses.State = ConnectionState.Open Then
                conAddresses.Close()
                conAddresses.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as CopyMoveAddress, but works on the References table with its own
    ''' column set.
    ''' </summary>
    Private Sub CopyMoveNotes(ByVal strDestinationListItem As Janus.Windows.ButtonBar.ButtonBarItem, ByVal strCopyOrMove As String)
        Dim cmdThing As OleDbCommand
        Dim conAddresses As OleDbConnection
        Dim adpNotes As OleDbDataAdapter
        Dim dtsNotes As New DataSet
        Dim GridEXRowCount As Long
        Dim mySelectedItem As Janus.Windows.GridEX.GridEXSelectedItem
        Dim drowNotes As DataRow
        Dim strUpdateSQL As String

        Try
            GridEXRowCount = GridEX1.SelectedItems.Count
            If (GridEXRowCount = 0) OrElse (GetConfirmation(strDestinationListItem, strCopyOrMove) = False) Then
                Exit Sub
            End If

            conAddresses = New OleDbConnection(gstrConString)
            conAddresses.Open()

            For Each mySelectedItem In GridEX1.SelectedItems
                If strCopyOrMove = "MOVE" Then
                    strUpdateSQL = "UPDATE [References] SET " & _
                                   "[IntGroupID] = " & CLng(Mid(strDestinationListItem.Key, 5)) & _
                                   " WHERE [MeID] = " & CLng(mySelectedItem.GetRow.Cells(6).Value)
                ElseIf strCopyOrMove = "COPY" Then
                    strUpdateSQL = "SELECT * FROM [References] WHERE [MeID] = " & CLng(mySelectedItem.GetRow().Cells(6).Value)
                    adpNotes = New OleDbDataAdapter(strUpdateSQL, gstrConString)
                    adpNotes.Fill(dtsNotes)
                    If dtsNotes.Tables(0).Rows.Count <> 0 Then
                        drowNotes = dtsNotes.Tables(0).Rows(0)
                        ' Copies eleven fields as quoted strings, including Date, and sets
                        ' IntGroupID to the destination ID taken from the key.
                        strUpdateSQL = "INSERT INTO [References] (" & _
                                        "[Title], " & _
                                        "[Date], " & _
                                        "[Field 1], " & _
                                        "[Field 2], " & _
                                        "[Field 3], " & _
                                        "[Field 4], " & _
                                        "[Phone_1], " & _
                                        "[Phone_2], " & _
                                        "[Email], " & _
                                        "[Web], " & _
                                        "[MoreNotes], " & _
                                        "[IntGroupID]) " & _
                                        "VALUES ('" & _
                                            JetSQLFixup(drowNotes.Item("Title")) & _
                                            "', '" & _
                                            JetSQLFixup(drowNotes.Item("Date")) & _
                                            "', '" & _
                                            JetSQLFixup("" & drowNotes.Item("Field 1")) & _
                                            "', '" & _
                                            JetSQLFixup("" & drowNotes.Item("Field 2")) & _
                                            "', '" & _
                                            JetSQLFixup("" & drowNotes.Item("Field 3")) & _
                                            "', '" & _
                                            JetSQLFixup("" & drowNotes.Item("Field 4")) & _
                                            "', '" & _
                                            JetSQLFixup("" & drowNotes.Item("Phone_1")) & _
                                            "', '" & _
                                            JetSQLFixup("" & drowNotes.Item("Phone_2")) & _
                                            "', '" & _
                                            JetSQLFixup("" & drowNotes.Item("EMail")) & _
                                            "', '" & _
                                            JetSQLFixup("" & drowNotes.Item("Web")) & _
                                            "', '" & _
                                            JetSQLFixup("" & drowNotes.Item("MoreNotes")) & _
                                            "', " & _
                                            CLng(Mid(strDestinationListItem.Key, 5)) & _
                                            ");"
                    End If

                    dtsNotes.Clear()
                    If Not dtsNotes Is Nothing Then
                        dtsNotes.Dispose()
                    End If
                    If Not adpNotes Is Nothing Then
                        adpNotes.Dispose()
                    End If
                End If

                cmdThing = New OleDbCommand(strUpdateSQL, conAddresses)
                cmdThing.ExecuteNonQuery()
                cmdThing.Dispose()
            Next mySelectedItem

            If strCopyOrMove = "MOVE" Then
                mblnJustDeleteThem = True
                GridEX1.Delete()
            End If
        Catch exError As Exception
            HandleException(exError, True)
        Finally
            If cmdThing IsNot Nothing Then
                cmdThing.Dispose()
            End If
            If Not conAddresses Is Nothing AndAlso conAddresses.State = ConnectionState.Open Then
                conAddresses.Close()
                conAddresses.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless the user clicks No. Any action other than "MOVE" gets the copy wording.
    ''' The message names the current group from lblCaption and the destination item's text.
    ''' </summary>
    Private Function GetConfirmation(ByVal strDestinationListItem As Janus.Windows.ButtonBar.ButtonBarItem, ByVal strAction As String) As Boolean
        GetConfirmation = False
        If strAction = "MOVE" Then
            If MsgBox("Are you sure you want to move the selected item(s) from the group '" & _
                      Trim(lblCaption.Text) & "' to '" & strDestinationListItem.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Function
            End If
        Else
            If MsgBox("Are you sure you want to copy the selected item(s) from the group '" & _
                      Trim(lblCaption.Text) & "' to '" & strDestinationListItem.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Function
            End If
        End If
        Return True
    End Function
#End Region

#End Region


#Region "Drag - Drop Events"
    ''' <summary>
    ''' Marks that a press began in the grid. MouseMove needs this before starting a drag, and
    ''' DragDrop uses it to tell grid drags from side bar item drags.
    ''' </summary>
    Private Sub GridEX1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseDown
        mblnItemIsDragged = True
    End Sub

    Private Sub GridEX1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseMove
        If mblnItemIsDragged = True And e.Button = MouseButtons.Left Then
            ' DoDragDrop does not return until the drop ends, so ButtonBar1_DragDrop still sees
            ' mblnItemIsDragged as True for a drag that started in the grid. A False flag there
            ' means the drag began elsewhere, such as a side bar item. The drag starts from the
            ' grid, a shown control (Mono cannot drag from the hidden txtDrag), and only with the
            ' button held, so the moves Mono passes on during the drag do not start another one.
            GridEX1.DoDragDrop(txtDrag.Text, DragDropEffects.Copy Or DragDropEffects.Move)
            ' Cleared once DoDragDrop returns, so further moves with the button held do not start
            ' a new drag until the next MouseDown.
            mblnItemIsDragged = False
        End If
    End Sub

    Private Sub ButtonBar1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBar1.DragOver
        ' KeyState bits follow WinForms: 2 is the right mouse button and 8 the CTRL key. The right
        ' button alone refuses the drop, CTRL held makes it a copy, and anything else is a move.
        ' For example, the left button with CTRL gives KeyState 9, and 9 And 8 = 8, so it is a
        ' copy. The choice is stored in mCopyOrMove on each DragOver for DragDrop to use.
        If e.KeyState = 2 Then
            e.Effect = DragDropEffects.None
        ElseIf (e.KeyState And 8) = 8 Then
            e.Effect = DragDropEffects.Copy
            mCopyOrMove = "COPY"
        Else
            e.Effect = DragDropEffects.Move
            mCopyOrMove = "MOVE"
        End If
    End Sub

    Private Sub ButtonBar1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBar1.DragDrop
        ' An empty mCopyOrMove means no DragOver has set an action since the last dispatched drop.
        If mCopyOrMove = "" Then
            Exit Sub
        End If

        ' A drag not started in the grid is a side bar item being moved between groups. If its
        ' original group and the group it landed in differ in key prefix (address versus notes),
        ' the item is put back. It is removed from the selected group and re-added to the group
        ' found by the original group's key.
        If mblnItemIsDragged = False Then
            If ((Strings.Left(mgrpDraggedItemsOriginalGroup.Key, 3)) <> (Strings.Left(ButtonBar1.SelectedGroup.Key, 3))) Then
                MsgBox("You cannot move an Address Book to a Notebook Group, or a Notebook to an Address Group.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                ButtonBar1.SelectedGroup.Items.Remove(mitmDragged)
                ButtonBar1.Groups(mgrpDraggedItemsOriginalGroup.Key).Items.Add(mitmDragged)
            End If
        Else
            Dim clickPoint As System.Drawing.Point
            ' e.X and e.Y are screen coordinates, so they are converted to ButtonBar1 client
            ' coordinates before the item under the pointer is looked up.
            clickPoint = New Point(e.X, e.Y)
            clickPoint = ButtonBar1.PointToClient(clickPoint)
            Dim listItemToDropIntoo As Janus.Windows.ButtonBar.ButtonBarItem
            listItemToDropIntoo = ButtonBar1.GetItemFromPoint(clickPoint)

            ' The flag is cleared here as well as in MouseMove.
            mblnItemIsDragged = False
            If listItemToDropIntoo Is Nothing Then
                Exit Sub
            End If
            ' abrListItem is the item whose list is being shown, so dropping on it would target
            ' the rows' own group.
            If (abrListItem.Key = listItemToDropIntoo.Key) Then
                MsgBox("You cannot copy or move an item to the address book or notebook it belongs to.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                Exit Sub
            End If
            If strDisplayedGroup = "AddressGroup" Then
                CopyMoveAddress(listItemToDropIntoo, mCopyOrMove)
            Else
                CopyMoveNotes(listItemToDropIntoo, mCopyOrMove)
            End If
            ' Reset only after a dispatched drop. The early exits above leave the last action in
            ' place until the next DragOver overwrites it.
            mCopyOrMove = ""
        End If
    End Sub

    Private Sub ButtonBar1_ItemClick(ByVal sender As Object, ByVal e As Janus.Windows.ButtonBar.ItemEventArgs) Handles ButtonBar1.ItemClick
        OwnButtonBarItemClickEventHandler(e.Item, True)
    End Sub
#End Region

    ''' <summary>
    ''' Opens the list behind a side bar item. It first leaves the organizer view when asked, then
    ''' sets the toolbar's first icon by key prefix and asks for a password when needed. Finally it
    ''' records the item in abrListItem and loads notes for "NOT" keys or addresses for any other
    ''' key.
    ''' </summary>
    Public Sub OwnButtonBarItemClickEventHandler(ByVal e As Janus.Windows.ButtonBar.ButtonBarItem, ByVal ChangeViewFirst As Boolean)
        Dim blnProceed As Boolean = True
        Try
            If ChangeViewFirst AndAlso mblnCurrentViewIsOrganizer Then
                ChangeView()
            End If
            If (Strings.Left(e.Key, 3) = "NOT") Then
                ToolBar.Buttons(0).ImageIndex = 9
            Else
                ToolBar.Buttons(0).ImageIndex = 0
            End If

            ' A password is asked only when opening a different item than the one captioned
            ' (lblCaption.Tag holds its key), the item's Tag is "Y", and a system password is set.
            If ((e.Key <> Trim(lblCaption.Tag)) AndAlso (e.Tag = "Y") AndAlso (gstrSysPassword <> "")) Then
                ' blnProceed is True here, so the test prompts if AskPasswordAtStartUp is off, or
                ' if both AskPasswordAtStartUp and AskPasswordFromWithin are on. With startup on
                ' and from-within off, no prompt appears.
                If ((gobjSettings.AskPasswordAtStartUp = blnProceed And gobjSettings.AskPasswordFromWithin = blnProceed) Or Not (gobjSettings.AskPasswordAtStartUp)) Then
                    Dim frmPassword As New frmPasswordNew
                    ' LoginSucceeded is read right after construction, with no Show call in this
                    ' method. On failure the method returns before abrListItem or the view
                    ' changes.
                    If Not frmPassword.LoginSucceeded Then
                        frmPassword.Close()
                        frmPassword = Nothing
                        Exit Sub
                    Else
                        frmPassword.Close()
                        frmPassword = Nothing
                        mblnAllowDoubleClick = False
                    End If
                End If
            End If

            ' Set only after any password check passes. DragDrop compares each drop target against
            ' this item.
            abrListItem = e

            If (Strings.Left(e.Key, 3) = "NOT") Then
                DoNotes(e)
            Else
                DoAddresses(e)
            End If
        Catch exError As Exception
            HandleException(exError, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the IntSetting row named 'RegisteredVersion'. It returns True and copies the Extra
    ''' column into gstrSerialNo only when Value is "YES" in any letter case. A missing row, a null
    ''' Value or any other value sets gstrSerialNo to "Unregistered" and returns False. On an
    ''' exception the function returns False from the earlier assignment, and gstrSerialNo keeps
    ''' whatever it held before.
    ''' </summary>
    Private Function RegisteredYet() As Boolean
        Try
            Dim strSelectFromIntSettings As String = "SELECT [Value],[Extra] FROM [IntSetting] WHERE [Name] = 'RegisteredVersion'"
            Dim adpIntSetting As OleDbDataAdapter
            Dim dtsIntSetting As DataSet
            RegisteredYet = False
            adpIntSetting = New OleDbDataAdapter(strSelectFromIntSettings, gstrConString)
            dtsIntSetting = New DataSet
            adpIntSetting.Fill(dtsIntSetting)

            If dtsIntSetting.Tables(0).Rows.Count = 0 Then
                gstrSerialNo = "Unregistered"
                Return False
            End If

            If dtsIntSetting.Tables(0).Rows(0).Item("Value") Is System.DBNull.Value Then
                gstrSerialNo = "Unregistered"
                Return False
            End If

            If UCase(dtsIntSetting.Tables(0).Rows(0).Item("Value")) = "YES" Then
                gstrSerialNo = dtsIntSetting.Tables(0).Rows(0).Item("Extra")
                Return True
            Else
                gstrSerialNo = "Unregistered"
                Return False
            End If
        Catch exError As Exception
            HandleException(exError, False)
        End Try
    End Function
End Class
