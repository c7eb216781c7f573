Imports Microsoft.Win32
Imports System.Drawing
Imports Janus.Windows.ButtonBar

''' <summary>
''' The main window's own jobs on its books and groups, security and settings, as a user reaches them.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>Each test starts from fresh settings; NewDatabase reads them as Sub Main does.</summary>
    Public Sub New()
        ' xUnit makes a new instance for each test, so this runs before every test and Dispose
        ' runs after it, and no test's settings reach the next.
        gobjSettings = New Settings
    End Sub

    ''' <summary>Forgets the password and the registry values a test leaves behind.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The password is module-wide and the registry keys outlive the process; DeleteSubKeyTree
        ' with False does nothing where the key is missing.
        gstrSysPassword = ""
        Registry.CurrentUser.DeleteSubKeyTree(ProgramKey, False)
        Registry.LocalMachine.DeleteSubKeyTree(ProgramKey, False)
        gobjSettings = New Settings
    End Sub

    ''' <summary>Presses the right mouse button on an item or group header of the book bar.</summary>
    Private Shared Sub RightClick(ByVal frmMain As frmMainNew, ByVal target As Object)
        ' PointOf gives the target's point inside the bar; a right mouse-down there makes the
        ' context-menu commands that follow act on that book or group.
        Dim p As Point = PointOf(frmMain.ButtonBar1, target)
        MouseDownOn(frmMain.ButtonBar1, MouseButtons.Right, p.X, p.Y)
    End Sub

    <Fact>
    Public Sub CreateBookAddsTheAddressBookToItsGroupAndTheBookBar()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' The create dialog gets a name on its first tab and Create; the confirmation after it is
        ' answered OK, and its text is kept in seen.
        Dim seen As List(Of String) = Answering(Function(f)
                                                    If TypeOf f Is frmCreateBookNew Then
                                                        CType(f, frmCreateBookNew).txtAddressName.Text = "Friends"
                                                        Return Press(f, "Create")
                                                    End If
                                                    Return Press(f, "OK")
                                                End Function, Sub() frmMain.mnuCreateBook.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("'Friends' has been created"))
        Dim row As DataRow = Query("SELECT * FROM IntGroupItem WHERE ItemName = 'Friends'").Rows(0)
        ' GroupID 1 is the Contacts group; the bar keys a group as ADDGRP or NOTGRP followed by
        ' its IntGroup MeID, and a book as ADD- or NOT- followed by its IntGroupItem MeID.
        Assert.Equal(1L, row("GroupID"))
        Assert.Equal("Friends", frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-" & row("MeID")).Text)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub CreateBookMakesANotebookInTheNotesGroupWithNotebookFieldNames()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Answering(Function(f)
                      If TypeOf f Is frmCreateBookNew Then
                          With CType(f, frmCreateBookNew)
                              ' Tab 1 is the notebook tab, so Create makes a notebook, which is
                              ' placed in notes group 2.
                              .TabControl1.SelectedIndex = 1
                              .txtNotebook.Text = "Recipes"
                          End With
                          Return Press(f, "Create")
                      End If
                      Return Press(f, "OK")
                  End Function, Sub() frmMain.mnuCreateBook.PerformClick())

        Dim row As DataRow = Query("SELECT * FROM IntGroupItem WHERE ItemName = 'Recipes'").Rows(0)
        Assert.Equal(2L, row("GroupID"))
        ' A new notebook gets 'Field 1' as the name of its first main field.
        Assert.Equal("Field 1", row("MainField1Name"))
        Assert.NotNull(frmMain.ButtonBar1.Groups("NOTGRP2").Items("NOT-" & row("MeID")))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub RenameFromTheBookBarRenamesTheRightClickedBookAndGroup()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim itmBook As ButtonBarItem = frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-1")
        ' Each rename opens the input box from the bar's context menu and types the new name; any
        ' other window gets False.
        Dim Rename = Sub(strName As String)
                         Answering(Function(f)
                                       If TypeOf f Is frmInputBox Then
                                           CType(f, frmInputBox).txtInput.Text = strName
                                           Return Press(f, "OK")
                                       End If
                                       Return False
                                   End Function, Sub() frmMain.CMBBar_Rename.PerformClick())
                     End Sub

        ' The book is right-clicked first, so the first rename applies to book 1.
        RightClick(frmMain, itmBook)
        Rename("Clients")
        ' The header of the group that is not open is right-clicked.
        RightClick(frmMain, frmMain.ButtonBar1.Groups("NOTGRP2"))
        Rename("Journal")

        Assert.Equal("Clients", Query("SELECT ItemName FROM IntGroupItem WHERE MeID = 1").Rows(0)(0))
        Assert.Equal("Clients", itmBook.Text)
        ' The caption is padded, hence Trim; the window title is the book and then the group,
        ' joined by ' - '.
        Assert.Equal("Clients", Trim(frmMain.lblCaption.Text))
        Assert.Equal("Clients - Contacts", frmMain.Text)
        Assert.Equal("Journal", Query("SELECT GroupName FROM IntGroup WHERE MeID = 2").Rows(0)(0))
        ' Renaming the notes group leaves group 1's name as it was.
        Assert.Equal("Contacts", Query("SELECT GroupName FROM IntGroup WHERE MeID = 1").Rows(0)(0))
        Assert.Equal("Journal", frmMain.ButtonBar1.Groups("NOTGRP2").Text)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub OrderGroupsSavesTheNewOrderWhenClosed()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim seen As List(Of String) = Answering(Function(f)
                                                    If TypeOf f Is frmGroupOrderNew Then
                                                        With CType(f, frmGroupOrderNew)
                                                            ' The second group is moved above the first, so
                                                            ' group 2 should sort first by PositionGroup.
                                                            .LView.Items(1).Selected = True
                                                            .cmdUp.PerformClick()
                                                        End With
                                                        Return Press(f, "Close")
                                                    End If
                                                    ' The question after Close is answered Yes, and its
                                                    ' message asks for a restart.
                                                    Return Press(f, "Yes") OrElse Press(f, "OK")
                                                End Function, Sub() frmMain.mnuOrderGroup.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("restart"))
        Assert.Equal(2L, Query("SELECT MeID FROM IntGroup ORDER BY PositionGroup").Rows(0)(0))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub CreateGroupAddsANotesGroupToTheBookBar()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Answering(Function(f)
                      If TypeOf f Is frmCreateGroupNew Then
                          With CType(f, frmCreateGroupNew)
                              .txtGroupName.Text = "Projects"
                              ' Option2 makes a notes group; with two groups already there it is
                              ' placed third and keyed NOTGRP with its MeID.
                              .Option2.Checked = True
                          End With
                          Return Press(f, "Create")
                      End If
                      Return Press(f, "OK")
                  End Function, Sub() frmMain.mnuCreateGroup.PerformClick())

        Dim row As DataRow = Query("SELECT * FROM IntGroup WHERE GroupName = 'Projects'").Rows(0)
        Assert.True(CBool(row("IsNotesGroup")))
        Assert.Equal(3L, row("PositionGroup"))
        Assert.Equal("Projects", frmMain.ButtonBar1.Groups("NOTGRP" & row("MeID")).Text)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub CreateGroupRefusesANameThatExists()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' The dialog is shown by hand with the main window set, so the click below runs its name
        ' check directly.
        Dim frmCreate As New frmCreateGroupNew
        frmCreate.FormMainInstance = frmMain
        frmCreate.Show()
        ' 'Contacts' is already the name of group 1; the refusal leaves two groups in the table
        ' and two on the bar.
        frmCreate.txtGroupName.Text = "Contacts"
        frmCreate.Option1.Checked = True
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() frmCreate.cmdCreate.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("already exists"))
        Assert.Equal(2, Query("SELECT * FROM IntGroup").Rows.Count)
        Assert.Equal(2, frmMain.ButtonBar1.Groups.Count)
        frmCreate.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub DeleteBookDeletesItsRecordsAndItsItem()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' Book 3, 'Suppliers', is added to group 1 with its own contact beside one in book 1;
        ' AddGroups and AddGroupListItems rebuild the bar from the data so that it shows book 3.
        Query("INSERT INTO Addresses (IntGroupID, Name) VALUES (1, 'Ann')")
        Query("INSERT INTO IntGroupItem (MeID, GroupID, ItemName, Position) VALUES (3, 1, 'Suppliers', 2)")
        Query("INSERT INTO Addresses (IntGroupID, Name) VALUES (3, 'Bob')")
        frmMain.AddGroups()
        frmMain.AddGroupListItems()
        Dim blnDeleted As Boolean
        Dim seen As List(Of String) = Answering(Function(f)
                                                    If TypeOf f Is frmDeleteBookNew Then
                                                        ' The dialog comes back after the delete; the second
                                                        ' time it is cancelled.
                                                        If blnDeleted Then Return Press(f, "Cancel")
                                                        blnDeleted = True
                                                        ' By name: "Address Book", then "Suppliers".
                                                        CType(f, frmDeleteBookNew).cboAddBook.SelectedIndex = 1
                                                        Press(f, "Delete")
                                                        Return False
                                                    End If
                                                    ' Every other window is a question, and Yes confirms
                                                    ' the delete.
                                                    Return Press(f, "Yes")
                                                End Function, Sub() frmMain.mnuDeleteBook.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("'Suppliers'"))
        Assert.Equal(0, Query("SELECT * FROM IntGroupItem WHERE MeID = 3").Rows.Count)
        Assert.Equal(0, Query("SELECT * FROM Addresses WHERE IntGroupID = 3").Rows.Count)
        ' Book 1's contact stays, so only the deleted book's records go.
        Assert.Equal(1, Query("SELECT * FROM Addresses WHERE IntGroupID = 1").Rows.Count)
        Assert.Null(frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-3"))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub DeletingTheOpenBookThatIsLastInItsGroupEmptiesTheGrid()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Query("INSERT INTO Addresses (IntGroupID, Name) VALUES (1, 'Ann')")
        ' Loading book 1 into the grid makes it the open book, which the delete dialog then
        ' removes.
        frmMain.OwnButtonBarItemClickEventHandler(frmMain.ButtonBar1.SelectedItem, False)
        Dim frmDelete As New frmDeleteBookNew
        frmDelete.FormMainInstance = frmMain
        frmDelete.Show()

        Answering(Function(f) Press(f, "Yes"), Sub() frmDelete.cmdDelete.PerformClick())

        ' With the only address book gone, the grid has no rows and both captions are empty.
        Assert.Equal(0, frmMain.GridEX1.RowCount)
        Assert.Equal("", frmMain.lblCaption.Text)
        Assert.Equal("", frmMain.Text)
        frmDelete.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub DeleteGroupRefusesWhileItHoldsBooksAndDeletesAnEmptyOne()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' Group 3, 'Empty', is an address group with no books.
        Query("INSERT INTO IntGroup (MeID, GroupName, IsNotesGroup, PositionGroup) VALUES (3, 'Empty', 0, 3)")
        frmMain.AddGroups()
        frmMain.AddGroupListItems()
        Dim frmDelete As New frmDeleteGroupNew
        frmDelete.FormMainInstance = frmMain
        frmDelete.Show()

        ' The list is by name: "Contacts", which holds the address book, then "Empty".
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() frmDelete.cmdDelete.PerformClick())
        Assert.Contains(seen, Function(s) s.Contains("still holds books"))
        ' Index 1 is 'Empty'; deleting it leaves the Contacts group and removes ADDGRP3 from the
        ' bar.
        frmDelete.cboAddGroup.SelectedIndex = 1
        Answering(Function(f) Press(f, "Yes"), Sub() frmDelete.cmdDelete.PerformClick())

        Assert.Equal(1, Query("SELECT * FROM IntGroup WHERE IsNotesGroup = 0").Rows.Count)
        Assert.Null(frmMain.ButtonBar1.Groups("ADDGRP3"))
        Assert.NotNull(frmMain.ButtonBar1.Groups("ADDGRP1"))
        frmDelete.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub MainFieldNamesShowInTheContactWindow()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' Right-clicking book 1 makes the field-name dialog act on it.
        RightClick(frmMain, frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-1"))
        Answering(Function(f)
                      If TypeOf f Is frmDefineMainFieldNames Then
                          CType(f, frmDefineMainFieldNames).txtFld1.Text = "Town"
                          Return Press(f, "Save")
                      End If
                      Return False
                  End Function, Sub() frmMain.CMBBar_MainFieldNames.PerformClick())

        Assert.Equal("Town", Query("SELECT MainField1Name FROM IntGroupItem WHERE MeID = 1").Rows(0)(0))
        ' Only field 1 was changed, so field 2 keeps 'Country'.
        Assert.Equal("Country", Query("SELECT MainField2Name FROM IntGroupItem WHERE MeID = 1").Rows(0)(0))
        frmMain.mnuNew.PerformClick()
        ' Pending window messages are run so the contact window is fully shown before its label is
        ' read.
        Application.DoEvents()
        Dim frmContact As frmAddressNew = Application.OpenForms.OfType(Of frmAddressNew).Single()
        Assert.Equal("Town", frmContact.lblCity.Text)
        frmContact.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ProtectAsksForAPasswordToBeSetFirst()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' With no password set, protecting is refused and the flag stays False.
        gstrSysPassword = ""
        RightClick(frmMain, frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-1"))
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() frmMain.CMBBar_Protect.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("set a password first"))
        Assert.False(CBool(Query("SELECT Protected FROM IntGroupItem WHERE MeID = 1").Rows(0)(0)))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ProtectedBookOpensOnlyWithThePassword()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim itmAddress As ButtonBarItem = frmMain.ButtonBar1.Groups("ADDGRP1").Items("ADD-1")
        Dim itmNotes As ButtonBarItem = frmMain.ButtonBar1.Groups("NOTGRP2").Items("NOT-2")
        ' A password is set but not asked at start-up, so only opening the protected book asks for
        ' it.
        gstrSysPassword = "SECRET"
        gobjSettings.AskPasswordAtStartUp = False
        RightClick(frmMain, itmAddress)
        Answering(Function(f)
                      If TypeOf f Is frmProtectNew Then
                          CType(f, frmProtectNew).txtPassword.Text = "secret"
                          Return Press(f, "Protect")
                      End If
                      Return Press(f, "OK")
                  End Function, Sub() frmMain.CMBBar_Protect.PerformClick())
        Assert.True(CBool(Query("SELECT Protected FROM IntGroupItem WHERE MeID = 1").Rows(0)(0)))

        frmMain.ButtonBar1.SelectedGroup = itmNotes.Group
        ' The notes book is not protected and opens with no prompt.
        ClickBook(frmMain, itmNotes)
        Assert.Equal("NOT-2", frmMain.lblCaption.Tag)
        frmMain.ButtonBar1.SelectedGroup = itmAddress.Group
        Dim blnTried As Boolean
        Dim seen As List(Of String) = Answering(Function(f)
                                                    If TypeOf f Is frmPasswordNew Then
                                                        ' The first try is wrong and draws 'Invalid
                                                        ' Password'; the second, "Secret", matches 'SECRET'
                                                        ' without regard to case, and True is returned after
                                                        ' it.
                                                        CType(f, frmPasswordNew).txtPassword.Text = If(blnTried, "Secret", "wrong")
                                                        Press(f, "OK")
                                                        If blnTried Then Return True
                                                        blnTried = True
                                                        Return False
                                                    End If
                                                    Return Press(f, "OK")
                                                End Function, Sub() ClickBook(frmMain, itmAddress))

        Assert.Contains(seen, Function(s) s.Contains("Invalid Password"))
        Assert.Equal("ADD-1", frmMain.lblCaption.Tag)
        ' The dialog gives the main window back once it is done.
        Assert.True(frmMain.Enabled)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub SetPasswordStoresItAndAsksForTheOldOneToChangeIt()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' 'Tiger', typed the same twice, is stored and held as 'TIGER'.
        gstrSysPassword = ""
        Answering(Function(f)
                      If TypeOf f Is frmSetPasswordNew Then
                          With CType(f, frmSetPasswordNew)
                              .txtPassword_0.Text = "Tiger"
                              .txtPassword_1.Text = "Tiger"
                          End With
                          Return Press(f, "OK")
                      End If
                      Return Press(f, "OK")
                  End Function, Sub() frmMain.mnuSetPassword.PerformClick())
        Assert.Equal("TIGER", Query("SELECT Value FROM IntSetting WHERE Name = 'Password'").Rows(0)(0))
        Assert.Equal("TIGER", gstrSysPassword)

        ' Changing it needs the old one: a wrong one leaves the password as it is.
        Dim seen As List(Of String) = Answering(Function(f)
                                                    If TypeOf f Is frmPasswordNew Then
                                                        ' The first prompt is empty and gets a wrong old
                                                        ' password; when it comes back it still holds that
                                                        ' text and is cancelled, so the set dialog, whose
                                                        ' title starts 'Set Password', is never seen and the
                                                        ' stored value stays.
                                                        If CType(f, frmPasswordNew).txtPassword.Text = "" Then
                                                            CType(f, frmPasswordNew).txtPassword.Text = "lion"
                                                            Press(f, "OK")
                                                            Return False
                                                        End If
                                                        Return Press(f, "Cancel")
                                                    End If
                                                    If TypeOf f Is frmSetPasswordNew Then Return Press(f, "Cancel")
                                                    Return Press(f, "OK")
                                                End Function, Sub() frmMain.mnuSetPassword.PerformClick())
        Assert.Contains(seen, Function(s) s.Contains("Invalid Password"))
        Assert.DoesNotContain(seen, Function(s) s.StartsWith("Set Password"))
        Assert.Equal("TIGER", Query("SELECT Value FROM IntSetting WHERE Name = 'Password'").Rows(0)(0))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub StartUpAsksForThePasswordAndRefusesAWrongOne()
        NewDatabase()
        ' Extra 'YES' turns asking at start-up on.
        Query("INSERT INTO IntSetting (Name, Value, Extra) VALUES ('Password', 'SECRET', 'YES')")
        Dim seen As New List(Of String)
        ' Start returns False here: a wrong password and then Cancel end the start, and both the
        ' refusal and the closing message are shown.
        Assert.False(StartupTests.Start(Function(f)
                                            If TypeOf f Is frmPasswordNew Then
                                                ' seen gathers only message texts, so a non-empty
                                                ' list means the wrong try has already been refused.
                                                If seen.Count > 0 Then Return Press(f, "Cancel")
                                                CType(f, frmPasswordNew).txtPassword.Text = "wrong"
                                                Press(f, "OK")
                                                Return False
                                            End If
                                            seen.Add(MessageText(f))
                                            Return Press(f, "OK")
                                        End Function))
        Assert.Contains(seen, Function(s) s.Contains("Invalid Password"))
        Assert.Contains(seen, Function(s) s.Contains("without a valid password"))
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndReadBackAtTheNextStart()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' A stored password lets Options turn asking at start-up on.
        Query("INSERT INTO IntSetting (Name, Value) VALUES ('Password', 'SECRET')")
        gstrSysPassword = "SECRET"
        Answering(Function(f)
                      If TypeOf f Is frmOptionsNew Then
                          With CType(f, frmOptionsNew)
                              .txtDialingPrefix.Text = "9"
                              .txtCountry.Text = "Canada"
                              .chkAskPassword.Checked = True
                              .txtUserName.Text = "Ann Smith"
                              .chkEmailLogging.Checked = False
                              .cboAppointmentInterval.SelectedIndex = 1
                              .chkShowOrganizerAtStartup.Checked = True
                          End With
                          Return Press(f, "Save")
                      End If
                      Return Press(f, "OK")
                  End Function, Sub() frmMain.mnuOptions.PerformClick())
        frmMain.Close()

        ' A fresh Settings that keeps only the data path makes the next start read everything else
        ' back from where Options saved it.
        Dim strData As String = gobjSettings.DataPath
        gobjSettings = New Settings With {.DataPath = strData}
        Dim blnOrganizer As Boolean
        Dim seen As New List(Of String)
        Assert.True(StartupTests.Start(Function(f)
                                           seen.Add(f.Text)
                                           If TypeOf f Is frmPasswordNew Then CType(f, frmPasswordNew).txtPassword.Text = "secret"
                                           Return Press(f, "OK")
                                       End Function, Sub(m) blnOrganizer = m.CurrentViewIsOrganizer))
        ' Only the password dialog comes up; whether the organizer is the first view is read in
        ' the action on the main window.
        Assert.Equal({"Password"}, seen)
        Assert.True(blnOrganizer)
        Assert.Equal("9", gobjSettings.DialingPrefix)
        Assert.Equal("Canada", gobjSettings.NativeCountry)
        Assert.Equal("Ann Smith", gobjSettings.RegisteredUser)
        Assert.False(gobjSettings.LogEmails)
        ' Index 1 of the interval list is saved as the Short 1.
        Assert.Equal(1S, gobjSettings.AppointmentInterval)
    End Sub

    <Fact>
    Public Sub LaterStartFindsTheDataFileBesideTheProgram()
        ' The first start has left its key, but no data file was chosen in Options.
        NewDatabase()
        ' The copy is named Filo.dat and put beside the program's assembly, where a later start
        ' with no chosen path finds it.
        Dim strBeside As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmMainNew).Assembly.Location), "Filo.dat")
        IO.File.Copy(gobjSettings.DataPath, strBeside, True)
        ' The Startup key marks this start as not the first; a fresh Settings then holds no data
        ' path.
        Registry.CurrentUser.CreateSubKey(ProgramKey & "\Startup")
        gobjSettings = New Settings
        fSplash = New frmSplashNew
        Dim seen As New List(Of String)
        Try
            Answering(Function(f)
                          seen.Add(f.Text)
                          If TypeOf f Is frmMainNew Then
                              ' The main window is closed at once so that Main returns; every
                              ' window's title is kept in seen.
                              f.Close()
                              Return True
                          End If
                          ' Were the file not found, the path is given by hand so that the start goes on.
                          If TypeOf f Is frmOptionsNew Then CType(f, frmOptionsNew).txtPath.Text = strBeside
                          Return Press(f, "OK") OrElse Press(f, "Save")
                      End Function, AddressOf modMain.Main)
        Finally
            ' The copy is deleted even when Main fails.
            IO.File.Delete(strBeside)
        End Try

        ' Only the main window, titled with its book and group, was seen, so the file beside the
        ' program was found without Options.
        Assert.Equal({"Address Book - Contacts"}, seen)
    End Sub

    <Fact>
    Public Sub OptionsMovingTheDataFileClosesTheProgram()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim strOther As String = IO.Path.Combine(IO.Path.GetDirectoryName(gobjSettings.DataPath), "Other.dat")
        ' A copy under another name in the same folder is what Options is pointed at.
        IO.File.Copy(gobjSettings.DataPath, strOther)
        Dim seen As List(Of String) = Answering(Function(f)
                                                    If TypeOf f Is frmOptionsNew Then
                                                        CType(f, frmOptionsNew).txtPath.Text = strOther
                                                        Return Press(f, "Save")
                                                    End If
                                                    Return Press(f, "OK")
                                                End Function, Sub() frmMain.mnuOptions.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("you must restart"))
        ' Saving a new path closes the main window and writes the path as DataPath under the
        ' program's key in the current user's hive.
        Assert.False(frmMain.Visible)
        Assert.Equal(strOther, Registry.CurrentUser.OpenSubKey(ProgramKey).GetValue("DataPath"))
    End Sub

    <Fact>
    Public Sub AboutShowsTheUserAndTheSerial()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' The About text carries the user name and, with no registration, 'Unregistered'.
        gstrRegisteredUser = "Ann Smith"
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() frmMain.mnuAbout.PerformClick())

        Assert.Contains(seen, Function(s) s.StartsWith("About") AndAlso s.Contains("Ann Smith") AndAlso s.Contains("Unregistered"))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub RegisterRefusesAWrongKey()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim blnTried As Boolean
        Dim seen As List(Of String) = Answering(Function(f)
                                                    If TypeOf f Is frmRegisterNew Then
                                                        If blnTried Then Return Press(f, "Cancel")
                                                        blnTried = True
                                                        With CType(f, frmRegisterNew)
                                                            .txtUserName.Text = "Ann Smith"
                                                            ' A made-up key draws both a prompt for the number
                                                            ' and a refusal; the dialog is then cancelled, and
                                                            ' the Register item stays in the Help menu.
                                                            .txtUnlockKey.Text = "1234-56-789"
                                                        End With
                                                        Press(f, "Register")
                                                        Return False
                                                    End If
                                                    Return Press(f, "OK")
                                                End Function, Sub() frmMain.mnuRegister.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("Please enter the Registration Number"))
        Assert.Contains(seen, Function(s) s.Contains("is not correct"))
        ' & "" turns a DBNull Value into "" so that the compare works whether or not the setting
        ' has a value.
        Assert.NotEqual("YES", Query("SELECT Value FROM IntSetting WHERE Name = 'RegisteredVersion'").Rows(0)(0) & "")
        Assert.Contains(frmMain.mnuRegister, frmMain.MM_Help.MenuItems.Cast(Of MenuItem))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub UnhandledErrorIsShownAndLogged()
        ' ErrorLog.txt beside the program's assembly is where the handler writes.
        Dim strLog As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmMainNew).Assembly.Location), "ErrorLog.txt")
        ' The handler is called directly with a ThreadExceptionEventArgs, as a UI thread's
        ' exception would reach it; its message must show both in the error box and in the log.
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"),
                                                Sub() modMain.MyHandlerForUnhandledExceptions(Nothing, New Threading.ThreadExceptionEventArgs(New InvalidOperationException("Broken pipe 42"))))

        Assert.Contains(seen, Function(s) s.StartsWith("Error") AndAlso s.Contains("Broken pipe 42"))
        Assert.Contains("Broken pipe 42", IO.File.ReadAllText(strLog))
    End Sub

    <Fact>
    Public Sub HelpContentsDoesNotFail()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() frmMain.mnuHelpContents.PerformClick())

        ' Every window is answered OK, and none of them may be an error.
        Assert.Empty(seen.Where(Function(s) s.StartsWith("Error")))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ViewButtonsSwitchTheGrid()
        Dim frmMain As frmMainNew = OpenMainWindow()

        ' The toolbar and the menu are kept in step both ways: the List button checks mnuList, and
        ' mnuCard pushes the Card button.
        ClickButton(frmMain.ToolBar, frmMain.tbrBtnViewList)
        Assert.Equal(Janus.Windows.GridEX.View.TableView, frmMain.GridEX1.View)
        Assert.True(frmMain.mnuList.Checked)
        frmMain.mnuCard.PerformClick()
        Assert.Equal(Janus.Windows.GridEX.View.CardView, frmMain.GridEX1.View)
        Assert.True(frmMain.tbrBtnViewCard.Pushed)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ExitSavesTheWindowSettingsForTheNextStart()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' List view and small icons are set and then saved by Exit; a new main window reads both
        ' back, the icons for every group, ADDGRP1 included.
        frmMain.mnuList.PerformClick()
        frmMain.CMBBar_SmallIcons.PerformClick()
        Assert.Equal(ButtonBarView.SmallIcons, frmMain.ButtonBar1.Groups("NOTGRP2").View)
        frmMain.mnuExit.PerformClick()
        Assert.False(frmMain.Visible)

        Dim frmAgain As New frmMainNew
        frmAgain.Show()
        Application.DoEvents()
        Assert.True(frmAgain.mnuList.Checked)
        Assert.Equal(Janus.Windows.GridEX.View.TableView, frmAgain.GridEX1.View)
        Assert.True(frmAgain.CMBBar_SmallIcons.Checked)
        Assert.Equal(ButtonBarView.SmallIcons, frmAgain.ButtonBar1.Groups("ADDGRP1").View)
        frmAgain.Close()
    End Sub

    <Fact>
    Public Sub DraggedBookMovesToTheGroupItIsDroppedOnAndIsSavedOnClose()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Query("INSERT INTO IntGroup (MeID, GroupName, IsNotesGroup, PositionGroup) VALUES (3, 'Work', 0, 3)")
        frmMain.AddGroups()
        frmMain.AddGroupListItems()
        Dim bar As ButtonBar = frmMain.ButtonBar1
        Dim itmBook As ButtonBarItem = bar.Groups("ADDGRP1").Items("ADD-1")
        ' Drag selects the book's group, presses the left button on the book, then raises
        ' OnDragOver and OnDragDrop through reflection at the target's screen point with the book
        ' as data; key state 1 is the left button, Move and Copy are allowed, and Move is chosen.
        Dim Drag = Sub(target As ButtonBarGroup)
                       bar.SelectedGroup = itmBook.Group
                       Dim p As Point = PointOf(bar, itmBook)
                       MouseDownOn(bar, MouseButtons.Left, p.X, p.Y)
                       Dim q As Point = bar.PointToScreen(PointOf(bar, target))
                       Dim args As New DragEventArgs(New DataObject(itmBook), 1, q.X, q.Y, DragDropEffects.Move Or DragDropEffects.Copy, DragDropEffects.Move)
                       For Each strEvent As String In {"OnDragOver", "OnDragDrop"}
                           GetType(Control).GetMethod(strEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, New Object() {args})
                       Next
                   End Sub

        ' An address book cannot go into a notes group: it goes back where it was.
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() Drag(bar.Groups("NOTGRP2")))
        Assert.Contains(seen, Function(s) s.Contains("cannot move an Address Book"))
        ' The refusal leaves the book in its own group.
        Assert.Same(bar.Groups("ADDGRP1"), itmBook.Group)

        ' Group 3 is an address group, so the book moves there.
        Drag(bar.Groups("ADDGRP3"))
        Assert.Same(bar.Groups("ADDGRP3"), itmBook.Group)
        frmMain.Close()
        ' The table is read after Close, which is when the move is saved.
        Assert.Equal(3L, Query("SELECT GroupID FROM IntGroupItem WHERE MeID = 1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub OptionsSaveTheUserNameAndCompanyInTheDataFile()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Answering(Function(f)
                      If Not TypeOf f Is frmOptionsNew Then Return Press(f, "OK")
                      CType(f, frmOptionsNew).txtUserName.Text = "Ann Smith"
                      CType(f, frmOptionsNew).txtCompanyName.Text = "Smith Ltd"
                      Return Press(f, "Save")
                  End Function, Sub() frmMain.mnuOptions.PerformClick())
        ' Sorted by Name, UserCompanyName comes before UserName, so the company is first.
        Assert.Equal({"Smith Ltd", "Ann Smith"}, Query("SELECT Value FROM IntSetting WHERE Name IN ('UserCompanyName', 'UserName') ORDER BY Name").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        frmMain.Close()
    End Sub

End Class
