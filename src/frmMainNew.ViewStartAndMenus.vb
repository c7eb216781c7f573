' Handles start-up and shutdown of the main window, switching between the contacts/notes grid and
' the organizer, and the menu, toolbar and button-bar context-menu commands. Load builds the
' groups and books from the data file, opens the first book and creates the organizer early.
' ChangeView then flips between the two views that share pnlRightGridAbcContainer, using
' mblnCurrentViewIsOrganizer and mblnOrganizerIsLoaded, and the Resize handler applies that state.
' Right-clicks on the button bar store mLIElement and mabrGroupRightClick, and the context-menu
' commands act on those. Most dialogs get FormMainInstance = Me so they can call back into this
' form.
Option Strict Off
Option Explicit On 

Imports System.IO
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Partial Public Class frmMainNew
    Inherits System.Windows.Forms.Form

#Region "Backup & Restore"

    ''' <summary>
    ''' Restores the data file from a chosen backup after two Yes/No prompts, both defaulting to No.
    ''' An empty path from GetRestoreFromFolderFile stops the restore with nothing changed. The
    ''' button bar is rebuilt after the copy whether or not CopyDatabase succeeded; its Boolean
    ''' result only picks the closing message.
    ''' </summary>
    Private Sub mnuRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRestore.Click

        Try

            Dim strMessage As String
            Dim blnYesOrNo As Boolean
            Dim tblNewData As DataTable
            Dim strRestoreFromPath As String

            strMessage = "Restoring a data file will permanently overwrite the contents of your existing"
            strMessage = strMessage & " data file. Are you sure you want to continue?"

            If MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub

            strRestoreFromPath = GetRestoreFromFolderFile()
            If strRestoreFromPath = "" Then Exit Sub

            strMessage = "Please confirm again that you wish to restore your data file." & vbCrLf & vbCrLf
            strMessage = strMessage & "This is an irreversible operation."

            If MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub

            ' The grid is rebound to an empty table and its columns are rebuilt from it before the
            ' copy, so it stops showing rows from the file about to be overwritten.
            tblNewData = New DataTable()           'remove the grid's data
            GridEX1.SetDataBinding(tblNewData, "")
            GridEX1.RetrieveStructure()

            StatusBar1.Panels(1).Text = ""        'clear status bar
            lblCaption.Text = ""                  'clear caption

            'copy the backed up data file
            blnYesOrNo = CopyDatabase(strRestoreFromPath, gobjSettings.DataFileFolder & "\" & gobjSettings.DataFileName)

            ' Groups and then books are rebuilt from the file now in place, in the same order Load
            ' uses.
            AddGroups()
            AddGroupListItems()

            ' Unless the organizer is showing, the first book of the selected group is opened as
            ' if clicked; a group with no books leaves the grid empty.
            If ButtonBar1.SelectedGroup.Items.Count > 0 Then
                If Not CurrentViewIsOrganizer Then
                    OwnButtonBarItemClickEventHandler(ButtonBar1.SelectedGroup.Items(0), True)
                    ButtonBar1.SelectedItem = ButtonBar1.SelectedGroup.Items(0)
                End If
            End If

            If blnYesOrNo = True Then
                MsgBox("Data file has been restored.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information)
            Else
                MsgBox("Data file could not be restored. Please try again later.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            HandleException(ex, True)
        End Try


    End Sub

#End Region

#Region "Change View"

    ''' <summary>
    ''' Switches to the other view: mblnCurrentViewIsOrganizer tells which view is showing now. Each
    ''' view keeps its own window title, saved into one field and restored from the other on every
    ''' switch. Toolbar button 14 and mnuShowHideOrganizer always name the view that is not showing.
    ''' </summary>
    Private Sub ChangeView()

        Try

            If mblnCurrentViewIsOrganizer = True Then

                '"Contacts/Notes" is clicked 

                For Each objControl As Control In pnlRightGridAbcContainer.Controls
                    ' Hides the organizer in the shared panel so it does not cover the grid.
                    If objControl.Name = "OrganizerView" Then objControl.Visible = False
                Next

                m_strCurrentFormTextForOrganizer = Me.Text
                Me.Text = m_strCurrentFormTextForContactsNotes

                pnlABC.Visible = True
                pnlGrid.Visible = True

                ' Returning to the grid with no book selected opens the first book of the selected
                ' group, so the caption has an item to show; with an empty group the caption is
                ' blanked.
                If ButtonBar1.SelectedItem Is Nothing Then
                    If ButtonBar1.SelectedGroup.Items.Count > 0 Then
                        OwnButtonBarItemClickEventHandler(ButtonBar1.SelectedGroup.Items(0), False)
                        ButtonBar1.SelectedItem = ButtonBar1.SelectedGroup.Items(0)
                    End If
                End If

                If ButtonBar1.SelectedItem Is Nothing Then lblCaption.Text = "" Else lblCaption.Text = " " & ButtonBar1.SelectedItem.Text

                ToolBar.Buttons(14).ToolTipText = "Organizer"
                ToolBar.Buttons(14).Text = "Organizer"

                mnuShowHideOrganizer.Text = "&Organizer"

                ' Any group other than NOTESGROUP, compared without regard to case, gets the
                ' address icon.
                If UCase(strDisplayedGroup) = "NOTESGROUP" Then
                    imgCornerIcon.Image = imgNotesIcon.Image
                Else
                    imgCornerIcon.Image = imgAddIcon.Image
                End If

                mblnCurrentViewIsOrganizer = False

            Else

                '"Organizer" is clicked 

                m_strCurrentFormTextForContactsNotes = Me.Text
                Me.Text = m_strCurrentFormTextForOrganizer

                pnlGrid.Visible = False
                pnlABC.Visible = False

                ' The organizer joins the shared panel only on the first switch; later switches
                ' just make it visible again. On the first switch no organizer title has been
                ' saved yet, so the title is replaced by the caption built from the calendar date.
                If mblnOrganizerIsLoaded = False Then
                    movwOrganizer.FormMainInstance = Me
                    pnlRightGridAbcContainer.Controls.Add(movwOrganizer)
                    movwOrganizer.Size = pnlRightGridAbcContainer.Size

                    mblnOrganizerIsLoaded = True
                    lblCaption.Text = " " & Format(movwOrganizer.Calendar.CurrentDate, "Long Date") & " - Organizer"
                    Me.Text = lblCaption.Text
                Else

                    For Each objControl As Control In pnlRightGridAbcContainer.Controls
                        If objControl.Name = "OrganizerView" Then objControl.Visible = True
                    Next

                    ' Later switches refresh the caption with the calendar's current date but keep
                    ' the saved organizer title.
                    lblCaption.Text = " " & Format(movwOrganizer.Calendar.CurrentDate, "Long Date") & " - Organizer"
                End If

                ToolBar.Buttons(14).ToolTipText = "Contacts/Notes"
                ToolBar.Buttons(14).Text = "Contacts/Notes"

                mnuShowHideOrganizer.Text = "&Contacts/Notes"

                imgCornerIcon.Image = imgOrganizerIcon.Image

                mblnCurrentViewIsOrganizer = True

            End If

            ' The flag is flipped before this call because the Resize handler sets the organizer's
            ' visibility from it; the call also fits the organizer to the panel.
            Me.frmMainNew_Resize(New Object, New System.EventArgs())

        Catch ex As Exception
            HandleException(ex, True)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Toolbar indexes 0, 2 and 4 are the buttons ToolBar_ButtonClick routes to New, Delete and
    ''' Print, so buttons and menu items change together. EnableButtonsAndMenus turns these same six
    ''' back on.
    ''' </summary>
    Public Sub DisableButtonsAndMenus()
        ToolBar.Buttons(0).Enabled = False
        ToolBar.Buttons(2).Enabled = False
        ToolBar.Buttons(4).Enabled = False
        mnuNew.Enabled = False
        mnuDelete.Enabled = False
        mnuPrint.Enabled = False
    End Sub

    Public Sub EnableButtonsAndMenus()
        ToolBar.Buttons(0).Enabled = True
        ToolBar.Buttons(2).Enabled = True
        ToolBar.Buttons(4).Enabled = True
        mnuNew.Enabled = True
        mnuDelete.Enabled = True
        mnuPrint.Enabled = True
    End Sub

#Region "Start, close, menus and toolbar"

    ''' <summary>
    ''' Exposes the flag ChangeView flips, so code outside this method can tell which view is
    ''' showing.
    ''' </summary>
    Public ReadOnly Property CurrentViewIsOrganizer() As Boolean
        Get
            Return mblnCurrentViewIsOrganizer
        End Get
    End Property

    ''' <summary>
    ''' The book last right-clicked in the button bar, which frmProtectNew protects or unprotects.
    ''' </summary>
    Public ReadOnly Property LIElementPassword() As Janus.Windows.ButtonBar.ButtonBarItem
        Get
            Return mLIElement
        End Get
    End Property

    ''' <summary>
    ''' Order matters here. Window settings are applied first, and the registration check can close
    ''' the window before anything is built. The button bar must hold its groups before the icon
    ''' size, first group and first book are applied to it.
    ''' </summary>
    Private Sub frmMainNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetWindowSettings()

        ' The menu to register goes away only once the program is registered. An unregistered copy
        ' runs only while the evaluation check lets it.
        If RegisteredYet() Then
            MM_Help.MenuItems.Remove(mnuRegister)
        ElseIf Not EvaluationCheck() Then
            ' Nothing has been opened yet, so there is nothing to save on the way out. The window
            ' closes before it is ever shown; without its menu, Mono does not try to attach one to it.
            blnIsToBeUnloaded = True
            Me.Menu = Nothing
            Me.Close()
            Exit Sub
        End If

        AddGroups()
        AddGroupListItems()
        ' Running the icon-size handler with the small-icons item as sender applies that saved
        ' choice to the groups just built.
        If CMBBar_SmallIcons.Checked Then CMBBar_IconSize_Click(CMBBar_SmallIcons, e)

        If ButtonBar1.Groups.Count > 0 Then
            ButtonBar1.SelectedGroup = ButtonBar1.Groups(0)
            If ButtonBar1.SelectedGroup.Items.Count > 0 Then
                ButtonBar1.SelectedItem = ButtonBar1.SelectedGroup.Items(0)
                OwnButtonBarItemClickEventHandler(ButtonBar1.SelectedItem, False)
            End If
        End If

        movwOrganizer = New OrganizerView
        ' The organizer loads its appointments now, so their reminders come whichever view is shown.
        movwOrganizer.FormMainInstance = Me
        movwOrganizer.CreateControl()
        ' ChangeView needs movwOrganizer to exist, so the organizer is created first. While the
        ' flag is still False, this call brings the organizer into view.
        If gobjSettings.ShowOrganizerAtStartup Then ChangeView()

        If Not fSplash Is Nothing Then fSplash.Close()
    End Sub

    ''' <summary>
    ''' A window closed by the failed evaluation check skips all saving. Otherwise window settings
    ''' and button-bar items are saved, and then the grid's group-change handler runs with no event
    ''' data.
    ''' </summary>
    Private Sub frmMainNew_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If blnIsToBeUnloaded Then Exit Sub
        SaveWindowSettings()
        SaveButtonBarItems()
        GridEX1_GroupsChanged(GridEX1, Nothing)
        ' Setting the reminder form to Nothing disposes it.
        If Not movwOrganizer Is Nothing Then movwOrganizer.frmReminderProperty = Nothing
    End Sub

    Private Sub frmMainNew_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The grid and letter panels are docked. The organizer shares their panel and fills it.
        If mblnOrganizerIsLoaded Then
            movwOrganizer.Visible = mblnCurrentViewIsOrganizer
            ' ClientSize, not Size, so the organizer fits inside the panel's border; ChangeView
            ' first sets Size and then relies on this handler.
            movwOrganizer.Size = pnlRightGridAbcContainer.ClientSize
        End If
    End Sub

    ''' <summary>
    ''' A right click records the item or group the context menu acts on; a left click records the
    ''' item that may be dragged to another group, and the group it came from.
    ''' </summary>
    Private Sub ButtonBar1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonBar1.MouseDown
        ' GetItemFromPoint gives Nothing when the pointer is not over a book, and the right-click
        ' branch uses that to choose between a book and a group.
        Dim itmClicked As Janus.Windows.ButtonBar.ButtonBarItem = ButtonBar1.GetItemFromPoint(New Point(e.X, e.Y))

        If e.Button = MouseButtons.Right Then
            ' A right click on empty space clears mLIElement, which is how CMBBar_Rename_Click
            ' knows to rename the group instead of a book.
            mLIElement = itmClicked
            mjbbItemRightClick = itmClicked
            If itmClicked Is Nothing Then
                ' A group's header, or else the open group's empty space.
                mabrGroupRightClick = ButtonBar1.GetGroupFromPoint(New Point(e.X, e.Y))
                If mabrGroupRightClick Is Nothing Then mabrGroupRightClick = ButtonBar1.SelectedGroup
            Else
                mabrGroupRightClick = itmClicked.Group
            End If
            ' The book entries of the menu act on a book, and group e-mail on an address book only.
            CMBBar_MainFieldNames.Enabled = Not itmClicked Is Nothing
            CMBBar_SetupExtraFields.Enabled = Not itmClicked Is Nothing
            CMBBar_Protect.Enabled = Not itmClicked Is Nothing
            ' Only a book whose key begins with ADD gets group e-mail; Strings.Left returns fewer
            ' characters for a short key instead of failing.
            CMBBar_GroupEmail.Enabled = Not itmClicked Is Nothing AndAlso Strings.Left(itmClicked.Key, 3) = "ADD"
            CMBBar_Rename.Enabled = Not mabrGroupRightClick Is Nothing
        ElseIf Not itmClicked Is Nothing Then
            ' A left click on a book stores it and its group for a drag; a left click on empty
            ' space keeps the earlier values.
            mitmDragged = itmClicked
            mgrpDraggedItemsOriginalGroup = itmClicked.Group
        End If
    End Sub

    Private Sub ToolBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        ' Routing goes by the button's position in the collection, so inserting or reordering
        ' toolbar buttons changes which command runs. Indexes not listed, such as 1 or 7, do
        ' nothing.
        Select Case ToolBar.Buttons.IndexOf(e.Button)
            Case 0 : mnuNew.PerformClick()
            Case 2 : mnuDelete.PerformClick()
            Case 4 : mnuPrint.PerformClick()
            Case 6 : mnuFind.PerformClick()
            Case 8 : DialNumber("", "")
            Case 10 : mnuCard.PerformClick()
            Case 11 : mnuCardHeader.PerformClick()
            Case 12 : mnuList.PerformClick()
            Case 14 : mnuShowHideOrganizer.PerformClick()
            Case 16 : mnuHelpContents.PerformClick()
        End Select
    End Sub

    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click, mnuCMGridEX_New.Click
        ' frmRecord is Object so either editor can be set up through the same late-bound property
        ' calls, which Option Strict Off allows; a misspelt property fails only at run time.
        Dim frmRecord As Object

        ' Nothing is created while the organizer shows or when no book is open. A key starting
        ' with NOT opens the notes editor; any other key opens the address editor.
        If mblnCurrentViewIsOrganizer Or abrListItem Is Nothing Then Exit Sub
        ' A new record goes into the open book, in the editor that fits its kind.
        If Strings.Left(abrListItem.Key, 3) = "NOT" Then
            frmRecord = New frmNotesNew
        Else
            frmRecord = New frmAddressNew
        End If
        With frmRecord
            .ParentGroup = abrListItem.Group
            .ParentListItem = abrListItem
            .NewRecord = True
            .FormMainInstance = Me
            ' Show is modeless, so several records can be open at once and this method returns
            ' right away.
            .Show()
        End With
    End Sub

    Private Sub mnuCMGridEX_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCMGridEX_Open.Click
        GridEX1_DoubleClick(sender, e)
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click, mnuCMGridEX_Delete.Click
        GridEX1.Delete()
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click, mnuCMGridEX_Print.Click
        OwnMnuPrintClickEventHandler()
    End Sub

    ''' <summary>
    ''' The three view items share one handler; mnuList, and any other sender, falls through to view
    ''' 0.
    ''' </summary>
    Private Sub mnuView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCard.Click, mnuCardHeader.Click, mnuList.Click
        If sender Is mnuCard Then
            SetGridView(1)
        ElseIf sender Is mnuCardHeader Then
            SetGridView(9)
        Else
            SetGridView(0)
        End If
    End Sub

    Private Sub mnuShowHideOrganizer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowHideOrganizer.Click
        ChangeView()
    End Sub

    ''' <summary>
    ''' The two items act as a radio pair: exactly one is checked after each click, and every group
    ''' switches to the matching icon view.
    ''' </summary>
    Private Sub CMBBar_IconSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBBar_LargeIcons.Click, CMBBar_SmallIcons.Click
        Dim grp As Janus.Windows.ButtonBar.ButtonBarGroup

        CMBBar_SmallIcons.Checked = sender Is CMBBar_SmallIcons
        CMBBar_LargeIcons.Checked = Not CMBBar_SmallIcons.Checked
        For Each grp In ButtonBar1.Groups
            If CMBBar_SmallIcons.Checked Then
                grp.View = Janus.Windows.ButtonBar.ButtonBarView.SmallIcons
            Else
                grp.View = Janus.Windows.ButtonBar.ButtonBarView.LargeIcons
            End If
        Next
    End Sub

    ''' <summary>
    ''' The book and group dialogs update the button bar themselves through FormMainInstance.
    ''' </summary>
    Private Sub mnuBooksAndGroups_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCreateBook.Click, mnuDeleteBook.Click, mnuCreateGroup.Click, mnuDeleteGroup.Click, mnuOrderGroup.Click, CMBBar_Protect.Click
        ' Object lets all six dialogs share the late-bound FormMainInstance, ShowDialog and
        ' Dispose calls below.
        Dim frmDialog As Object

        If sender Is mnuCreateBook Then
            frmDialog = New frmCreateBookNew
        ElseIf sender Is mnuDeleteBook Then
            frmDialog = New frmDeleteBookNew
        ElseIf sender Is mnuCreateGroup Then
            frmDialog = New frmCreateGroupNew
        ElseIf sender Is mnuDeleteGroup Then
            frmDialog = New frmDeleteGroupNew
        ElseIf sender Is mnuOrderGroup Then
            frmDialog = New frmGroupOrderNew
        Else
            ' The only sender left is CMBBar_Protect, and protecting a book needs a system
            ' password first; without one the user is told and no dialog opens.
            If gstrSysPassword = "" Then
                MsgBox("Please set a password first (Tools, Set Password).", MsgBoxStyle.Information)
                Exit Sub
            End If
            frmDialog = New frmProtectNew
        End If
        ' FormMainInstance is set before ShowDialog so the dialog can reach this form while open;
        ' Dispose follows because a form shown with ShowDialog is not disposed when it closes.
        frmDialog.FormMainInstance = Me
        frmDialog.ShowDialog(Me)
        frmDialog.Dispose()
    End Sub

    Private Sub mnuFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFind.Click
        Dim frmFind As New frmFindNew
        frmFind.FormMainInstance = Me
        ' The find window is modeless and is not disposed here.
        frmFind.Show()
    End Sub

    Private Sub mnuScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScan.Click
        Dim frmScan As New frmCatalogueNew
        frmScan.ShowExisting = False
        frmScan.SilentRun = False
        frmScan.FormMainInstance = Me
        frmScan.ShowDialog(Me)
        frmScan.Dispose()
    End Sub

    Private Sub mnuGroupEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGroupEmail.Click, CMBBar_GroupEmail.Click
        Dim itmBook As Janus.Windows.ButtonBar.ButtonBarItem = abrListItem
        Dim frmEmail As frmGroupEmail

        ' The main-menu item acts on the open book, the context-menu item on the book last
        ' right-clicked; either way it must be an address book.
        If sender Is CMBBar_GroupEmail Then itmBook = mLIElement
        If itmBook Is Nothing OrElse Strings.Left(itmBook.Key, 3) <> "ADD" Then
            MsgBox("Please open an address book first.", MsgBoxStyle.Information)
            Exit Sub
        End If
        frmEmail = New frmGroupEmail
        frmEmail.FormMainInstance = Me
        ' The book's ID is its key from the fifth character on, so a key whose characters from the
        ' fifth read 12 gives ID 12.
        frmEmail.IntGroupItemID = CInt(Mid(itmBook.Key, 5))
        frmEmail.AddressBookName = itmBook.Text
        frmEmail.ShowDialog(Me)
        frmEmail.Dispose()
    End Sub

    ''' <summary>
    ''' MouseDown enables this item only when a book was right-clicked, so mLIElement is set here.
    ''' IsAnAddressBook tells the dialog whether the key starts with ADD.
    ''' </summary>
    Private Sub CMBBar_MainFieldNames_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBBar_MainFieldNames.Click
        Dim frmFields As New frmDefineMainFieldNames

        With frmFields
            .FormMainInstance = Me
            .IntGroupItemID = CLng(Mid(mLIElement.Key, 5))
            .AddBookNotebookName = mLIElement.Text
            .IsAnAddressBook = Strings.Left(mLIElement.Key, 3) = "ADD"
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same precondition as CMBBar_MainFieldNames_Click; this dialog gets no FormMainInstance.
    ''' </summary>
    Private Sub CMBBar_SetupExtraFields_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBBar_SetupExtraFields.Click
        Dim frmFields As New frmSetupExtraFields

        frmFields.IntGroupItemID = CLng(Mid(mLIElement.Key, 5))
        frmFields.BookName = mLIElement.Text
        frmFields.ShowDialog(Me)
        frmFields.Dispose()
    End Sub

    ''' <summary>
    ''' Renames the book or, when no book was right-clicked, the group, in the data file and in the
    ''' button bar.
    ''' </summary>
    Private Sub CMBBar_Rename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBBar_Rename.Click
        Dim frmInput As New frmInputBox
        Dim conData As New OleDbConnection(gstrConString)
        Dim cmdData As OleDbCommand

        ' Exit Sub inside Try still runs Finally, so a cancelled rename still disposes the input
        ' box and the unopened connection.
        Try
            If mLIElement Is Nothing Then
                ' The current name fills the box first. A group's ID is its key from the seventh
                ' character on, two characters further in than a book's.
                frmInput.txtInput.Text = mabrGroupRightClick.Text
                frmInput.ShowInputBox("Rename Group", "Please enter the new name of the group.")
                If frmInput.DialogResult <> DialogResult.OK Then Exit Sub
                cmdData = New OleDbCommand("UPDATE [IntGroup] SET [GroupName] = ? WHERE [MeID] = ?", conData)
                cmdData.Parameters.AddWithValue("GroupName", frmInput.txtInput.Text)
                cmdData.Parameters.AddWithValue("MeID", CInt(Mid(mabrGroupRightClick.Key, 7)))
                mabrGroupRightClick.Text = frmInput.txtInput.Text
            Else
                frmInput.txtInput.Text = mLIElement.Text
                frmInput.ShowInputBox("Rename", "Please enter the new name of the book.")
                If frmInput.DialogResult <> DialogResult.OK Then Exit Sub
                cmdData = New OleDbCommand("UPDATE [IntGroupItem] SET [ItemName] = ? WHERE [MeID] = ?", conData)
                cmdData.Parameters.AddWithValue("ItemName", frmInput.txtInput.Text)
                cmdData.Parameters.AddWithValue("MeID", CInt(Mid(mLIElement.Key, 5)))
                ' The open book's caption and window title follow its new name.
                If mLIElement Is abrListItem Then
                    lblCaption.Text = " " & frmInput.txtInput.Text
                    Me.Text = Replace(Me.Text, mLIElement.Text, frmInput.txtInput.Text)
                End If
                mLIElement.Text = frmInput.txtInput.Text
            End If
            ' The connection opens only after the user confirms, for the one UPDATE built in
            ' either branch. OleDb parameters are positional, so they are added in the order of
            ' the question marks.
            conData.Open()
            cmdData.ExecuteNonQuery()
            cmdData.Dispose()
        Catch ex As Exception
            HandleException(ex, True)
        Finally
            ' State is checked because an exception may come before Open.
            If conData.State = ConnectionState.Open Then conData.Close()
            conData.Dispose()
            frmInput.Dispose()
        End Try
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        Dim frmOptions As New frmOptionsNew

        frmOptions.ShowDialog(Me)
        ' An options dialog that asks to close the program closes the main window, which runs the
        ' Closing handler. Otherwise a loaded organizer rereads its settings.
        If frmOptions.CloseProgram Then
            Me.Close()
        ElseIf mblnOrganizerIsLoaded Then
            movwOrganizer.GetSettings(True)
        End If
        frmOptions.Dispose()
    End Sub

    ''' <summary>
    ''' A password already set must be given before it can be changed.
    ''' </summary>
    Private Sub mnuSetPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetPassword.Click
        If gstrSysPassword <> "" Then
            Dim frmPassword As New frmPasswordNew
            If Not frmPassword.LoginSucceeded Then Exit Sub
        End If
        Dim frmSetPassword As New frmSetPasswordNew
        frmSetPassword.ShowDialog(Me)
        frmSetPassword.Dispose()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim frmAbout As New frmAboutNew
        frmAbout.ShowDialog(Me)
        frmAbout.Dispose()
    End Sub

    ''' <summary>
    ''' Load removes this item once the program is registered, so this runs only on an unregistered
    ''' copy that passed the evaluation check at start-up.
    ''' </summary>
    Private Sub mnuRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRegister.Click
        Dim frmRegister As New frmRegisterNew
        frmRegister.FormMainInstance = Me
        frmRegister.HasNotExpiredYet = True
        frmRegister.RegisterProgram()
        frmRegister.Dispose()
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        ' The path is built the same way as on the login window: the HelpProvider's namespace
        ' appended to gstrPath.
        Help.ShowHelp(Me, gstrPath & hlpMainHelp.HelpNamespace)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' This goes through the same Closing handler as the window's close box, so settings are
        ' saved either way.
        Me.Close()
    End Sub

#End Region

End Class
