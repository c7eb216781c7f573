''' <summary>
''' The main window's tools: find, file cabinets, group e-mail, back up and restore.
''' </summary>
Public Class ToolsTests

    ''' <summary>
    ''' Find is shown without blocking, because PerformClick returns while the window is still open.
    ''' Last takes the most recently opened find window, and DoEvents lets it finish showing first.
    ''' </summary>
    Private Shared Function OpenFind(ByVal frmMain As frmMainNew) As frmFindNew
        frmMain.mnuFind.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of frmFindNew)().Last()
    End Function

    <Fact>
    Public Sub FindANoteAndOpenItFromTheResults()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' The three notes go into notebook group 2. "plan" matches two of them whatever the case,
        ' and does not match Garden.
        Query("INSERT INTO [References] (Title, IntGroupID) VALUES ('Garden', 2), ('Plan B', 2), ('Shopping plan', 2)")
        Dim frmFind As frmFindNew = OpenFind(frmMain)
        ' Tab 1 is the notes search, and cmbFind_1 is its term box.
        frmFind.TabControl1.SelectedIndex = 1
        frmFind.cmbFind_1.Text = "plan"
        frmFind.cmdFindNext.PerformClick()

        Assert.Equal({"Plan B", "Shopping plan"}, frmFind.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' Opening a result switches the main window to the notebook and opens the note. The grid's
        ' current row then has MeID 2, the row of Plan B, the second note inserted.
        frmFind.mnuCM_Open.PerformClick()
        Application.DoEvents()

        Assert.Equal("Notebook", Trim(frmMain.lblCaption.Text))
        Dim frmNote As frmNotesNew = Application.OpenForms.OfType(Of frmNotesNew)().Single()
        Assert.Equal(2L, CLng(frmMain.GridEX1.GetValue(frmMain.GridEX1.RootTable.Columns("MeID"))))
        frmNote.Close()

        ' Past eight terms, the oldest gives way, and the terms of this session stay.
        Dim terms As String() = {"a", "n", "g", "d", "e", "r", "l", "an", "pla"}
        ' Ten terms have now been searched, with "plan" first. The assertion below expects the
        ' history to hold only these nine, newest first, so "plan" has been dropped.
        For Each strTerm As String In terms
            frmFind.cmbFind_1.Text = strTerm
            frmFind.cmdFindNext.PerformClick()
        Next
        Assert.Equal(terms.Reverse(), frmFind.cmbFind_1.Items.Cast(Of String))
        frmFind.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub StopEndsARunningSearch()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' Twenty matching contacts give the search enough rows that a stop can land before it has
        ' listed them all.
        For i As Integer = 1 To 20
            Query("INSERT INTO Addresses (Name, IntGroupID) VALUES (?, 1)", "Smith " & i)
        Next
        Dim frmFind As frmFindNew = OpenFind(frmMain)
        frmFind.cmbFind_0.Text = "smith"
        ' The click waits in the queue until the search lets events through.
        frmFind.BeginInvoke(New MethodInvoker(AddressOf frmFind.cmdStop.PerformClick))
        ' The queued Stop click runs while this search is still going. Fewer than 20 results show
        ' that it stopped early.
        frmFind.cmdFindNext.PerformClick()

        Assert.True(frmFind.ListView1.Items.Count < 20)
        ' After a stop, the buttons are back in their idle state: Find Next on and Stop off.
        Assert.True(frmFind.cmdFindNext.Enabled)
        Assert.False(frmFind.cmdStop.Enabled)
        frmFind.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub FindRefusesABlankTermAndReportsNoMatch()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Query("INSERT INTO Addresses (Name, City, IntGroupID) VALUES ('Ann', 'Bristol', 1)")
        Dim frmFind As frmFindNew = OpenFind(frmMain)
        frmFind.cmbFind_0.Text = "   "
        frmFind.cmdFindNext.PerformClick()
        ' GetError returns an empty string when no error is set. A non-empty error means the blank
        ' term was refused without a search.
        Assert.NotEqual("", frmFind.ErrorProvider1.GetError(frmFind.cmbFind_0))

        ' An exact match needs the whole field: "Bris" finds nothing in City.
        frmFind.cmbFind_0.Text = "Bris"
        ' With exact match ticked, the term must equal the whole field value. "Bris" then finds
        ' nothing, and "Bristol" below does.
        frmFind.cmbField_0.SelectedIndex = 2
        frmFind.chkExactMatch_0.Checked = True
        ' The "No match found" box is answered with OK. Answering returns the texts of every
        ' window it saw, and that list is checked for the message.
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() frmFind.cmdFindNext.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("No match found"))
        ' The results list is hidden when nothing is found.
        Assert.False(frmFind.ListView1.Visible)
        frmFind.cmbFind_0.Text = "Bristol"
        frmFind.cmdFindNext.PerformClick()
        Assert.Equal("Ann", frmFind.ListView1.Items(0).Text)
        frmFind.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub FindInFileCabinetsListsANoteOnceUnlessAllMatchesAreAsked()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Query("INSERT INTO [References] (MeID, Title, IntGroupID) VALUES (7, 'Photos', 2)")
        ' The note's cabinet has a root folder row (Folder 1) and two file rows (Folder 0). The
        ' upper-case term below matches both file names, so the match ignores case.
        Query("INSERT INTO IntCat_Notes (ForeignKey, Name, Folder) VALUES (7, '/home/me/', 1), (7, 'beach.jpg', 0), (7, 'beach2.jpg', 0)")
        Dim frmFind As frmFindNew = OpenFind(frmMain)
        frmFind.TabControl1.SelectedIndex = 2
        frmFind.cmbFind_2.Text = "BEACH"
        frmFind.cmdFindNext.PerformClick()
        ' By default a note is listed once, however many of its files match.
        Assert.Equal(1, frmFind.ListView1.Items.Count)
        Assert.Equal("Photos", frmFind.ListView1.Items(0).Text)

        frmFind.chkAllMatches.Checked = True
        frmFind.cmdFindNext.PerformClick()
        ' With all matches asked, each matching file gets its own row, with the file name in the
        ' second column.
        Assert.Equal({"beach.jpg", "beach2.jpg"}, frmFind.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        frmFind.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ScanAFolderIntoANewFileCabinetAndSaveItToABook()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' The folder is named Holiday inside a unique temp folder. The save dialog later offers
        ' "Holiday", the folder's name, as the title.
        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "filo-" & Guid.NewGuid().ToString("N"), "Holiday")
        IO.Directory.CreateDirectory(IO.Path.Combine(strFolder, "Day 1"))
        IO.File.WriteAllText(IO.Path.Combine(strFolder, "list.txt"), "")
        IO.File.WriteAllText(IO.Path.Combine(strFolder, "Day 1", "sea.jpg"), "")
        ' site.url is an internet shortcut. The cabinet later opens the URL from its URL= line.
        IO.File.WriteAllText(IO.Path.Combine(strFolder, "site.url"), "[InternetShortcut]" & vbCrLf & "URL=http://example.org/" & vbCrLf)
        ' intStage holds the state between ticks. The callback is called again for whatever window
        ' is in front, and the stage decides the next step so that no action repeats. Branches
        ' that return False keep a window answerable on later ticks.
        Dim intStage As Integer
        Dim strTitle As String = ""
        Dim seen As List(Of String) = Nothing
        ' Opened puts a recording xdg-open first on PATH. strOpened receives the address the scan
        ' window hands it when the link node is selected.
        Dim strOpened As String = Opened(Sub() seen = Answering(Function(f)
                                                    If TypeOf f Is frmCatalogueNew Then
                                                        Dim frmScan As frmCatalogueNew = f
                                                        Select Case intStage
                                                            Case 0
                                                                intStage = 1
                                                                ' Browse is posted, so the folder dialog runs from
                                                                ' the scan window's loop. The folder-browser branch
                                                                ' below moves the stage on to 2.
                                                                frmScan.BeginInvoke(New MethodInvoker(AddressOf frmScan.btnBrowse.PerformClick))
                                                            Case 1
                                                                ' Browse came back without a folder.
                                                                Return Press(f, "Close")
                                                            Case 2
                                                                intStage = 3
                                                                ' Scan is pressed without returning True, so the
                                                                ' window is answered again at stage 3 while the scan
                                                                ' runs.
                                                                Press(f, "Scan")
                                                            Case 3
                                                                ' The Save button becomes enabled once the scan is
                                                                ' done, so stage 3 waits on the later ticks until
                                                                ' then.
                                                                If frmScan.cmdSave.Enabled Then
                                                                    intStage = 4
                                                                    frmScan.TView.Nodes(0).Nodes(0).Expand()
                                                                    Press(f, "Save")
                                                                End If
                                                            Case 6
                                                                ' A scanned link opens the address it holds.
                                                                intStage = 7
                                                                Dim nodeLink As TreeNode = frmScan.TView.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "site.url")
                                                                ' The selection is posted, and changing the selected
                                                                ' node to a link makes the window open its address
                                                                ' through xdg-open.
                                                                frmScan.BeginInvoke(New MethodInvoker(Sub() frmScan.TView.SelectedNode = nodeLink))
                                                            Case 7
                                                                Return Press(f, "Close")
                                                        End Select
                                                        Return False
                                                    End If
                                                    ' DialogForm is the type name of Mono's folder
                                                    ' browser form. Because "And" is used, both
                                                    ' conditions are always evaluated.
                                                    If f.GetType().Name = "DialogForm" And intStage = 1 Then
                                                        ' Mono's folder browser: the folder is given to it as its tree gives the one clicked.
                                                        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                                                        Dim tree As Control = AllControls(f).First(Function(c) c.GetType().Name = "FolderBrowserTreeView")
                                                        ' This reflection into Mono's internals gets the
                                                        ' owning FolderBrowserDialog from the tree's
                                                        ' parentDialog field. It then sets the dialog's
                                                        ' private selectedPath, which is the folder that OK
                                                        ' returns.
                                                        Dim dlg As FolderBrowserDialog = tree.GetType().GetField("parentDialog", flags).GetValue(tree)
                                                        GetType(FolderBrowserDialog).GetField("selectedPath", flags).SetValue(dlg, strFolder)
                                                        intStage = 2
                                                        Return Press(f, "OK")
                                                    End If
                                                    If TypeOf f Is frmSaveCatalogueNew Then
                                                        Dim frmSave As frmSaveCatalogueNew = f
                                                        ' At stage 4 the test records the offered title,
                                                        ' picks adding to the address book and saves. At
                                                        ' stage 5 it waits until the Save button is
                                                        ' disabled, which marks the save as done, and then
                                                        ' closes.
                                                        If intStage = 4 Then
                                                            intStage = 5
                                                            strTitle = frmSave.txtTitle.Text
                                                            frmSave.optAddBook.Checked = True
                                                            Press(f, "Save")
                                                        ElseIf intStage = 5 And Not frmSave.cmdSave.Enabled Then
                                                            intStage = 6
                                                            Return Press(f, "Close")
                                                        End If
                                                        Return False
                                                    End If
                                                    ' Any other window, such as a message box, is
                                                    ' answered with OK.
                                                    Return Press(f, "OK")
                                                End Function, Sub() frmMain.mnuScan.PerformClick()))

        Assert.Equal("http://example.org/", strOpened)
        Assert.Equal("Holiday", strTitle)
        ' The saved cabinet became a new contact in book 1.
        Dim rowContact As DataRow = Query("SELECT * FROM Addresses").Rows(0)
        Assert.Equal(1L, rowContact("IntGroupID"))
        Dim names = Query("SELECT Name FROM IntCat_Contacts WHERE ForeignKey = ? ORDER BY MeID", rowContact("MeID")).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)))
        ' Rows come in MeID order. The scanned root comes first as the full path with a trailing
        ' "\". The other entries are relative to it and use "\" between their parts, here even on
        ' Linux.
        Assert.Equal({strFolder & "\", "Day 1", "Day 1\sea.jpg", "list.txt", "site.url"}, names)
        Assert.Equal("http://example.org/", Query("SELECT Link FROM IntCatLink_Contacts").Rows(0)(0))
        Assert.Equal("Address Book", Trim(frmMain.lblCaption.Text))
        Assert.Equal(1, frmMain.GridEX1.RecordCount)
        ' "rror" matches both "Error" and "error" in any window text seen.
        Assert.DoesNotContain(seen, Function(s) s.Contains("Cannot") Or s.Contains("rror"))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub FileCabinetOfAContactOpensAFileExportsAndDeletes()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Query("INSERT INTO Addresses (MeID, Name, IntGroupID) VALUES (5, 'Holiday', 1)")
        ' The contact's cabinet holds the root '/data/Holiday\', the folder Day 1, the file Day
        ' 1\sea.jpg and list.txt. The root row is not shown as a node.
        Query("INSERT INTO IntCat_Contacts (ForeignKey, Name, Folder) VALUES (5, '/data/Holiday\', 1), (5, 'Day 1', 1), (5, 'Day 1\sea.jpg', 0), (5, 'list.txt', 0)")
        ' The handler is run again so the grid reloads and shows the contact inserted above, and
        ' the cabinet command then acts on it.
        frmMain.OwnButtonBarItemClickEventHandler(frmMain.ButtonBar1.SelectedItem, False)
        Dim strExported As String = ""
        Dim strShown As String = ""
        Dim seen As List(Of String) = Nothing
        Dim strOpened As String = Opened(Sub() seen = Answering(Function(f)
                                                    If TypeOf f Is frmCatalogueNew Then
                                                        With CType(f, frmCatalogueNew)
                                                            Dim root As TreeNode = .TView.Nodes(0)
                                                            strShown = String.Join("|", root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                                                            ' sea.jpg, the first child of Day 1, is selected.
                                                            ' That opens it through xdg-open, and the expected
                                                            ' path below confirms this.
                                                            .TView.SelectedNode = root.Nodes(0).Nodes(0)
                                                            .cmdExport.PerformClick()
                                                            ' Export puts the listing on the clipboard as text,
                                                            ' and the test reads it from there.
                                                            strExported = Clipboard.GetDataObject().GetData(DataFormats.Text)
                                                        End With
                                                        ' Delete is confirmed with Yes, and the "has been
                                                        ' deleted" box is answered with OK by the fallback
                                                        ' below.
                                                        Return Press(f, "Delete")
                                                    End If
                                                    Return Press(f, "Yes") OrElse Press(f, "OK")
                                                End Function, Sub() frmMain.mnuCMGridEX_Catalogue.PerformClick()))

        Assert.Equal("Day 1|list.txt", strShown)
        ' The opened path is the root joined to the relative entry, with every "\" turned into
        ' "/".
        Assert.Equal("/data/Holiday/Day 1/sea.jpg", strOpened)
        Assert.Contains(vbTab & "sea.jpg", strExported)
        ' The first row, the base path, is no entry of the listing.
        Assert.EndsWith(vbNewLine & vbNewLine & "Day 1" & vbNewLine & vbTab & "sea.jpg" & vbNewLine & "list.txt" & vbNewLine, strExported)
        Assert.Contains(seen, Function(s) s.Contains("has been deleted"))
        ' Deleting the cabinet removes every one of its rows, the root included.
        Assert.Equal(0, Query("SELECT * FROM IntCat_Contacts").Rows.Count)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub GroupEmailSavesMembersSendsAndLogs()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' Cy has an empty address. The test ticks only the first two names.
        Query("INSERT INTO Addresses (Name, Email, IntGroupID) VALUES ('Ann', 'ann@x.org', 1), ('Bob', 'bob@y.org', 1), ('Cy', '', 1)")
        gobjSettings.LogEmails = True
        ' E-mails are logged without asking first, so no prompt stops the send. LogEmails is reset
        ' after the test because gobjSettings is shared between tests.
        gobjSettings.AskIfLogPhoneCallsAndEmails = False
        Dim strOpened As String = Opened(Sub() Answering(Function(f)
                      If TypeOf f Is frmGroupEmail Then
                          With CType(f, frmGroupEmail)
                              .chkLstNames.SetItemChecked(0, True)
                              .chkLstNames.SetItemChecked(1, True)
                              .btnSave.PerformClick()
                              ' Save stores the ticked members for group item 1 before Send builds
                              ' the mail.
                              .btnSendEmail.PerformClick()
                          End With
                          Return Press(f, "Close")
                      End If
                      Return Press(f, "OK")
                  End Function, Sub() frmMain.mnuGroupEmail.PerformClick()))

        gobjSettings.LogEmails = False
        ' Ann and Bob are ContactsID 1 and 2. The DESC order gives 2 and then 1.
        Assert.Equal({2, 1}, Query("SELECT ContactsID FROM GroupEmail_Contacts WHERE IntGroupItemID = 1 ORDER BY ContactsID DESC").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        ' The addresses are joined by "; " after "mailto:", and the result is handed to xdg-open.
        Assert.Equal("mailto:ann@x.org; bob@y.org", strOpened)
        ' Each address sent to gets its own activity log row of type Email.
        Assert.Equal({"Emailed at ann@x.org", "Emailed at bob@y.org"}, Query("SELECT Description FROM ActivityLog_Addresses WHERE Type = 'Email' ORDER BY ParentID").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub GroupEmailTicksSavedMembersAndOffersToSaveChangesOnClose()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Query("INSERT INTO Addresses (Name, Email, IntGroupID) VALUES ('Ann', 'ann@x.org', 1), ('Bob', 'bob@y.org', 1)")
        Query("INSERT INTO GroupEmail_Contacts (IntGroupItemID, ContactsID) VALUES (1, 2)")
        Dim frmEmail As New frmGroupEmail
        ' IntGroupItemID is set before Show, because loading the form ticks that group item's
        ' saved members.
        frmEmail.IntGroupItemID = 1
        frmEmail.Show()
        Assert.Equal({"Bob"}, frmEmail.chkLstNames.CheckedItems.Cast(Of NamedObject).Select(Function(o) o.Name))
        ' The form is disposed so that a second one can be loaded on the changed data.
        frmEmail.Dispose()

        ' A member who shares a name with another contact is ticked as well.
        Query("INSERT INTO Addresses (Name, Email, IntGroupID) VALUES ('Bob', 'bob@z.org', 1)")
        Query("INSERT INTO GroupEmail_Contacts (IntGroupItemID, ContactsID) VALUES (1, 3)")
        frmEmail = New frmGroupEmail
        frmEmail.IntGroupItemID = 1
        frmEmail.Show()
        ' The second member has ContactsID 3, a second Bob. Both Bobs are ticked, so the check
        ' compares ValueTwo, which holds the addresses.
        Assert.Equal({"bob@y.org", "bob@z.org"}, frmEmail.chkLstNames.CheckedItems.Cast(Of NamedObject).Select(Function(o) o.ValueTwo))

        frmEmail.btnDeSelectAll.PerformClick()
        ' Sending with no names ticked shows a warning instead of opening mail.
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() frmEmail.btnSendEmail.PerformClick())
        Assert.Contains(seen, Function(s) s.Contains("select one or more"))
        ' Closing after the untick asks whether to save the changes. Yes saves the empty
        ' selection, so no member rows remain.
        Dim seenClose As List(Of String) = Answering(Function(f) Press(f, "Yes"), Sub() frmEmail.Close())

        Assert.Contains(seenClose, Function(s) s.Contains("save the changes"))
        Assert.Equal(0, Query("SELECT * FROM GroupEmail_Contacts").Rows.Count)
        frmMain.Close()
    End Sub

    ''' <summary>Answers Mono's file dialog titled strTitle with strPath, and message boxes with Yes/OK.</summary>
    Private Shared Function FileDialogAnswer(ByVal strTitle As String, ByVal strPath As String, ByVal strButton As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.Text = strTitle Then
                       ' The file-name box of Mono's file dialog is its visible ComboBox with the
                       ' DropDown style.
                       Dim cboName As Control = AllControls(f).First(Function(c) TypeOf c Is ComboBox AndAlso c.Visible AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
                       cboName.Text = strPath
                       Return Press(f, strButton)
                   End If
                   ' OrElse tries OK only when the window has no Yes button.
                   Return Press(f, "Yes") OrElse Press(f, "OK")
               End Function
    End Function

    <Fact>
    Public Sub BackUpAndRestoreTheDataFile()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim strBackup As String = IO.Path.Combine(IO.Path.GetTempPath(), "filo-" & Guid.NewGuid().ToString("N") & ".dat")
        Query("INSERT INTO Addresses (Name, IntGroupID) VALUES ('Kept', 1)")
        ' The backup is written to a unique .dat path in the temp folder.
        Dim seen As List(Of String) = Answering(FileDialogAnswer("Backup As", strBackup, "Save"), Sub() frmMain.mnuBackup.PerformClick())
        Assert.Contains(seen, Function(s) s.Contains("has been backed up"))
        Assert.True(IO.File.Exists(strBackup))

        ' Lost is added after the backup, so restoring it must leave only Kept.
        Query("INSERT INTO Addresses (Name, IntGroupID) VALUES ('Lost', 1)")
        seen = Answering(FileDialogAnswer("Restore From", strBackup, "Open"), Sub() frmMain.mnuRestore.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("has been restored"))
        Assert.Equal({"Kept"}, Query("SELECT Name FROM Addresses").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        ' After the restore, the main grid reloads from the restored file.
        Assert.Equal(1, frmMain.GridEX1.RecordCount)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub BackupRefusesTheDataFileItselfAndRestoreRefusesAFileThatIsNotDat()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim strDataFile As String = gobjSettings.DataPath
        Dim intAsked As Integer
        ' The program's default path joins its folder and file with "\"; the dialog gives "/".
        gobjSettings.DataPath = IO.Path.GetDirectoryName(strDataFile) & "\Filo.dat"
        ' The first Backup As is answered with the data file itself. The program refuses it, says
        ' it cannot back up, and asks again; the second time the dialog is cancelled. intAsked
        ' counts the times it asked.
        Dim seen As List(Of String) = Answering(Function(f)
                                                    If f.Text = "Backup As" Then
                                                        intAsked += 1
                                                        If intAsked > 1 Then Return Press(f, "Cancel")
                                                    End If
                                                    Return FileDialogAnswer("Backup As", strDataFile, "Save")(f)
                                                End Function, Sub() frmMain.mnuBackup.PerformClick())
        Assert.Contains(seen, Function(s) s.Contains("cannot backup"))
        Assert.Equal(2, intAsked)

        ' A .txt file next to the data file is offered for restore. It is refused with "Unexpected
        ' file format" before any second confirmation is asked for.
        Dim strOther As String = IO.Path.ChangeExtension(strDataFile, ".txt")
        IO.File.WriteAllText(strOther, "")
        seen = Answering(FileDialogAnswer("Restore From", strOther, "Open"), Sub() frmMain.mnuRestore.PerformClick())

        Assert.Contains(seen, Function(s) s.Contains("Unexpected file format"))
        Assert.DoesNotContain(seen, Function(s) s.Contains("confirm again"))
        ' The file's two group items are still there, so the refused restore left the data
        ' unchanged.
        Assert.Equal(2, Query("SELECT * FROM IntGroupItem").Rows.Count)
        frmMain.Close()
    End Sub

End Class
