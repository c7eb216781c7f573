''' <summary>
''' The contact window (frmAddressNew) and the main window's grid of contacts, as a user reaches them.
''' </summary>
Public Class ContactWindowTests

    ''' <summary>Adds a contact to book 1 straight into the data file and returns its MeID.</summary>
    Private Shared Function AddContact(ByVal strName As String, Optional ByVal strPhone As String = "", Optional ByVal strEmail As String = "") As Integer
        ' The three ? markers take strName, strPhone and strEmail in that order, filling Name,
        ' [Phone Home] and Email; the other columns get fixed values, and IntGroupID 1 puts the
        ' contact in book 1, the book that ADD-1 shows.
        Query("INSERT INTO Addresses (Name, Address, City, [Post Code], Country, [Phone Home], Email, MoreNotes, IntGroupID) VALUES (?, '1 High St', 'Town', 'AB1', 'UK', ?, ?, '', 1)", strName, strPhone, strEmail)
        ' The new contact's MeID is read back as the largest MeID, so this holds only while each
        ' insert gets a MeID above all earlier ones.
        Return CInt(Query("SELECT Max(MeID) FROM Addresses").Rows(0)(0))
    End Function

    ''' <summary>Types text into a box: a key press, then the text.</summary>
    Private Shared Sub TypeInto(ByVal box As TextBoxBase, ByVal strText As String)
        box.Focus()
        ' The key press is raised before the text is set, so handlers that watch key presses run
        ' as they would when a user types; the character sent is not what ends up in the box.
        Raise(box, "OnKeyPress", New KeyPressEventArgs("x"c))
        box.Text = strText
    End Sub

    ''' <summary>Opens the contact on the current row of the main grid with a double-click.</summary>
    Private Shared Function OpenCurrent(ByVal frmMain As frmMainNew) As frmAddressNew
        ' The double-click acts on whatever row is current, so callers move the grid first,
        ' usually with a letter button; DoEvents lets the opened window load before it is looked
        ' up.
        Raise(frmMain.GridEX1, "OnDoubleClick", EventArgs.Empty)
        Application.DoEvents()
        ' Last picks the most recently opened contact window when more than one is open.
        Return Application.OpenForms.OfType(Of frmAddressNew).Last()
    End Function

    Private Shared Function GridNames(ByVal frmMain As frmMainNew) As String
        Dim names As New List(Of String)
        ' Names come in grid row order, so an assertion such as "Adam,Zoe" also checks the
        ' sorting: OpeningABookListsItsContacts inserts Zoe before Adam.
        For i As Integer = 0 To frmMain.GridEX1.RowCount - 1
            names.Add(CStr(frmMain.GridEX1.Rows(i).Cells("Name").Value))
        Next
        Return String.Join(",", names)
    End Function

    ''' <summary>The main window on book 1 holding Adam, Mary and Steve.</summary>
    Private Shared Function OpenBook() As frmMainNew
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' The contacts go in as Steve, Adam, Mary, so their MeIDs follow that order while the grid
        ' lists Adam, Mary, Steve; ContactAddedAfterTheLastWasDeletedHasNoneOfItsLog takes Mary's
        ' MeID to be 3.
        AddContact("Steve", "333")
        AddContact("Adam", "111", "adam@example.com")
        AddContact("Mary", "222")
        ' Contacts written straight to the file show only once the book is clicked, so the click
        ' comes after the inserts.
        ClickBook(frmMain, frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-1"))
        Return frmMain
    End Function

    Private Shared Function CurrentName(ByVal frmMain As frmMainNew) As String
        ' Reads the Name cell of the grid's current row, the row that the letter buttons and
        ' typing move.
        Return CStr(frmMain.GridEX1.GetValue(frmMain.GridEX1.RootTable.Columns("Name")))
    End Function

    ''' <summary>Starts a call in the call window, then closes it.</summary>
    Private Shared Function DialAndClose(ByVal f As Form) As Boolean
        ' Any other window gets False, and AndAlso stops at the first press that fails, so Close
        ' is pressed only after Start Call was.
        Return TypeOf f Is frmNewCallNew AndAlso Press(f, "Start Call") AndAlso Press(f, "Close")
    End Function

    <Fact>
    Public Sub OpeningABookListsItsContacts()
        Dim frmMain As frmMainNew = OpenMainWindow()
        AddContact("Zoe")
        AddContact("Adam")
        ' This row is in book 9, so neither book 1's grid nor its item count may include it.
        Query("INSERT INTO Addresses (Name, IntGroupID) VALUES ('Other book', 9)")
        ' Before a book is clicked the grid is empty, even with two book 1 contacts already in the
        ' file.
        Assert.Equal("", GridNames(frmMain))
        ClickBook(frmMain, frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-1"))
        Assert.Equal("Adam,Zoe", GridNames(frmMain))
        ' The status panel counts book 1's two rows and not the row in book 9.
        Assert.Equal("2 Item(s)", frmMain.StatusBar1.Panels(1).Text)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub NewContactIsSavedListedAndReopensWithItsExtraFields()
        Dim frmMain As frmMainNew = OpenBook()
        ' Gives book 1 ten extra fields of three values each: field 1 is Pager with type P and
        ' alignment L, and Enumerable.Repeat adds nine unnamed ones of type T, so VALUES has 1 +
        ' 10 × 3 = 31 items for the 31 columns.
        Query("INSERT INTO ExtraFieldMetaData (IntGroupItemID, NameField1, TypeField1, AlignField1, NameField2, TypeField2, AlignField2, " &
              "NameField3, TypeField3, AlignField3, NameField4, TypeField4, AlignField4, NameField5, TypeField5, AlignField5, " &
              "NameField6, TypeField6, AlignField6, NameField7, TypeField7, AlignField7, NameField8, TypeField8, AlignField8, " &
              "NameField9, TypeField9, AlignField9, NameField10, TypeField10, AlignField10) VALUES (1, 'Pager', 'P', 'L'" &
              String.Concat(Enumerable.Repeat(", '', 'T', 'L'", 9)) & ")")
        frmMain.mnuNew.PerformClick()
        Dim frmContact As frmAddressNew = Application.OpenForms.OfType(Of frmAddressNew).Single()
        Assert.Equal("New Contact", frmContact.Text)
        TypeInto(frmContact.txtName, "Bob")
        TypeInto(frmContact.txtExFld1, "999")
        ' DoEvents lets the save and close finish before the open windows are checked.
        ClickButton(frmContact.ToolBar1, frmContact.btnSaveClose)
        Application.DoEvents()

        Assert.Empty(Application.OpenForms.OfType(Of frmAddressNew))
        ' Bob appears between Adam and Mary, so the grid was reloaded in name order after the
        ' save.
        Assert.Equal("Adam,Bob,Mary,Steve", GridNames(frmMain))
        ' The B button makes Bob the current row, so OpenCurrent reopens him and the extra field's
        ' value comes back from the file.
        frmMain.cmdABC_B.PerformClick()
        frmContact = OpenCurrent(frmMain)
        Assert.Equal("Bob", frmContact.txtName.Text)
        Assert.Equal("999", frmContact.txtExFld1.Text)
        frmContact.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub EditedContactIsSavedAndTheGridShowsIt()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_M.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        ' An existing contact's window is titled with the name, against "New Contact" for a new
        ' one.
        Assert.Equal("Mary", frmContact.Text)
        TypeInto(frmContact.txtName, "Maria")
        TypeInto(frmContact.txtCity, "Leeds")
        ClickButton(frmContact.ToolBar1, frmContact.btnSaveClose)

        Assert.Equal("Adam,Maria,Steve", GridNames(frmMain))
        ' Both edits must reach the same row of the file.
        Assert.Equal(1, Query("SELECT * FROM Addresses WHERE Name = 'Maria' AND City = 'Leeds'").Rows.Count)
        frmMain.Close()
    End Sub

    ''' <summary>Closing with unsaved changes: Cancel keeps the window, a save refused keeps it, Yes saves.</summary>
    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksAndSavesOnYes()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_S.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        ' The empty name is what makes the later save be refused.
        TypeInto(frmContact.txtName, "")

        ' Cancel on the save question leaves the window open with the change still unsaved.
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "Cancel"), Sub() frmContact.Close())
        Assert.Contains(seen, Function(s) s.Contains("save the changes"))
        Assert.True(frmContact.Visible)
        ' Yes agrees to save, and OK dismisses the message that follows, which asks for a title
        ' because the name is empty; the window stays open.
        seen = Answering(Function(f) Press(f, "Yes") OrElse Press(f, "OK"), Sub() frmContact.Close())
        Assert.Contains(seen, Function(s) s.Contains("type a title"))
        Assert.True(frmContact.Visible)

        TypeInto(frmContact.txtName, "Stephen")
        ' With a name typed, Yes saves and the window closes.
        Answering(Function(f) Press(f, "Yes"), Sub() frmContact.Close())
        Assert.False(frmContact.Visible)
        ' Stephen takes Steve's place in the grid rather than adding a row.
        Assert.Equal("Adam,Mary,Stephen", GridNames(frmMain))
        Assert.Equal(1, Query("SELECT * FROM Addresses WHERE Name = 'Stephen'").Rows.Count)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesTheContact()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_M.PerformClick()
        ' No keeps Mary; the main menu's Delete and the context menu's Delete both act on the
        ' current row.
        Answering(Function(f) Press(f, "No"), Sub() frmMain.mnuDelete.PerformClick())
        Assert.Equal("Adam,Mary,Steve", GridNames(frmMain))

        Answering(Function(f) Press(f, "Yes"), Sub() frmMain.mnuCMGridEX_Delete.PerformClick())
        Assert.Equal("Adam,Steve", GridNames(frmMain))
        Assert.Empty(Query("SELECT * FROM Addresses WHERE Name = 'Mary'").Rows)
        ' The item count drops with the delete, from 3 to 2.
        Assert.Equal("2 Item(s)", frmMain.StatusBar1.Panels(1).Text)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub EnterAndTheContextMenuOpenTheCurrentContact()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_M.PerformClick()
        ' Enter is sent as a key release on the grid, not as a key press.
        Raise(frmMain.GridEX1, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Application.DoEvents()
        Assert.Equal("Mary", Application.OpenForms.OfType(Of frmAddressNew).Single().txtName.Text)
        Application.OpenForms.OfType(Of frmAddressNew).Single().Close()

        frmMain.cmdABC_S.PerformClick()
        frmMain.mnuCMGridEX_Open.PerformClick()
        Application.DoEvents()
        Assert.Equal("Steve", Application.OpenForms.OfType(Of frmAddressNew).Single().txtName.Text)
        Application.OpenForms.OfType(Of frmAddressNew).Single().Close()
        frmMain.Close()
    End Sub

    ''' <summary>A two-letter button whose first letter has no name goes to its second letter.</summary>
    <Fact>
    Public Sub LetterButtonsAndTypingJumpToTheFirstMatchingName()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_S.PerformClick()
        Assert.Equal("Steve", CurrentName(frmMain))
        ' With no K or L name in the book, the KL button leaves the current row on Steve.
        frmMain.cmdABC_KL.PerformClick()
        Assert.Equal("Steve", CurrentName(frmMain))
        AddContact("Lucy")
        ' Lucy was written straight to the file, so the book is clicked again to load her before
        ' KL can reach her.
        ClickBook(frmMain, frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-1"))
        frmMain.cmdABC_KL.PerformClick()
        Assert.Equal("Lucy", CurrentName(frmMain))
        ' Typing m on the grid moves to Mary, the first name starting with m.
        Raise(frmMain.GridEX1, "OnKeyPress", New KeyPressEventArgs("m"c))
        Assert.Equal("Mary", CurrentName(frmMain))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ViewMenuSwitchesBetweenCardsAndList()
        Dim frmMain As frmMainNew = OpenBook()
        ' Card, Card with header and List act as one choice: each click checks its own item and
        ' unchecks the one before.
        frmMain.mnuCard.PerformClick()
        Assert.Equal(Janus.Windows.GridEX.View.CardView, frmMain.GridEX1.View)
        Assert.True(frmMain.mnuCard.Checked)
        frmMain.mnuCardHeader.PerformClick()
        Assert.True(frmMain.mnuCardHeader.Checked AndAlso Not frmMain.mnuCard.Checked)
        frmMain.mnuList.PerformClick()
        Assert.Equal(Janus.Windows.GridEX.View.TableView, frmMain.GridEX1.View)
        Assert.True(frmMain.mnuList.Checked AndAlso Not frmMain.mnuCardHeader.Checked)
        frmMain.Close()
    End Sub

    ''' <summary>A second address book, "Work" (ADD-3), in the Contacts group.</summary>
    Private Shared Sub AddWorkBook(ByVal frmMain As frmMainNew)
        ' MeID 3 goes with the key ADD-3 that the drag test drops on, GroupID 1 puts the book in
        ' the Contacts group, and Position 2 places it after Address Book.
        Query("INSERT INTO IntGroupItem (MeID, GroupID, ItemName, Position) VALUES (3, 1, 'Work', 2)")
        ' The button bar is rebuilt from the file, so the new book shows only after both calls.
        frmMain.AddGroups()
        frmMain.AddGroupListItems()
        ' The first group is selected and book 1 clicked again so the grid shows book 1 after the
        ' rebuild.
        frmMain.ButtonBar1.SelectedGroup = frmMain.ButtonBar1.Groups(0)
        ClickBook(frmMain, frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-1"))
    End Sub

    <Fact>
    Public Sub ContextMenuCopiesAndMovesContactsToAnotherBook()
        Dim frmMain As frmMainNew = OpenBook()
        AddWorkBook(frmMain)
        frmMain.cmdABC_A.PerformClick()
        ' Raising OnPopup fills the Copy To and Move To menus; the first item of each holds the
        ' list of books.
        Raise(frmMain.CMenuGridEX, "OnPopup", EventArgs.Empty)
        Dim mnuBooks As Menu.MenuItemCollection = frmMain.mnuCMGridEX_CopyTo.MenuItems(0).MenuItems
        Assert.Equal({"Address Book", "Work"}, mnuBooks.Cast(Of MenuItem).Select(Function(m) m.Text))
        ' The book on show, Address Book, is listed but disabled, so a contact cannot be copied
        ' onto its own book.
        Assert.False(mnuBooks(0).Enabled)
        ' A copy to Work leaves book 1 as it was.
        Answering(Function(f) Press(f, "Yes"), Sub() mnuBooks(1).PerformClick())
        Assert.Equal("Adam,Mary,Steve", GridNames(frmMain))

        frmMain.cmdABC_M.PerformClick()
        Raise(frmMain.CMenuGridEX, "OnPopup", EventArgs.Empty)
        ' Moving Mary takes her out of book 1, so book 3 ends up with Adam, copied, and Mary,
        ' moved.
        Answering(Function(f) Press(f, "Yes"), Sub() frmMain.mnuCMGridEX_MoveTo.MenuItems(0).MenuItems(1).PerformClick())
        Assert.Equal("Adam,Steve", GridNames(frmMain))
        Assert.Equal("Adam,Mary", String.Join(",", Query("SELECT Name FROM Addresses WHERE IntGroupID = 3 ORDER BY Name").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        frmMain.Close()
    End Sub

    ''' <summary>Drags the current row onto a book: the grid's mouse press, then the button bar's drag events.</summary>
    Private Shared Function DragOnto(ByVal frmMain As frmMainNew, ByVal strKey As String, ByVal intKeyState As Integer) As List(Of String)
        Dim pt As Drawing.Point
        ' Scans down the bar at x = 10 in 4-pixel steps for the item with the key, then turns the
        ' point into screen coordinates, which DragEventArgs carries; if no item matches, pt stays
        ' at 0,0.
        For y As Integer = 0 To frmMain.ButtonBar1.ClientSize.Height Step 4
            Dim itm As Janus.Windows.ButtonBar.ButtonBarItem = frmMain.ButtonBar1.GetItemFromPoint(New Drawing.Point(10, y))
            If itm IsNot Nothing AndAlso itm.Key = strKey Then pt = frmMain.ButtonBar1.PointToScreen(New Drawing.Point(10, y)) : Exit For
        Next
        Dim data As New DataObject(DataFormats.Text, "")
        ' The mouse press on the grid comes first, so the grid's current row is what gets dragged,
        ' and the drag over the bar comes before the drop, as in a real drag.
        Raise(frmMain.GridEX1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Raise(frmMain.ButtonBar1, "OnDragOver", New DragEventArgs(data, intKeyState, pt.X, pt.Y, DragDropEffects.All, DragDropEffects.None))
        ' Yes or OK answers whatever confirmation or refusal the drop raises, and the texts seen
        ' are returned for the caller to check.
        Return Answering(Function(f) Press(f, "Yes") OrElse Press(f, "OK"),
                         Sub() Raise(frmMain.ButtonBar1, "OnDragDrop", New DragEventArgs(data, intKeyState, pt.X, pt.Y, DragDropEffects.All, DragDropEffects.Move)))
    End Function

    ''' <summary>Presses (xdotool's keydown) or releases (keyup) Ctrl in the window, and waits until the program sees it.</summary>
    Private Shared Sub CtrlKey(ByVal frmMain As frmMainNew, ByVal strAction As String)
        ' xdotool sends a real Ctrl press to the window so that Control.ModifierKeys reports it,
        ' while the drag events themselves carry key state 0.
        Process.Start("xdotool", strAction & " --window " & frmMain.Handle.ToInt64() & " ctrl").WaitForExit()
        ' Polls up to 50 times with 20 ms sleeps, about one second, until Ctrl reads as down after
        ' keydown or up after keyup, then throws a timeout.
        For i As Integer = 1 To 50
            Application.DoEvents()
            If ((Control.ModifierKeys And Keys.Control) <> 0) = (strAction = "keydown") Then Exit Sub
            Threading.Thread.Sleep(20)
        Next
        Throw New TimeoutException("Ctrl " & strAction)
    End Sub

    ''' <summary>
    ''' A drag moves, a drag with Ctrl copies, and a drop on the book shown is refused. The drag events
    ''' carry a key state of 0, as Mono's do.
    ''' </summary>
    <Fact>
    Public Sub DraggingOntoABookMovesOrWithCtrlCopies()
        Dim frmMain As frmMainNew = OpenBook()
        AddWorkBook(frmMain)
        frmMain.cmdABC_A.PerformClick()
        CtrlKey(frmMain, "keydown")
        ' The Finally releases Ctrl even when the drag fails, so the key is not left held for
        ' later tests.
        Try
            DragOnto(frmMain, "ADD-3", 0)
        Finally
            CtrlKey(frmMain, "keyup")
        End Try
        ' The drag with Ctrl copied Adam, so book 1 still lists all three.
        Assert.Equal("Adam,Mary,Steve", GridNames(frmMain))
        frmMain.cmdABC_M.PerformClick()
        ' Without Ctrl the same drag moves Mary out of book 1.
        DragOnto(frmMain, "ADD-3", 0)
        Assert.Equal("Adam,Steve", GridNames(frmMain))
        ' ADD-1 is the book on show, so the drop is refused with a message instead of being
        ' carried out.
        Assert.Contains(DragOnto(frmMain, "ADD-1", 0), Function(s) s.Contains("cannot copy or move"))

        Assert.Equal("Adam,Mary", String.Join(",", Query("SELECT Name FROM Addresses WHERE IntGroupID = 3 ORDER BY Name").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        ' Book 1 keeps Adam and Steve: the copy left Adam, the move took Mary and the refused drop
        ' changed nothing.
        Assert.Equal(2, Query("SELECT * FROM Addresses WHERE IntGroupID = 1").Rows.Count)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub NotesFormattingAndEditMenuWorkAndTheFormattingIsSaved()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_A.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        TypeInto(frmContact.txtNotes, "Hello world")
        ' Characters 6 to 10 are "world"; the cut leaves "Hello " and Undo restores the whole
        ' text.
        frmContact.txtNotes.Select(6, 5)
        frmContact.mnuCMEdit_Cut.PerformClick()
        Assert.Equal("Hello ", frmContact.txtNotes.Text)
        frmContact.mnuCMEdit_Undo.PerformClick()
        Assert.Equal("Hello world", frmContact.txtNotes.Text)
        ' Copy then Delete on "Hello " leaves "world" with "Hello " on the clipboard, and pasting
        ' at position 5, the end, gives "worldHello ".
        frmContact.txtNotes.Select(0, 6)
        frmContact.mnuCMEdit_Copy.PerformClick()
        frmContact.mnuCMEdit_Delete.PerformClick()
        Assert.Equal("world", frmContact.txtNotes.Text)
        frmContact.txtNotes.Select(5, 0)
        frmContact.mnuCMEdit_Paste.PerformClick()
        Assert.StartsWith("worldHello ", frmContact.txtNotes.Text)
        frmContact.mnuCMEdit_SelectAll.PerformClick()
        Assert.Equal(frmContact.txtNotes.TextLength, frmContact.txtNotes.SelectionLength)

        ' Bolds "world", the first five characters, and the save must keep that formatting in the
        ' file.
        frmContact.txtNotes.Select(0, 5)
        ClickButton(frmContact.tbarFormatting, frmContact.btnBold)
        Assert.True(frmContact.btnBold.Pushed)
        ClickButton(frmContact.ToolBar1, frmContact.btnSaveClose)

        ' After reopening from the file, the first five characters are still bold and the next
        ' five, "Hello", are not.
        frmContact = OpenCurrent(frmMain)
        Assert.StartsWith("worldHello", frmContact.txtNotes.Text)
        frmContact.txtNotes.Select(0, 5)
        Assert.True(frmContact.txtNotes.SelectionFont.Bold)
        frmContact.txtNotes.Select(5, 5)
        Assert.False(frmContact.txtNotes.SelectionFont.Bold)
        ' A selection grown from the keyboard over larger bold text leaves it so, and unedited.
        ShiftRightOverLargerBoldText(frmContact.txtNotes, 5)
        ' RTF gives font sizes in half-points, so \fs28 is 14 points, and \b marks bold.
        Assert.Contains("\fs28\b Hello", frmContact.txtNotes.Rtf)
        Assert.Null(frmContact.State)
        frmContact.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ToolbarEditButtonsActOnTheFieldInUse()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_A.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        ' With the clipboard empty, a toolbar paste shows no message, so no window texts are
        ' collected.
        Clipboard.Clear()
        frmContact.txtCity.Focus()
        Assert.Empty(Answering(Function(f) Press(f, "OK"), Sub() MouseClickButton(frmContact.ToolBar1, "Paste")))

        ' Cut takes "Town" out of City, and the toolbar's Paste puts it into Country, the field
        ' focused next.
        frmContact.txtCity.SelectAll()
        MouseClickButton(frmContact.ToolBar1, "Cut")
        Assert.Equal("", frmContact.txtCity.Text)
        frmContact.txtCountry.Focus()
        frmContact.txtCountry.SelectAll()
        MouseClickButton(frmContact.ToolBar1, "Paste")
        Assert.Equal("Town", frmContact.txtCountry.Text)

        TypeInto(frmContact.txtNotes, "Hello")
        frmContact.txtNotes.SelectAll()
        ' The toolbar's Copy acts on the notes box, the field last in use.
        MouseClickButton(frmContact.ToolBar1, "Copy")
        Assert.Equal("Hello", Clipboard.GetText())
        ' No answers the save question so the edits are not written.
        Answering(Function(f) Press(f, "No"), Sub() frmContact.Close())
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub CopyAddressPutsThePostalAddressOnTheClipboard()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_A.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        frmContact.mnuCM_CopyAddress.PerformClick()
        ' The lines are the name, the street, the city and post code joined by a space, then the
        ' country, all from the row AddContact wrote for Adam.
        Assert.Equal("Adam" & vbCrLf & "1 High St" & vbCrLf & "Town AB1" & vbCrLf & "UK", Clipboard.GetText())
        frmContact.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub NextPreviousFirstAndLastWalkThroughTheBook()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_A.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        ' Down moves to the next contact in grid order, Adam to Mary, and the main grid's current
        ' row follows it.
        ClickButton(frmContact.ToolBar1, frmContact.btnDown)
        Assert.Equal("Mary", frmContact.txtName.Text)
        Assert.Equal("Mary", CurrentName(frmMain))
        ClickButton(frmContact.ToolBar1, frmContact.btnUp)
        Assert.Equal("Adam", frmContact.txtName.Text)
        frmContact.mnuCMDown_Last.PerformClick()
        Assert.Equal("Steve", frmContact.txtName.Text)
        frmContact.mnuCMUp_First.PerformClick()
        Assert.Equal("Adam", frmContact.txtName.Text)
        ' Next then Previous comes back to Adam.
        frmContact.mnuCMDown_Next.PerformClick()
        frmContact.mnuCMUp_Previous.PerformClick()
        Assert.Equal("Adam", frmContact.txtName.Text)
        frmContact.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub EmailOpensTheMailAndIsLoggedAndWebOpensThePage()
        Dim frmMain As frmMainNew = OpenBook()
        ' These are the program's shared settings, set so the email is logged without a question.
        gobjSettings.LogEmails = True
        gobjSettings.AskIfLogPhoneCallsAndEmails = False
        frmMain.cmdABC_A.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        ' Opened returns what the button asked to open, here a mailto: link built from Adam's
        ' email.
        Assert.Equal("mailto:adam@example.com", Opened(Sub() frmContact.btnEmail.PerformClick()))
        Dim rowLog As DataRow = Query("SELECT * FROM ActivityLog_Addresses").Rows.Cast(Of DataRow).Single()
        ' The single log row is tied to the open contact by ParentID and records the address
        ' mailed.
        Assert.Equal({CStr(frmContact.RecordID), "Email", "Emailed at adam@example.com"}, {CStr(rowLog("ParentID")), rowLog("Type"), rowLog("Description")})

        frmContact.txtWeb.Text = "http://example.com/adam"
        Assert.Equal("http://example.com/adam", Opened(Sub() frmContact.btnWeb.PerformClick()))
        frmContact.Close()
        frmMain.Close()
    End Sub

    ''' <summary>The dial drop-downs of the main window and of the contact, and the call logged.</summary>
    <Fact>
    Public Sub DialFromTheMainWindowAndFromAContactLogsTheCall()
        Dim frmMain As frmMainNew = OpenBook()
        gobjSettings.LogPhoneCalls = True
        gobjSettings.AskIfLogPhoneCallsAndEmails = False
        ' With the Windows dialer off, dialling goes through the program's own call window,
        ' frmNewCallNew, which DialAndClose drives.
        gobjSettings.UseWindowsDialer = False
        frmMain.cmdABC_M.PerformClick()
        ' The dial menu's first item comes from Mary's home phone, 222.
        Assert.Equal("Home 1:  222", frmMain.CMenuDial.MenuItems(0).Text)
        Answering(AddressOf DialAndClose, Sub() frmMain.CMenuDial.MenuItems(0).PerformClick())
        Assert.Equal("222", Trim(DDIALLib.DDialCtl.LastNumber))

        frmMain.cmdABC_A.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        Answering(AddressOf DialAndClose, Sub() frmContact.CMenuDial.MenuItems(0).PerformClick())
        Assert.Equal("111", Trim(DDIALLib.DDialCtl.LastNumber))

        ' The query concatenates with ||, and ordering by the log's MeID puts Mary's call, made
        ' first, ahead of Adam's.
        Assert.Equal({"Mary: Telephoned on 222", "Adam: Telephoned on 111"},
                     Query("SELECT a.Name || ': ' || l.Description FROM ActivityLog_Addresses l JOIN Addresses a ON a.MeID = l.ParentID AND l.Type = 'Phone Call' ORDER BY l.MeID").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        ' After a refresh Adam's log grid holds one row, his own call; Mary's call has her MeID as
        ' ParentID.
        ClickButton(frmContact.tbrLog, frmContact.tbrBtnRefresh)
        Assert.Equal(1, frmContact.GridLog.RecordCount)
        frmContact.Close()
        frmMain.Close()
    End Sub

    ''' <summary>Opens the contact's sub-contacts from its toolbar.</summary>
    Private Shared Function OpenSubContacts(ByVal frmContact As frmAddressNew) As frmSubContacts
        Dim frmSub As frmSubContacts = Nothing
        ' The toolbar opens the window modally; it is handed over and shown on its own.
        Answering(Function(f)
                      If Not TypeOf f Is frmSubContacts Then Return False
                      frmSub = New frmSubContacts
                      f.Close()
                      Return True
                  End Function, Sub() ClickButton(frmContact.ToolBar1, frmContact.btnMoreAdd))
        ' frmSub stays Nothing if no sub-contacts window appeared; LoadUp gets the contact's
        ' RecordID and its window title, which shows up in the sub-contacts title.
        frmSub.LoadUp(frmContact.RecordID, frmContact.Text)
        frmSub.Show()
        Return frmSub
    End Function

    <Fact>
    Public Sub SubContactsAreAddedDialledMailedAndDeleted()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_A.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        Dim frmSub As frmSubContacts = OpenSubContacts(frmContact)
        Assert.Equal("Additional Addresses - Adam", frmSub.Text)

        frmSub.btnAdd.PerformClick()
        TypeInto(frmSub.txtName, "Office")
        ' txtDial_2 is stored as PhoneWork1, as the query below checks.
        frmSub.txtDial_2.Text = "555"
        frmSub.txtEmail.Text = "office@example.com"
        frmSub.btnSave.PerformClick()
        ' The first 100 characters of the selected list item, trimmed, hold the new sub-contact's
        ' name.
        Assert.Equal("Office", Trim(Strings.Left(CStr(frmSub.lstNames.SelectedItem), 100)))
        ' The ? is bound to the contact's RecordID, so the row must belong to Adam.
        Assert.Equal(1, Query("SELECT * FROM MoreAddresses WHERE Name = 'Office' AND PhoneWork1 = '555' AND ContactsID = ?", frmContact.RecordID).Rows.Count)

        ' The second dial button dials the work number, 555.
        Answering(AddressOf DialAndClose, Sub() frmSub.btnDial2.PerformClick())
        Assert.Equal("555", Trim(DDIALLib.DDialCtl.LastNumber))
        Assert.Equal("mailto:office@example.com", Opened(Sub() frmSub.btnEmail.PerformClick()))

        Answering(Function(f) Press(f, "Yes"), Sub() frmSub.btnDelete.PerformClick())
        ' Yes removes the only sub-contact from the file and from the list.
        Assert.Empty(Query("SELECT * FROM MoreAddresses").Rows)
        Assert.Equal(0, frmSub.lstNames.Items.Count)
        frmSub.Close()
        frmContact.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub SavingTheSelectedSubContactUpdatesItsOwnRow()
        Dim frmMain As frmMainNew = OpenBook()
        frmMain.cmdABC_A.PerformClick()
        Dim frmContact As frmAddressNew = OpenCurrent(frmMain)
        For Each strName As String In {"Home", "Office"}
            ' Both rows start with PhoneWork1 = 1 and belong to Adam through ContactsID.
            Query("INSERT INTO MoreAddresses (Name, Address, PhoneHome1, PhoneHome2, PhoneWork1, PhoneWork2, Mobile, Fax, Email, Web, ContactsID) VALUES (?, '', '', '', '1', '', '', '', '', '', ?)", strName, frmContact.RecordID)
        Next
        Dim frmSub As frmSubContacts = OpenSubContacts(frmContact)
        ' Selecting Office and then Home leaves Home selected, so the save must update Home's row
        ' and not Office's.
        frmSub.lstNames.SelectedIndex = 1
        frmSub.lstNames.SelectedIndex = 0
        TypeInto(frmSub.txtDial_2, "999")
        frmSub.btnSave.PerformClick()
        Assert.Equal("Home 999,Office 1", String.Join(",", Query("SELECT Name, PhoneWork1 FROM MoreAddresses ORDER BY Name").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))))

        ' A cancelled add shows the selected address again, and its next save still updates it.
        frmSub.btnAdd.PerformClick()
        TypeInto(frmSub.txtName, "Cottage")
        ' Close during an add cancels the add rather than the window, which shows Home again.
        frmSub.btnClose.PerformClick()
        Assert.Equal("Home", frmSub.txtName.Text)
        TypeInto(frmSub.txtDial_2, "777")
        frmSub.btnSave.PerformClick()
        Assert.Equal("Home 777,Office 1", String.Join(",", Query("SELECT Name, PhoneWork1 FROM MoreAddresses ORDER BY Name").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))))

        ' An add that cannot be saved without a title stays open for it.
        frmSub.btnAdd.PerformClick()
        ' Save with no name shows a message, answered with OK, and Save staying enabled shows the
        ' add is still pending.
        Answering(Function(f) Press(f, "OK"), Sub() frmSub.btnSave.PerformClick())
        Assert.True(frmSub.btnSave.Enabled)
        ' The first Close cancels the pending add; the form is then closed on its own.
        frmSub.btnClose.PerformClick()
        frmSub.Close()
        frmContact.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ContactAddedAfterTheLastWasDeletedHasNoneOfItsLog()
        Dim frmMain As frmMainNew = OpenBook()
        ' 3 is Mary's MeID, the third contact OpenBook adds, so this log row is hers.
        Query("INSERT INTO ActivityLog_Addresses (ParentID, Type, DateTime, Description, Status) VALUES (3, 'Log', '2024-01-01', 'Mary called', 0)")
        frmMain.cmdABC_M.PerformClick()
        ' Mary was added last, so deleting her frees the highest MeID, which the next new contact
        ' may be given again.
        Answering(Function(f) Press(f, "Yes"), Sub() frmMain.mnuDelete.PerformClick())
        frmMain.mnuNew.PerformClick()
        Dim frmContact As frmAddressNew = Application.OpenForms.OfType(Of frmAddressNew).Single()
        TypeInto(frmContact.txtName, "Bob")
        ClickButton(frmContact.ToolBar1, frmContact.btnSaveClose)
        Application.DoEvents()

        frmMain.cmdABC_B.PerformClick()
        frmContact = OpenCurrent(frmMain)
        Assert.Equal("Bob", frmContact.txtName.Text)
        ' Bob's log grid must be empty even if he got Mary's old MeID, so her log row does not
        ' carry over to him.
        Assert.Equal(0, frmContact.GridLog.RecordCount)
        frmContact.Close()
        frmMain.Close()
    End Sub

End Class
