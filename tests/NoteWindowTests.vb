Imports System.Reflection

''' <summary>
''' The note window (frmNotesNew) and the activity log (frmLog, frmLogTypes), as a user reaches
''' them from the main window.
''' </summary>
Public Class NoteWindowTests

    ''' <summary>A main window with the notebook open, holding notes of these titles.</summary>
    Private Shared Function OpenNotebook(ParamArray titles() As String) As frmMainNew
        ' The rows are inserted after the main window is up and before the notebook item is
        ' clicked, so the grid that the click loads includes them. Each row goes into IntGroupID
        ' 2, the group that the later MeID lookup filters on.
        Dim frmMain As frmMainNew = OpenMainWindow()
        For Each strTitle As String In titles
            Query("INSERT INTO [References] (Title, Date, [Field 1], Phone_1, Email, Web, IntGroupID) VALUES (?, '2024-03-05', 'Author of ' || ?, '555 0101', 'someone@example.org', 'http://example.org', 2)", strTitle, strTitle)
        Next
        ' The group and then the item are made current on the bar, and the click handler is called
        ' directly with that item, so the main window loads the notebook with the same selection
        ' that a click would leave.
        Dim item As Janus.Windows.ButtonBar.ButtonBarItem = frmMain.ButtonBar1.Groups("NOTGRP2").Items("NOT-2")
        frmMain.ButtonBar1.SelectedGroup = item.Group
        frmMain.ButtonBar1.SelectedItem = item
        frmMain.OwnButtonBarItemClickEventHandler(item, True)
        Return frmMain
    End Function

    ''' <summary>Opens the main grid's current note with the grid's context menu Open.</summary>
    Private Shared Function OpenNote(ByVal frmMain As frmMainNew) As frmNotesNew
        ' Open acts on the grid's current row, which right after OpenNotebook is the first note
        ' inserted; that is why the tests open "Alpha".
        frmMain.mnuCMGridEX_Open.PerformClick()
        ' DoEvents lets the queued window messages run, so the note window opened by the menu is
        ' shown before OpenForms is searched.
        Application.DoEvents()
        ' Last takes the final note window in OpenForms, and it throws if none was opened.
        Return Application.OpenForms.OfType(Of frmNotesNew).Last()
    End Function

    ''' <summary>Posts a click of the toolbar button, for a window answered inside Answering.</summary>
    Private Shared Function Posted(ByVal bar As ToolBar, ByVal strTag As String) As Boolean
        ' BeginInvoke queues the click on the bar's message loop instead of running it now, so the
        ' answering function returns first and the window handles the click once its own loop
        ' runs. The result is always True so that Posted can be returned as the answer.
        bar.BeginInvoke(New MethodInvoker(Sub() ClickButton(bar, strTag)))
        Return True
    End Function

    ''' <summary>Types text into a box as the keyboard does: a key press, then the new text.</summary>
    Private Shared Sub Type(ByVal box As Control, ByVal strText As String)
        ' OnKeyPress is protected on Control, so it is reached by reflection. Raising it with 'x'
        ' runs any KeyPress handler of the box as for typed input; the character is not inserted,
        ' because Text is then set in full.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(box, New Object() {New KeyPressEventArgs("x"c)})
        box.Text = strText
    End Sub

    ''' <summary>
    ''' Joins the Title cell of each grid row in row order with commas, e.g. "Alpha,Beta"; an empty
    ''' grid gives an empty string.
    ''' </summary>
    Private Shared Function Titles(ByVal frmMain As frmMainNew) As String
        Return String.Join(",", frmMain.GridEX1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Title").Value)))
    End Function

    <Fact>
    Public Sub NotebookListsItsNotesAndOpenShowsTheNote()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha", "Beta")
        Assert.Equal("Alpha,Beta", Titles(frmMain))

        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        ' Each expected value comes from OpenNotebook's row for "Alpha": Title fills the caption
        ' and title box, Field 1 fills the author box, and Phone_1 fills the first dial box.
        Assert.Equal({"Alpha", "Alpha", "Author of Alpha", "555 0101"},
                     {frmNote.Text, frmNote.txtTitle.Text, frmNote.txtAuthor.Text, frmNote.txtDial_0.Text})
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub NewNoteIsSavedListedAndReopensWithItsExtraFields()
        ' No titles are given, so the notebook starts empty and after saving the grid holds
        ' "Gamma" alone.
        Dim frmMain As frmMainNew = OpenNotebook()
        ' The row as the set-up dialog writes it: every field named (blank when unused), typed and aligned.
        Query("INSERT INTO ExtraFieldMetaData VALUES (2, 'Shelf', '', '', '', '', '', '', '', '', '', " &
              "'L', 'L', 'L', 'L', 'L', 'L', 'L', 'L', 'L', 'L', 'T', 'T', 'T', 'T', 'T', 'T', 'T', 'T', 'T', 'T')")
        ' Single asserts that New opened exactly one note window; it throws on none or on more.
        frmMain.mnuNew.PerformClick()
        Dim frmNote As frmNotesNew = Application.OpenForms.OfType(Of frmNotesNew).Single()
        Assert.Equal("New Note", frmNote.Text)
        Type(frmNote.txtTitle, "Gamma")
        ' txtExFld1 is the first extra field, named 'Shelf' in the metadata row above. Its value
        ' is expected in column Field1 of ExtraFieldsReferences, keyed by the note's MeID.
        Type(frmNote.txtExFld1, "B4")
        ' SaveClose saves and leaves the window not visible, so the test checks Visible rather
        ' than whether the window is gone.
        ClickButton(frmNote.ToolBar1, "SaveClose")

        Assert.False(frmNote.Visible)
        Assert.Equal("Gamma", Titles(frmMain))
        ' The MeID is found by title and group 2 so that the extra-field row can be matched on
        ' ReferencesID.
        Dim lngID As Long = CLng(Query("SELECT MeID FROM [References] WHERE Title = 'Gamma' AND IntGroupID = 2").Rows(0)(0))
        Assert.Equal("B4", Query("SELECT Field1 FROM ExtraFieldsReferences WHERE ReferencesID = ?", lngID).Rows(0)(0))
        ' Reopening must read Field1 back from the database into the box, which shows the value
        ' was stored and not only kept in the window.
        frmNote = OpenNote(frmMain)
        Assert.Equal("B4", frmNote.txtExFld1.Text)
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub EditedNoteIsSavedWithItsFormattedNotesAndTheGridShowsIt()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        Type(frmNote.txtTitle, "Alpha revised")
        Type(frmNote.txtNotes, "Hello world")
        ' Selects characters 0 to 4, "Hello", so that only that word is made bold and the Bold
        ' button then shows as pushed.
        frmNote.txtNotes.Select(0, 5)
        ClickButton(frmNote.tbarFormatting, "Bold")
        Assert.True(frmNote.btnBold.Pushed)
        ClickButton(frmNote.ToolBar1, "SaveClose")

        Assert.Equal("Alpha revised", Titles(frmMain))
        ' Only one note exists, so Rows(0) is the edited one.
        Assert.Equal("Alpha revised", Query("SELECT Title FROM [References]").Rows(0)(0))
        frmNote = OpenNote(frmMain)
        ' TrimEnd keeps trailing whitespace in the reloaded rich text from failing the match.
        Assert.Equal("Hello world", frmNote.txtNotes.Text.TrimEnd())
        ' After the reload, "Hello" (0 to 4) must still be bold and "world" (6 to 10) must not, so
        ' the formatting is saved with the notes.
        frmNote.txtNotes.Select(0, 5)
        Assert.True(frmNote.txtNotes.SelectionFont.Bold)
        frmNote.txtNotes.Select(6, 5)
        Assert.False(frmNote.txtNotes.SelectionFont.Bold)
        ' A selection grown from the keyboard over larger bold text leaves it so, and unedited.
        ShiftRightOverLargerBoldText(frmNote.txtNotes, 6)
        ' In RTF \fs28 is a font size of 28 half-points, that is 14 points, and \b is bold, so
        ' "world" must now be 14-point bold.
        Assert.Contains("\fs28\b world", frmNote.txtNotes.Rtf)
        Assert.Null(frmNote.State)
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub DeletedNoteLeavesTheDatabaseAndTheGrid()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha", "Beta")
        ' Delete removes the current row, "Alpha", after Yes answers the confirmation, leaving
        ' "Beta" in the grid and one row in the table.
        Answering(Function(f) Press(f, "Yes"), Sub() frmMain.mnuDelete.PerformClick())
        Assert.Equal("Beta", Titles(frmMain))
        Assert.Equal(1, Query("SELECT * FROM [References]").Rows.Count)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksAndSaves()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        Type(frmNote.txtTitle, "Alpha revised")

        ' Cancel on the save prompt keeps the window open. The returned texts identify the prompt
        ' by "save the changes".
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "Cancel"), Sub() frmNote.Close())
        Assert.Contains(seen, Function(s) s.Contains("save the changes"))
        Assert.True(frmNote.Visible)
        ' Yes on the same prompt saves the edited title and then closes the window.
        Answering(Function(f) Press(f, "Yes"), Sub() frmNote.Close())
        Assert.False(frmNote.Visible)
        Assert.Equal("Alpha revised", Query("SELECT Title FROM [References]").Rows(0)(0))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub PreviousNextFirstAndLastMoveThroughTheNotebook()
        ' The walk from "Alpha" runs: Down gives Beta, Last gives Gamma, Up gives Beta, First
        ' gives Alpha, Next gives Beta, Previous gives Alpha.
        Dim frmMain As frmMainNew = OpenNotebook("Alpha", "Beta", "Gamma")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        Dim shown As New List(Of String)
        ClickButton(frmNote.ToolBar1, "Down") : shown.Add(frmNote.txtTitle.Text)
        frmNote.mnuCMDown_Last.PerformClick() : shown.Add(frmNote.txtTitle.Text)
        ClickButton(frmNote.ToolBar1, "Up") : shown.Add(frmNote.txtTitle.Text)
        frmNote.mnuCMUp_First.PerformClick() : shown.Add(frmNote.txtTitle.Text)
        frmNote.mnuCMDown_Next.PerformClick() : shown.Add(frmNote.txtTitle.Text)
        frmNote.mnuCMUp_Previous.PerformClick() : shown.Add(frmNote.txtTitle.Text)
        Assert.Equal({"Beta", "Gamma", "Beta", "Alpha", "Beta", "Alpha"}, shown)
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub EditMenuActsOnTheNotesAndCopyAddressCopiesTheFields()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        Type(frmNote.txtNotes, "one two")
        ' "one two" with (0, 4) selected cuts "one ", leaving "two". Pasting at the end then gives
        ' "twoone ", Select All selects all of it, and Delete leaves the box empty.
        frmNote.txtNotes.Select(0, 4)
        frmNote.mnuCMEdit_Cut.PerformClick()
        frmNote.txtNotes.Select(frmNote.txtNotes.TextLength, 0)
        frmNote.mnuCMEdit_Paste.PerformClick()
        Assert.Equal("twoone ", frmNote.txtNotes.Text)
        frmNote.mnuCMEdit_SelectAll.PerformClick()
        Assert.Equal("twoone ", frmNote.txtNotes.SelectedText)
        frmNote.mnuCMEdit_Delete.PerformClick()
        Assert.Equal("", frmNote.txtNotes.Text)

        ' Copy Address puts the title and the author on successive lines; StartsWith leaves room
        ' for further fields after them.
        frmNote.mnuCMUp_CopyAddress.PerformClick()
        Assert.StartsWith("Alpha" & vbCrLf & "Author of Alpha", Clipboard.GetText())
        ' No answers the save prompt that the edited notes raise, so the window closes without
        ' saving.
        Answering(Function(f) Press(f, "No"), Sub() frmNote.Close())
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ToolbarEditButtonsActOnTheFieldInUse()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        ' With the clipboard empty and the title box focused, Paste must open no dialog, so the
        ' list of answered texts stays empty.
        Clipboard.Clear()
        frmNote.txtTitle.Focus()
        Assert.Empty(Answering(Function(f) Press(f, "OK"), Sub() MouseClickButton(frmNote.ToolBar1, "Paste")))
        frmNote.txtTitle.SelectAll()
        ' With the whole title selected, Copy puts exactly "Alpha" on the clipboard.
        MouseClickButton(frmNote.ToolBar1, "Copy")
        Assert.Equal("Alpha", Clipboard.GetText())
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub EmailFromANoteOpensTheMailAndLogsIt()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        ' Email logging is on and set to ask first, so sending mail raises the "log this email"
        ' prompt that Yes answers.
        gobjSettings.LogEmails = True
        gobjSettings.AskIfLogPhoneCallsAndEmails = True
        Dim seen As List(Of String) = Nothing
        ' The mail link is "mailto:" followed by the note's Email field.
        Assert.Equal("mailto:someone@example.org",
                     Opened(Sub() seen = Answering(Function(f) Press(f, "Yes"), Sub() frmNote.btnEmail.PerformClick())))
        Assert.Contains(seen, Function(s) s.Contains("log this email"))
        Dim row As DataRow = Query("SELECT * FROM ActivityLog_References").Rows(0)
        ' The entry belongs to the only note (ParentID 1), has the type "Email", and its text is
        ' "Emailed at " plus the address.
        Assert.Equal({"1", "Email", "Emailed at someone@example.org"}, {CStr(row("ParentID")), CStr(row("Type")), CStr(row("Description"))})
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub WebFromANoteOpensThePage()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        ' The Web field is opened as it is stored, with nothing added.
        Assert.Equal("http://example.org", Opened(Sub() frmNote.btnWeb.PerformClick()))
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub DialFromANoteDialsAndLogsTheCall()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        gobjSettings.LogPhoneCalls = True
        gobjSettings.AskIfLogPhoneCallsAndEmails = True
        ' With the Windows dialer off, the number goes to DDialCtl. LastNumber is cleared first so
        ' that only this call's number can match.
        gobjSettings.UseWindowsDialer = False
        DDIALLib.DDialCtl.LastNumber = ""
        Dim blnDialled As Boolean
        ' Start Call is pressed only on the first call window. Once blnDialled is set, later
        ' windows fall through to Close, and Yes is tried only where Close is not pressed.
        Dim seen As List(Of String) = Answering(Function(f)
                                                    If TypeOf f Is frmNewCallNew AndAlso Not blnDialled Then
                                                        blnDialled = Press(f, "Start Call")
                                                        Return False
                                                    End If
                                                    Return Press(f, "Close") OrElse Press(f, "Yes")
                                                End Function,
                                                Sub() frmNote.CMenuDial.MenuItems(0).PerformClick())
        ' Trim allows padding around the number that the dialer recorded.
        Assert.Equal("555 0101", DDIALLib.DDialCtl.LastNumber.Trim())
        Assert.Contains(seen, Function(s) s.Contains("log this telephone call"))
        Dim row As DataRow = Query("SELECT * FROM ActivityLog_References").Rows(0)
        ' The description is "Telephoned on " plus the number dialled from Phone_1.
        Assert.Equal({"1", "Phone Call", "Telephoned on 555 0101"}, {CStr(row("ParentID")), CStr(row("Type")), CStr(row("Description"))})
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub HiddenFormattingBarStaysHiddenWhenTheWindowOpensAgain()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        ' Clicking the menu item hides the formatting bar. After a close and reopen it must still
        ' be hidden and the item unchecked, so the choice outlives the window.
        frmNote.mnuCMTbars_Formatting.PerformClick()
        Assert.False(frmNote.tbarFormatting.Visible)
        frmNote.Close()
        frmNote = OpenNote(frmMain)
        Assert.False(frmNote.tbarFormatting.Visible)
        Assert.False(frmNote.mnuCMTbars_Formatting.Checked)
        ' The second click shows the bar again, so later tests do not open with it hidden.
        frmNote.mnuCMTbars_Formatting.PerformClick()
        frmNote.Close()
        frmMain.Close()
    End Sub

    ''' <summary>A log entry of note 1.</summary>
    Private Shared Sub AddLog(ByVal strType As String, ByVal strDesc As String, ByVal strDate As String)
        ' ParentID is fixed at 1, the first note, and Status at 0. The arguments go in placeholder
        ' order (type, date, description), which differs from the parameter order.
        Query("INSERT INTO ActivityLog_References (ParentID, Type, DateTime, Description, Status) VALUES (1, ?, ?, ?, 0)", strType, strDate, strDesc)
    End Sub

    ''' <summary>Note 1 with three log entries A (Log), B (Email), C (Log), its window handed to act.</summary>
    Private Shared Sub AddLogsAndOpen(ByVal act As Action(Of frmNotesNew))
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        ' The dates rise from A to C, the order that the move and unsaved-edit tests expect the
        ' entries to hold.
        AddLog("Log", "A", "2024-01-01")
        AddLog("Email", "B", "2024-01-02")
        AddLog("Log", "C", "2024-01-03")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        act(frmNote)
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub LogEntriesAreAddedOpenedEditedAndDeleted()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        ' The first log window that appears gets a description and a posted Save and Close; any
        ' other window gets False. The new entry is stored with type 'Log', as the query checks.
        Answering(Function(f)
                      If Not TypeOf f Is frmLog Then Return False
                      Type(CType(f, frmLog).txtDesc, "Ordered")
                      Return Posted(CType(f, frmLog).tbrMain, "SaveClose")
                  End Function, Sub() ClickButton(frmNote.tbrLog, "Add"))
        Assert.Equal(1, frmNote.GridLog.RecordCount)
        Assert.Equal("Ordered", Query("SELECT Description FROM ActivityLog_References WHERE ParentID = 1 AND Type = 'Log'").Rows(0)(0))

        Dim strShown As String = Nothing
        ' strShown records the text that Open loaded, before the edit replaces it.
        Answering(Function(f)
                      If Not TypeOf f Is frmLog Then Return False
                      strShown = CType(f, frmLog).txtDesc.Text
                      Type(CType(f, frmLog).txtDesc, "Delivered")
                      Return Posted(CType(f, frmLog).tbrMain, "SaveClose")
                  End Function, Sub() ClickButton(frmNote.tbrLog, "Open"))
        Assert.Equal("Ordered", strShown)
        Assert.Equal("Delivered", frmNote.GridLog.GetValue(frmNote.GridLog.RootTable.Columns("Description")))
        Assert.Equal("Delivered", Query("SELECT Description FROM ActivityLog_References").Rows(0)(0))

        ' Yes confirms the delete, which empties both the grid and the table.
        Answering(Function(f) Press(f, "Yes"), Sub() ClickButton(frmNote.tbrLog, "Delete"))
        Assert.Equal(0, frmNote.GridLog.RecordCount)
        Assert.Equal(0, Query("SELECT * FROM ActivityLog_References").Rows.Count)
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub LogIsFilteredByType()
        AddLogsAndOpen(Sub(frmNote)
                           ' Filtering on "Email" leaves only entry B; index 0 shows all three
                           ' again.
                           frmNote.cboGridFilter.SelectedItem = "Email"
                           Assert.Equal(1, frmNote.GridLog.RecordCount)
                           frmNote.cboGridFilter.SelectedIndex = 0
                           Assert.Equal(3, frmNote.GridLog.RecordCount)
                       End Sub)
    End Sub

    <Fact>
    Public Sub LogWindowMovesToThePreviousAndNextEntry()
        AddLogsAndOpen(Sub(frmNote)
                           Dim shown As New List(Of String)
                           ' MoveNext moves from A to B, so the log window opens on B; Up then
                           ' gives A, and two Downs give B and C.
                           frmNote.GridLog.MoveNext()
                           Answering(Function(f)
                                         If Not TypeOf f Is frmLog Then Return False
                                         Dim frm As frmLog = CType(f, frmLog)
                                         shown.Add(frm.txtDesc.Text)
                                         ClickButton(frm.tbrMain, "Up") : shown.Add(frm.txtDesc.Text)
                                         ClickButton(frm.tbrMain, "Down") : shown.Add(frm.txtDesc.Text)
                                         ClickButton(frm.tbrMain, "Down") : shown.Add(frm.txtDesc.Text)
                                         Return Posted(frm.tbrMain, "Close")
                                     End Function, Sub() ClickButton(frmNote.tbrLog, "Open"))
                           Assert.Equal({"B", "A", "B", "C"}, shown)
                       End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheLogWindowWithAnUnsavedEditAsksAndSaves()
        AddLogsAndOpen(Sub(frmNote)
                           Dim seen As List(Of String) = Answering(Function(f)
                                                                       ' Any window other than the log window is the save
                                                                       ' prompt, answered Yes. Closing after typing "A2"
                                                                       ' raises that prompt, and ORDER BY DateTime makes
                                                                       ' row 0 entry A.
                                                                       If Not TypeOf f Is frmLog Then Return Press(f, "Yes")
                                                                       Type(CType(f, frmLog).txtDesc, "A2")
                                                                       Return Posted(CType(f, frmLog).tbrMain, "Close")
                                                                   End Function, Sub() ClickButton(frmNote.tbrLog, "Open"))
                           Assert.Contains(seen, Function(s) s.Contains("save the changes"))
                           Assert.Equal("A2", Query("SELECT Description FROM ActivityLog_References ORDER BY DateTime").Rows(0)(0))
                           Assert.Equal("A2", frmNote.GridLog.GetValue(frmNote.GridLog.RootTable.Columns("Description")))
                       End Sub)
    End Sub

    <Fact>
    Public Sub LogTypesAreAddedAndDeletedButTheDefaultsStay()
        ' A fresh database holds only the default types, so the counts below come from these steps
        ' alone.
        NewDatabase()
        Dim frmTypes As New frmLogTypes
        frmTypes.Show()
        frmTypes.txtDesc.Text = "Meeting"
        frmTypes.btnAdd.PerformClick()
        Assert.Equal(1, Query("SELECT * FROM ActivityLog_Types WHERE [Desc] = 'Meeting'").Rows.Count)

        frmTypes.lstTypes.SelectedItem = "Log"
        ' Deleting the default "Log" is refused with a message containing "cannot be deleted",
        ' which OK closes.
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() frmTypes.btnDelete.PerformClick())
        Assert.Contains(seen, Function(s) s.Contains("cannot be deleted"))
        frmTypes.lstTypes.SelectedItem = "Meeting"
        Answering(Function(f) Press(f, "Yes"), Sub() frmTypes.btnDelete.PerformClick())
        ' Sorting makes the check independent of list order; only the three defaults remain.
        Assert.Equal({"Email", "Log", "Phone Call"}, frmTypes.lstTypes.Items.Cast(Of String).OrderBy(Function(s) s))
        Assert.Equal(3, Query("SELECT * FROM ActivityLog_Types").Rows.Count)
        frmTypes.Close()
    End Sub

    <Fact>
    Public Sub LogWindowOffersTheTypesAddedFromIt()
        Dim frmMain As frmMainNew = OpenNotebook("Alpha")
        Dim frmNote As frmNotesNew = OpenNote(frmMain)
        ' The log window is built directly for a new entry of the note window, so its Types button
        ' can be tried without a log row.
        Dim frm As New frmLog With {.ParentNotesForm = frmNote, .ShowWhat = "Note", .NewRecord = True}
        frm.Show()
        ' "Meeting" is added in the types window that the button opens, and that window is closed.
        ' The log window's type list must then offer it.
        Answering(Function(f)
                      If Not TypeOf f Is frmLogTypes Then Return False
                      CType(f, frmLogTypes).txtDesc.Text = "Meeting"
                      CType(f, frmLogTypes).btnAdd.PerformClick()
                      Return Press(f, "Close")
                  End Function, Sub() frm.btnTypes.PerformClick())
        Assert.Contains("Meeting", frm.cboType.Items.Cast(Of String))
        ' No declines saving the new, unsaved log entry.
        Answering(Function(f) Press(f, "No"), Sub() frm.Close())
        frmNote.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ContactLogEntryIsAddedToTheContact()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' The contact goes into IntGroupID 1. The selected bar item is handled again so that the
        ' grid reloads and Open finds the contact.
        Query("INSERT INTO Addresses (Name, IntGroupID) VALUES ('Ann Smith', 1)")
        frmMain.OwnButtonBarItemClickEventHandler(frmMain.ButtonBar1.SelectedItem, True)
        frmMain.mnuCMGridEX_Open.PerformClick()
        Application.DoEvents()
        Dim frmContact As frmAddressNew = Application.OpenForms.OfType(Of frmAddressNew).Single()
        Answering(Function(f)
                      If Not TypeOf f Is frmLog Then Return False
                      Type(CType(f, frmLog).txtDesc, "Met")
                      Return Posted(CType(f, frmLog).tbrMain, "SaveClose")
                  End Function, Sub() ClickButton(frmContact.tbrLog, "Add"))
        Assert.Equal(1, frmContact.GridLog.RecordCount)
        ' The contact's entries are stored in ActivityLog_Addresses, apart from the notes' log
        ' table.
        Assert.Equal("Met", Query("SELECT Description FROM ActivityLog_Addresses WHERE ParentID = 1").Rows(0)(0))
        frmContact.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub DoubleClickedLogEntryIsSavedAndListedAgain()
        AddLogsAndOpen(Sub(frmNote)
                           ' The tab is selected and messages are run so that the grid is laid out
                           ' and the cell rectangle is usable.
                           frmNote.TabControl1.SelectedTab = frmNote.tabLog
                           Application.DoEvents()
                           Dim grid As Janus.Windows.GridEX.GridEX = frmNote.GridLog
                           ' This is the first row's first cell; the clicks land 5 pixels inside
                           ' its corner.
                           Dim cell As Drawing.Rectangle = grid.GetCellDisplayRectangle(0, 0, False)
                           ' The double-click's two presses; the second, on the current cell, starts an in-cell edit.
                           For i As Integer = 1 To 2
                               MouseDownOn(grid, MouseButtons.Left, cell.X + 5, cell.Y + 5)
                               Raise(grid, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0))
                           Next
                           ' The double-click opens the log window on entry A and saves "A2"; any
                           ' other window gets OK. The texts must include none that starts with
                           ' "Error".
                           Dim seen As List(Of String) = Answering(Function(f)
                                                                       If Not TypeOf f Is frmLog Then Return Press(f, "OK")
                                                                       Type(CType(f, frmLog).txtDesc, "A2")
                                                                       Return Posted(CType(f, frmLog).tbrMain, "SaveClose")
                                                                   End Function, Sub() Raise(grid, "OnDoubleClick", EventArgs.Empty))
                           Assert.DoesNotContain(seen, Function(s) s.StartsWith("Error"))
                           ' All three entries are listed again, and the current one shows the
                           ' saved "A2".
                           Assert.Equal(3, grid.RecordCount)
                           Assert.Equal("A2", grid.GetValue(grid.RootTable.Columns("Description")))
                       End Sub)
    End Sub

End Class
