Imports System.Globalization
Imports System.Threading

''' <summary>
''' The data file as the program's own code reads and writes it through the Jet stand-in: the
''' start-up settings, text and dates written into SQL, Yes/No columns, case-insensitive text and
''' Jet's DELETE * FROM.
''' </summary>
Public Class DataTests

    ''' <summary>
    ''' Runs the book bar's click handler again for the selected book, which reloads the grid, then
    ''' returns the named column's value on the grid's current row; the tests use it to see what
    ''' came back from the data file rather than what the window still held.
    ''' </summary>
    Private Shared Function Reopened(ByVal frmMain As frmMainNew, ByVal column As String) As Object
        frmMain.OwnButtonBarItemClickEventHandler(frmMain.ButtonBar1.SelectedItem, False)
        Return frmMain.GridEX1.GetValue(frmMain.GridEX1.RootTable.Columns(column))
    End Function

    <Fact>
    Public Sub StartUpAsksForTheStoredPasswordUntilItIsGiven()
        NewDatabase()
        ' The stored value 'Secret' and the flags 'yes' and 'NO' are in mixed case on purpose: the
        ' asserts below show that the password is held as 'SECRET', that a lower-case 'yes' in
        ' Extra still turns asking at start-up on, and that 'NO' in Extra1 leaves asking from
        ' within off.
        Query("INSERT INTO IntSetting (Name, Value, Extra, Extra1) VALUES ('Password', 'Secret', 'yes', 'NO')")
        Dim blnRefused As Boolean
        Try
            Assert.True(StartupTests.Start(Function(f)
                                               If TypeOf f Is frmPasswordNew Then
                                                   Dim frmPassword As frmPasswordNew = CType(f, frmPasswordNew)
                                                   ' The first time the dialog comes up its box is
                                                   ' empty, so a wrong password is typed and OK
                                                   ' pressed; the refusal message that follows sets
                                                   ' blnRefused.
                                                   If frmPassword.txtPassword.Text = "" Then
                                                       frmPassword.txtPassword.Text = "wrong"
                                                       Press(f, "OK")
                                                   ElseIf blnRefused And frmPassword.txtPassword.Text = "wrong" Then
                                                       frmPassword.txtPassword.Text = "secret"
                                                       Return Press(f, "OK")
                                                   End If
                                                   Return False
                                               End If
                                               If MessageText(f).Contains("Invalid Password") Then
                                                   blnRefused = True
                                                   Return Press(f, "OK")
                                               End If
                                               Return False
                                           End Function))
            Assert.True(blnRefused)
            Assert.Equal("SECRET", gstrSysPassword)
            Assert.True(gobjSettings.AskPasswordAtStartUp)
            Assert.False(gobjSettings.AskPasswordFromWithin)
        Finally
            ' The password and the flag are module-wide state that would carry into the next test,
            ' so they are put back even when an assert fails.
            gstrSysPassword = Nothing
            gobjSettings.AskPasswordAtStartUp = False
        End Try
    End Sub

    ''' <summary>A data file not found at start is picked in Options, and the password asked after.</summary>
    <Fact>
    Public Sub StartUpWithAMovedDataFileAsksForItThenForThePassword()
        Dim strFile As String = NewDatabase()
        Query("INSERT INTO IntSetting (Name, Value, Extra) VALUES ('Password', 'SECRET', 'YES')")
        ' The settings point at a name with '.old' added, which NewDatabase never made, so
        ' start-up cannot find its data and shows Options; the real path typed there lets it go on
        ' to the password stored with 'YES'.
        gobjSettings.DataPath = strFile & ".old"
        Try
            Assert.True(StartupTests.Start(Function(f)
                                               If TypeOf f Is frmOptionsNew Then CType(f, frmOptionsNew).txtPath.Text = strFile
                                               If TypeOf f Is frmPasswordNew Then CType(f, frmPasswordNew).txtPassword.Text = "secret"
                                               ' Options is left by Save and the password dialog by
                                               ' OK; OrElse tries Save only where no OK was
                                               ' pressed.
                                               Return Press(f, "OK") OrElse Press(f, "Save")
                                           End Function))
        Finally
            gstrSysPassword = Nothing
            gobjSettings.AskPasswordAtStartUp = False
        End Try
    End Sub

    <Fact>
    Public Sub ContactNameWithQuoteAndBarIsSavedAndReadBackUnchanged()
        Dim frmMain As frmMainNew = OpenMainWindow()
        frmMain.mnuNew.PerformClick()
        Dim frmContact As frmAddressNew = Application.OpenForms.OfType(Of frmAddressNew).Single()
        ' The apostrophe would end a quoted SQL text if written in as it stands, and the bar is
        ' kept too; both checks need the name back character for character, once straight from the
        ' table and once from the grid reloaded by Reopened.
        frmContact.txtName.Text = "O'Hara | Sons"
        ClickButton(frmContact.ToolBar1, "SaveClose")

        Assert.Equal("O'Hara | Sons", Query("SELECT Name FROM Addresses").Rows(0)(0))
        Assert.Equal("O'Hara | Sons", Reopened(frmMain, "Name"))
        frmMain.Close()
    End Sub

    ''' <summary>The note window writes its date as a #m/d/yyyy# literal.</summary>
    <Fact>
    Public Sub NoteIsSavedWithItsDate()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' Selecting the notes group's first book and running the click handler opens that
        ' notebook, so File > New below makes a note rather than a contact.
        frmMain.ButtonBar1.SelectedItem = frmMain.ButtonBar1.Groups("NOTGRP2").Items(0)
        frmMain.OwnButtonBarItemClickEventHandler(frmMain.ButtonBar1.SelectedItem, False)
        frmMain.mnuNew.PerformClick()
        Dim frmNote As frmNotesNew = Application.OpenForms.OfType(Of frmNotesNew).Single()
        frmNote.txtTitle.Text = "Tom's | list"
        ' 3 April 2026 is written month first as #4/3/2026#, so reading it back as 3 April and not
        ' 4 March shows the literal was written and read in the same order.
        frmNote.jccDate.Value = New Date(2026, 4, 3)
        ClickButton(frmNote.ToolBar1, "SaveClose")

        Assert.Equal("Tom's | list", Reopened(frmMain, "Title"))
        Assert.Equal(New Date(2026, 4, 3), Reopened(frmMain, "Date"))
        frmMain.Close()
    End Sub

    ''' <summary>
    ''' Copying notes writes each date as the text of the current culture, day first in Britain,
    ''' and an empty date as ''.
    ''' </summary>
    <Fact>
    Public Sub CopiedNotesKeepTheirDatesInTheCulturesOrder()
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' Under en-GB, 3 April 2026 prints as 03/04/2026, day first; the culture is put back in
        ' Finally so later tests keep theirs.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        Try
            NewDatabase()
            ' Book 3, 'Diary', is a second notebook in the notes group and the target of the copy;
            ' a note's IntGroupID holds its book's MeID, 2 for the source notes and 3 for the
            ' copies.
            Query("INSERT INTO IntGroupItem (MeID, GroupID, ItemName, Position) VALUES (3, 2, 'Diary', 2)")
            Query("INSERT INTO [References] (Title, Date, IntGroupID) VALUES ('Dated', '2026-04-03 00:00:00', 2)")
            Query("INSERT INTO [References] (Title, IntGroupID) VALUES ('Undated', 2)")
            ' Notes longer than a Short can count are copied whole.
            Dim strLong As String = New String("x"c, 40000) & "'s end"
            ' 40,000 characters is more than the 32,767 a Short can hold; the text goes in as a
            ' parameter, so its closing "'s end" with a quote reaches the table as it is.
            Query("UPDATE [References] SET MoreNotes = ? WHERE Title = 'Undated'", strLong)
            Dim frmMain As New frmMainNew
            frmMain.Show()
            frmMain.ButtonBar1.SelectedItem = frmMain.ButtonBar1.Groups("NOTGRP2").Items(0)
            frmMain.OwnButtonBarItemClickEventHandler(frmMain.ButtonBar1.SelectedItem, False)
            ' Both notes are selected so that the copy takes the dated one and the undated one.
            frmMain.GridEX1.SelectAll()
            ' ContextMenu.OnPopup is protected; calling it through reflection raises the grid
            ' menu's Popup event as a right-click would, before its items are clicked.
            GetType(Menu).Assembly.GetType("System.Windows.Forms.ContextMenu").GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(frmMain.CMenuGridEX, New Object() {EventArgs.Empty})

            ' The first submenu's second entry is the item the asserts show to be Diary; any
            ' question on the way is answered Yes or OK.
            Answering(Function(f) Press(f, "Yes") OrElse Press(f, "OK"), Sub() frmMain.mnuCMGridEX_CopyTo.MenuItems(0).MenuItems(1).PerformClick())

            Dim copies As DataTable = Query("SELECT Title, Date FROM [References] WHERE IntGroupID = 3 ORDER BY Title")
            Assert.Equal({"Dated", "Undated"}, copies.Rows.Cast(Of DataRow).Select(Function(r) r("Title")).ToArray())
            Assert.Equal(New Date(2026, 4, 3), copies.Rows(0)("Date"))
            ' The empty date, written as '', comes back as DBNull and not as a date.
            Assert.Equal(DBNull.Value, copies.Rows(1)("Date"))
            ' The whole text, quote included, shows the copy did not cut the notes at a Short's
            ' length.
            Assert.Equal(strLong, Query("SELECT MoreNotes FROM [References] WHERE IntGroupID = 3 AND Title = 'Undated'").Rows(0)(0))
            frmMain.Close()
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>Jet compares and sorts text without regard to case; so does the data file.</summary>
    <Fact>
    Public Sub TextIsSortedAndMatchedWithoutRegardToCase()
        NewDatabase()
        ' An ordinal sort puts capitals first and would give Ann, Cy, bob; without regard to case
        ' the order is Ann, bob, Cy.
        Query("INSERT INTO Addresses (MeID, Name, IntGroupID) VALUES (1, 'bob', 1), (2, 'Cy', 1), (3, 'Ann', 1)")
        ' Both log entries belong to Ann, row 3, and only one of them is a phone call.
        Query("INSERT INTO ActivityLog_Addresses (ParentID, Type, DateTime, Description) VALUES (3, 'Phone Call', '2026-04-03 00:00:00', 'rang'), (3, 'Email', '2026-04-04 00:00:00', 'wrote')")
        Dim frmMain As New frmMainNew
        frmMain.Show()

        Dim names As New List(Of String)
        ' Walking back from the last row and inserting each name at the front leaves the list in
        ' the grid's top-to-bottom order.
        frmMain.GridEX1.MoveLast()
        For i As Integer = 1 To frmMain.GridEX1.RowCount
            names.Insert(0, CStr(frmMain.GridEX1.GetValue(frmMain.GridEX1.RootTable.Columns("Name"))))
            frmMain.GridEX1.MovePrevious()
        Next
        Assert.Equal({"Ann", "bob", "Cy"}, names)

        ' The log of Ann, shown for one type: the program looks the type up in capitals.
        frmMain.mnuCMGridEX_Open.PerformClick()
        ' The backward walk has left the first row, Ann, current, so Open shows her contact.
        Dim frmContact As frmAddressNew = Application.OpenForms.OfType(Of frmAddressNew).Single()
        frmContact.cboGridFilter.SelectedIndex = frmContact.cboGridFilter.Items.IndexOf("Phone Call")
        ' One row, 'rang', means the filter matched 'Phone Call' although the program asks for the
        ' type in capitals.
        Assert.Equal(1, frmContact.GridLog.RowCount)
        Assert.Equal("rang", frmContact.GridLog.GetValue(frmContact.GridLog.RootTable.Columns("Description")))
        frmContact.Close()
        frmMain.Close()
    End Sub

    ''' <summary>
    ''' Protecting a book writes True into a Yes/No column; the protect dialog reads it back as a
    ''' Boolean and offers to un-protect.
    ''' </summary>
    <Fact>
    Public Sub ProtectedBookIsReadBackAsProtected()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' The stored password is 'PW' while "pw" is typed below, so the dialog accepts it without
        ' regard to case.
        gstrSysPassword = "PW"
        Try
            ' Scans down the bar at x = 10 for the first point that lands on an item, the address
            ' book, and right-clicks there so the protect command acts on that book.
            Dim y As Integer = Enumerable.Range(0, frmMain.ButtonBar1.Height).First(Function(i) frmMain.ButtonBar1.GetItemFromPoint(New Drawing.Point(10, i)) IsNot Nothing)
            MouseDownOn(frmMain.ButtonBar1, MouseButtons.Right, 10, y)
            Dim status As String = Nothing
            ' The same dialog is opened twice, first to protect and then to un-protect; status
            ' keeps the text of the last opening, read before any button is pressed.
            For Each strButton As String In {"Protect", "Un-protect"}
                Answering(Function(f)
                              If TypeOf f Is frmProtectNew Then
                                  status = CType(f, frmProtectNew).lblStatus.Text
                                  CType(f, frmProtectNew).txtPassword.Text = "pw"
                                  Return Press(f, strButton)
                              End If
                              Return Press(f, "OK")
                          End Function, Sub() frmMain.CMBBar_Protect.PerformClick())
                ' The assert needs a Boolean True, not a number, so the Yes/No column comes back
                ' as a Boolean.
                If strButton = "Protect" Then Assert.Equal(True, Query("SELECT Protected FROM IntGroupItem WHERE MeID = 1").Rows(0)(0))
            Next
            Assert.Equal("'Address Book' is currently password protected.", status)
            Assert.Equal(False, Query("SELECT Protected FROM IntGroupItem WHERE MeID = 1").Rows(0)(0))
        Finally
            gstrSysPassword = Nothing
        End Try
        frmMain.Close()
    End Sub

End Class
