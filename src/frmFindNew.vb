''' <summary>
''' Searches a database through OleDb for addresses, notes or catalogue entries, depending on the
''' selected tab, lists the matches in ListView1 and, on double-click or the Open menu, moves the
''' main form to the chosen record. Each tab has a history combo that is loaded from a per-user
''' registry key (AddressSearch, NotesSearch or CatalogueSearch) on load and written back when the
''' form closes. The three Find routines share the result list, the wait cursor, the button states,
''' the mblnStopSearch flag they poll once per row, and mitmLViewItem, the current result. A
''' result's Tag holds MeID, the letter X, then IntGroupID, and its ImageIndex marks its kind.
''' ListView1_DoubleClick parses both, so FormMainInstance must be set before a result is opened.
''' </summary>
Public Class frmFindNew

    Dim blnFindNext As Boolean
    ''' <summary>
    ''' The result the Open action works on. It is set to the first row after each successful search
    ''' and to the selection on click or activation, and ListView1_DoubleClick reads its Tag and
    ''' ImageIndex.
    ''' </summary>
    Dim mitmLViewItem As ListViewItem
    ''' <summary>
    ''' The main form, supplied through FormMainInstance. Only ListView1_DoubleClick uses it, to
    ''' drive the main form's button bar and grid.
    ''' </summary>
    Dim frmMainForm As frmMainNew
    ''' <summary>
    ''' Set by Stop. The result loops end at their next row once it is set.
    ''' </summary>
    Dim mblnStopSearch As Boolean

    ''' <summary>
    ''' FillCombos runs first so both field combos have index 0 selected before any search maps an
    ''' index to a column. Initialise then collapses the form and loads the three histories from the
    ''' registry.
    ''' </summary>
    Private Sub frmFindNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillCombos()
            blnFindNext = False
            Initialise()
        Catch exp As Exception
            HandleException(exp, True)
        End Try
    End Sub

    ''' <summary>
    ''' Focuses the address search box on every activation, whichever tab is showing.
    ''' </summary>
    Private Sub frmFindNew_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        cmbFind_0.Focus()
    End Sub

    ''' <summary>
    ''' Saves each search history to its registry key: cmbFind_2 to CatalogueSearch, cmbFind_0 to
    ''' AddressSearch and cmbFind_1 to NotesSearch, as string values Item0, Item1 and so on, plus
    ''' ItemCount. The inner Catch reports failures through HandleException with False. The Finally
    ''' disposes the form whether or not saving succeeded.
    ''' </summary>
    Private Sub frmFindNew_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim intCount As Short
        Dim objRegKey As Microsoft.Win32.RegistryKey

        Try
            Try
                ' OpenSubKey with True opens the key writable, which the later SetValue calls
                ' need.
                objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                            ("Software\Melvivik Systems\FiLO XP\CatalogueSearch", True)
                If objRegKey Is Nothing Then
                    Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\CatalogueSearch").Close()
                End If

                If cmbFind_2.Items.Count > 0 Then
                    ' The Exit For stops after Item8 is written. For example, three items write
                    ' Item0 to Item2 and the loop ends with intCount at 3, so ItemCount is "3".
                    ' Twelve items write Item0 to Item8, and Exit For leaves intCount at 8, the
                    ' value then stored in ItemCount.
                    For intCount = 0 To cmbFind_2.Items.Count - 1
                        ' Concatenating with "" stores each entry as a string value.
                        objRegKey.SetValue("Item" & intCount, "" & cmbFind_2.Items.Item(intCount))
                        If intCount > 7 Then
                            Exit For
                        End If
                    Next intCount
                    objRegKey.SetValue("ItemCount", "" & intCount)
                End If

                objRegKey.Close()

                objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                            ("Software\Melvivik Systems\FiLO XP\AddressSearch", True)
                If objRegKey Is Nothing Then
                    Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\AddressSearch").Close()
                End If

                If cmbFind_0.Items.Count > 0 Then
                    For intCount = 0 To cmbFind_0.Items.Count - 1
                        objRegKey.SetValue("Item" & intCount, "" & cmbFind_0.Items.Item(intCount))
                        If intCount > 7 Then
                            Exit For
                        End If
                    Next intCount
                    objRegKey.SetValue("ItemCount", "" & intCount)
                End If

                objRegKey.Close()

                objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                            ("Software\Melvivik Systems\FiLO XP\NotesSearch", True)
                If objRegKey Is Nothing Then
                    Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\NotesSearch").Close()
                End If

                If cmbFind_1.Items.Count > 0 Then
                    For intCount = 0 To cmbFind_1.Items.Count - 1
                        objRegKey.SetValue("Item" & intCount, "" & cmbFind_1.Items.Item(intCount))
                        If intCount > 7 Then
                            Exit For
                        End If
                    Next intCount
                    objRegKey.SetValue("ItemCount", "" & intCount)
                End If

                objRegKey.Close()
            Catch exp As Exception
                HandleException(exp, False)
            End Try
        Finally
            Dispose()
        End Try
    End Sub

    Private Sub frmFindNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Collapsed layout: hides the results list and status bar and sets the height to 220. It is
    ''' used at load and by New Search.
    ''' </summary>
    Private Sub DecreaseMyHeight()
        StatusBar1.Visible = False
        ListView1.Visible = False
        Me.Height = 220
    End Sub

    ''' <summary>
    ''' Expanded layout showing the results, height 393. Each Find routine calls it only after its
    ''' query returns rows.
    ''' </summary>
    Private Sub IncreaseMyHeight()
        StatusBar1.Visible = True
        ListView1.Visible = True
        Me.Height = 393
    End Sub

    ''' <summary>
    ''' The order of the items here is the index that GetAddressFieldName and GetNotesFieldName
    ''' translate to column names. Adding, removing or reordering an entry therefore means changing
    ''' the matching Select Case. Display texts differ from the column names; for example, "Home
    ''' Telephone 1" maps to Phone Home.
    ''' </summary>
    Private Sub FillCombos()
        Try
            cmbField_0.Items.Add("Name")
            cmbField_0.Items.Add("Address")
            cmbField_0.Items.Add("City")
            cmbField_0.Items.Add("Country")
            cmbField_0.Items.Add("Post Code")
            cmbField_0.Items.Add("Home Telephone 1")
            cmbField_0.Items.Add("Home Telephone 2")
            cmbField_0.Items.Add("Work Telephone 1")
            cmbField_0.Items.Add("Work Telephone 2")
            cmbField_0.Items.Add("Fax")
            cmbField_0.Items.Add("Mobile")
            cmbField_0.Items.Add("Email")
            cmbField_0.Items.Add("Web")
            cmbField_0.Items.Add("Notes")

            cmbField_1.Items.Add("Title")
            cmbField_1.Items.Add("Date")
            cmbField_1.Items.Add("Field 1")
            cmbField_1.Items.Add("Field 2")
            cmbField_1.Items.Add("Field 3")
            cmbField_1.Items.Add("Field 4")
            cmbField_1.Items.Add("Notes")

            cmbField_0.SelectedIndex = 0
            cmbField_1.SelectedIndex = 0
        Catch exp As Exception
            HandleException(exp, True)
        End Try
    End Sub

    ''' <summary>
    ''' Each Read call passes 0, so stored entries are loaded starting from Item0.
    ''' </summary>
    Private Sub Initialise()
        DecreaseMyHeight()
        ReadCatalogueSearchItems(0)
        ReadAddressSearchItems(0)
        ReadNotesSearchItems(0)
    End Sub

    ''' <summary>
    ''' Refills cmbFind_2 from the CatalogueSearch key. ItemCount comes back as the string written
    ''' on close and is converted to Short. When it is missing, GetValue returns Nothing, which
    ''' converts to 0, so the combo is only cleared. With ItemCount 1, only Item0 is read, whatever
    ''' intStartFrom is. Above 1, Item(intStartFrom) through Item(ItemCount − 1) are read, and
    ''' absent values are skipped.
    ''' </summary>
    Private Sub ReadCatalogueSearchItems(ByRef intStartFrom As Short)
        Dim intCount As Short
        Dim intItemCount As Short
        Dim strItemName As String
        Dim objRegKey As Microsoft.Win32.RegistryKey

        Try
            intCount = 0
            objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                        ("Software\Melvivik Systems\FiLO XP\CatalogueSearch", True)
            ' A missing key is created and reopened, and the routine returns leaving the combo
            ' untouched. The Finally still closes the reopened key.
            If objRegKey Is Nothing Then
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\CatalogueSearch").Close()
                objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                        ("Software\Melvivik Systems\FiLO XP\CatalogueSearch", True)
                intItemCount = 0
                Exit Sub
            Else
                intItemCount = objRegKey.GetValue("ItemCount")
                cmbFind_2.Items.Clear()
                If intItemCount = 1 Then
                    If Not objRegKey.GetValue("Item" & intCount) Is Nothing Then
                        strItemName = objRegKey.GetValue("Item" & intCount)
                        cmbFind_2.Items.Add(strItemName)
                    End If
                ElseIf intItemCount > 1 Then
                    For intCount = intStartFrom To intItemCount - 1
                        If Not objRegKey.GetValue("Item" & intCount) Is Nothing Then
                            strItemName = objRegKey.GetValue("Item" & intCount)
                            cmbFind_2.Items.Add(strItemName)
                        End If
                    Next intCount
                End If
            End If
        Catch exp As Exception
            HandleException(exp, True)
        Finally
            If Not objRegKey Is Nothing Then
                objRegKey.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same scheme for cmbFind_0 and the AddressSearch key. Here an ItemCount of 0 falls into the
    ''' Else loop, which runs From 0 To −1 and so adds nothing.
    ''' </summary>
    Private Sub ReadAddressSearchItems(ByRef intStartFrom As Short)
        Dim intCount As Short
        Dim intItemCount As Short
        Dim strItemName As String
        Dim objRegKey As Microsoft.Win32.RegistryKey

        Try
            intCount = 0
            objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                        ("Software\Melvivik Systems\FiLO XP\AddressSearch", True)
            If objRegKey Is Nothing Then
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\AddressSearch").Close()
                objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                        ("Software\Melvivik Systems\FiLO XP\AddressSearch", True)
                intItemCount = 0
                Exit Sub
            Else
                intItemCount = objRegKey.GetValue("ItemCount")
                cmbFind_0.Items.Clear()
                If intItemCount = 1 Then
                    If Not objRegKey.GetValue("Item" & intCount) Is Nothing Then
                        strItemName = objRegKey.GetValue("Item" & intCount)
                        cmbFind_0.Items.Add(strItemName)
                    End If
                Else
                    For intCount = intStartFrom To intItemCount - 1
                        If Not objRegKey.GetValue("Item" & intCount) Is Nothing Then
                            strItemName = objRegKey.GetValue("Item" & intCount)
                            cmbFind_0.Items.Add(strItemName)
                        End If
                    Next intCount
                End If
            End If
        Catch exp As Exception
            HandleException(exp, True)
        Finally
            If Not objRegKey Is Nothing Then
                objRegKey.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same scheme for cmbFind_1 and the NotesSearch key, except that a newly created key does not
    ''' return early. With intItemCount set to 0, the routine skips both branches and goes on to
    ''' close the key, leaving the combo as it was.
    ''' </summary>
    Private Sub ReadNotesSearchItems(ByRef intStartFrom As Short)
        Dim intCount As Short
        Dim intItemCount As Short
        Dim strItemName As String
        Dim objRegKey As Microsoft.Win32.RegistryKey

        Try
            intCount = 0
            objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                        ("Software\Melvivik Systems\FiLO XP\NotesSearch", True)
            If objRegKey Is Nothing Then
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\NotesSearch").Close()
                objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                        ("Software\Melvivik Systems\FiLO XP\NotesSearch", True)
                intItemCount = 0
            Else
                intItemCount = objRegKey.GetValue("ItemCount")
                cmbFind_1.Items.Clear()
                If intItemCount = 1 Then
                    If Not objRegKey.GetValue("Item" & intCount) Is Nothing Then
                        strItemName = objRegKey.GetValue("Item" & intCount)
                        cmbFind_1.Items.Add(strItemName)
                    End If
                Else
                    For intCount = intStartFrom To intItemCount - 1
                        If Not objRegKey.GetValue("Item" & intCount) Is Nothing Then
                            strItemName = objRegKey.GetValue("Item" & intCount)
                            cmbFind_1.Items.Add(strItemName)
                        End If
                    Next intCount
                End If
            End If

            objRegKey.Close()
        Catch exp As Exception
            HandleException(exp, True)
        Finally
            If Not objRegKey Is Nothing Then
                objRegKey.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The stop flag is cleared first so that a Stop pressed during an earlier search does not end
    ''' this one at its first row. Tab 0 searches addresses, tab 1 searches notes, and any other tab
    ''' searches the catalogue.
    ''' </summary>
    Private Sub cmdFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindNext.Click
        mblnStopSearch = False
        If TabControl1.SelectedIndex = 0 Then
            FindInAddresses()
        ElseIf TabControl1.SelectedIndex = 1 Then
            FindInNotes()
        Else
            FinInCatalogue()
        End If
    End Sub

    ''' <summary>
    ''' Searches the References table on the column picked in cmbField_1, lists each match by Title
    ''' with ImageIndex 1, and records the term in the notes history. ImageIndex 1 is not 2, so
    ''' double-clicking such a row takes the notes branch of ListView1_DoubleClick.
    ''' </summary>
    Private Sub FindInNotes()
        Dim strTerm As String
        Dim FieldName As String
        Dim strFieldFound As String
        Dim str_SQL As String
        ' Create variables to use when working with ADO
        Dim oleDbDa As OleDb.OleDbDataAdapter
        Dim dsRefernences As New DataSet()
        ' ADO.NET DataRow
        Dim intRecordNo As Integer
        Dim drRow As DataRow
        Dim lvwItem As ListViewItem

        Dim blnItemFound As Boolean

        Try
            ' A blank or whitespace-only term is flagged on the combo, and the routine returns
            ' before the buttons or cursor change. The KeyDown and SelectedValueChanged handlers
            ' further down clear the flag.
            If Trim(cmbFind_1.Text) = "" Then
                ErrorProvider1.SetError(cmbFind_1, "Please enter the text to be searched.")
                cmbFind_1.Focus()
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Find Next is disabled and Stop is enabled while rows load. The no-match and success
            ' paths set both back.
            cmdFindNext.Enabled = False
            cmdStop.Enabled = True

            Dim txt1 As String
            txt1 = Trim(cmbFind_1.Text)

            ' The column header is the first field label, Title, whichever field is being
            ' searched.
            strFieldFound = cmbField_1.Items.Item(0)

            FieldName = GetNotesFieldName()

            ListView1.Clear()
            ListView1.Columns.Add(strFieldFound, ListView1.Width - 5, HorizontalAlignment.Left)

            ' Only the column name is placed in the SQL text, and it comes from
            ' GetNotesFieldName's fixed list; the user's term is passed through the ? placeholder.
            ' Partial matching uppercases both sides and tests InStr > 0. For example, "smith"
            ' becomes SMITH and matches a value such as "Blacksmith".
            If chkExactMatch_1.Checked = False Then
                str_SQL = "SELECT * FROM [References] WHERE InStr(Ucase([" & FieldName & "]), ?) > 0 " & _
                                                        "ORDER BY [Title]"
                strTerm = UCase(Trim(cmbFind_1.Text))
            Else
                str_SQL = "SELECT * FROM [References] WHERE [" & FieldName & "] = ? " & _
                                                        "ORDER BY [Title]"
                strTerm = Trim(cmbFind_1.Text)
            End If

            oleDbDa = New OleDb.OleDbDataAdapter(str_SQL, gstrConString)
            ' OleDb binds ? placeholders by position, so the parameter name plays no part; this
            ' one value fills the single ?.
            oleDbDa.SelectCommand.Parameters.AddWithValue("@Find", strTerm)
            oleDbDa.Fill(dsRefernences)

            ' When there are no rows, a message is shown, the cursor and buttons are restored and
            ' the form height is left unchanged, with the list already cleared.
            If dsRefernences.Tables(0).Rows.Count = 0 Then
                dsRefernences.Dispose()
                oleDbDa.Dispose()

                System.Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("No match found.  Please try again.", MsgBoxStyle.Information)
                cmbFind_1.Focus()
                cmdFindNext.Enabled = True
                cmdStop.Enabled = False
                Exit Sub
            Else
                IncreaseMyHeight()
                ' DoEvents inside the loop lets the Stop button's click run between rows. Once
                ' mblnStopSearch is set, the loop ends and the rows already added stay listed.
                System.Windows.Forms.Application.DoEvents()
                intRecordNo = -1
                For Each drRow In dsRefernences.Tables(0).Rows
                    System.Windows.Forms.Application.DoEvents()
                    If mblnStopSearch Then Exit For

                    lvwItem = New ListViewItem
                    lvwItem.Text = drRow("Title")
                    lvwItem.ImageIndex = 1
                    ' This is the Tag format that ListView1_DoubleClick reads. For example, MeID
                    ' 15 and IntGroupID 3 give "15X3".
                    lvwItem.Tag = CStr(drRow("MeID")) & "X" & CStr(drRow("IntGroupID"))
                    ListView1.Items.Add(lvwItem)
                    lvwItem = Nothing
                Next

                If ListView1.Items.Count > 0 Then
                    ' Selecting the first row and storing it lets Open or a double-click work
                    ' without a prior click.
                    ListView1.Items(0).Selected = True
                    mitmLViewItem = ListView1.SelectedItems(0)
                End If

                StatusBar1.Panels(0).Text = CStr(ListView1.Items.Count) & " Item(s) found"

                ' blnItemFound ends True when the trimmed term is already in the history.
                ' FindStringExact ignores case, so "Smith" and "SMITH" count as one entry.
                For intRecordNo = 0 To cmbFind_1.Items.Count - 1
                    If cmbFind_1.FindStringExact(Trim(cmbFind_1.Text)) >= 0 Then
                        blnItemFound = True
                    End If
                Next

                If blnItemFound = False Then
                    ' With more than 8 entries, the oldest entry is removed before the new term
                    ' goes to the top. The text is set from txt1 first.
                    If cmbFind_1.Items.Count > 8 Then
                        ' With nine entries, one is removed and one is inserted, so a history tops
                        ' out at nine, matching the Item0 to Item8 values the close handler can
                        ' write.
                        cmbFind_1.Items.RemoveAt(cmbFind_1.Items.Count - 1)
                    End If
                    cmbFind_1.Text = txt1
                    cmbFind_1.Items.Insert(0, cmbFind_1.Text)
                End If

                cmdFindNext.Enabled = True
                cmdStop.Enabled = False
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        Catch exp As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            cmdFindNext.Enabled = True
            HandleException(exp, True)
        Finally
            ' This disposal also runs after the early return for no match.
            If Not dsRefernences Is Nothing Then
                dsRefernences.Dispose()
            End If
            If Not oleDbDa Is Nothing Then
                oleDbDa.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Maps cmbField_1's index to a References column: 0 is Title, 1 is Date, 2 to 5 are Field 1 to
    ''' Field 4, and 6 ("Notes") is MoreNotes. An index of −1 or any other value falls back to
    ''' Title.
    ''' </summary>
    Private Function GetNotesFieldName() As String
        Dim FieldName As String = ""

        Select Case cmbField_1.SelectedIndex
            Case 0
                FieldName = "Title"
            Case 1
                FieldName = "Date"
            Case 2
                FieldName = "Field 1"
            Case 3
                FieldName = "Field 2"
            Case 4
                FieldName = "Field 3"
            Case 5
                FieldName = "Field 4"
            Case 6
                FieldName = "MoreNotes"
            Case Else
                FieldName = "Title"

        End Select

        Return FieldName

    End Function

    ''' <summary>
    ''' Same flow as FindInNotes, against the Addresses table ordered by Name. Each match is listed
    ''' by Name with ImageIndex 2, the value ListView1_DoubleClick uses to choose its address
    ''' branch.
    ''' </summary>
    Private Sub FindInAddresses()
        Dim strTerm As String
        Dim FieldName As String
        Dim strFieldFound As String
        Dim str_SQL As String
        ' Create variables to use when working with ADO
        Dim oleDbDa As OleDb.OleDbDataAdapter
        Dim dsRefernences As New DataSet()
        ' ADO.NET DataRow
        Dim intRecordNo As Integer
        Dim drRow As DataRow
        Dim lvwItem As ListViewItem

        Dim blnItemFound As Boolean

        Try
            If Trim(cmbFind_0.Text) = "" Then
                ErrorProvider1.SetError(cmbFind_0, "Please enter the text to be searched.")
                cmbFind_0.Focus()
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            cmdFindNext.Enabled = False
            cmdStop.Enabled = True

            Dim txt1 As String
            txt1 = Trim(cmbFind_0.Text)


            strFieldFound = cmbField_0.Items.Item(0)

            FieldName = GetAddressFieldName()

            ListView1.Clear()
            ' Details view is set so the single column header shows above the names.
            ListView1.View = View.Details
            ListView1.Columns.Add(strFieldFound, ListView1.Width - 5, HorizontalAlignment.Left)

            ' Exact matching compares the trimmed text as typed using =. Partial matching is the
            ' uppercase InStr substring test used in FindInNotes.
            If chkExactMatch_0.Checked = False Then
                str_SQL = "SELECT * FROM [Addresses] WHERE InStr(Ucase([" & FieldName & "]), ?) > 0 " & _
                                                        "ORDER BY [Name]"
                strTerm = UCase(Trim(cmbFind_0.Text))
            Else
                str_SQL = "SELECT * FROM [Addresses] WHERE [" & FieldName & "] = ? " & _
                                                        "ORDER BY [Name]"
                strTerm = Trim(cmbFind_0.Text)
            End If

            oleDbDa = New OleDb.OleDbDataAdapter(str_SQL, gstrConString)
            oleDbDa.SelectCommand.Parameters.AddWithValue("@Find", strTerm)
            oleDbDa.Fill(dsRefernences)

            If dsRefernences.Tables(0).Rows.Count = 0 Then
                dsRefernences.Dispose()
                oleDbDa.Dispose()

                System.Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("No match found.  Please try again.", MsgBoxStyle.Information)
                cmbFind_0.Focus()
                cmdFindNext.Enabled = True
                cmdStop.Enabled = False
                Exit Sub
            Else
                IncreaseMyHeight()
                System.Windows.Forms.Application.DoEvents()
                intRecordNo = -1
                For Each drRow In dsRefernences.Tables(0).Rows
                    System.Windows.Forms.Application.DoEvents()
                    If mblnStopSearch Then Exit For
                    lvwItem = New ListViewItem
                    lvwItem.Text = drRow("Name")
                    lvwItem.ImageIndex = 2
                    lvwItem.Tag = CStr(drRow("MeID")) & "X" & CStr(drRow("IntGroupID"))
                    ListView1.Items.Add(lvwItem)
                    lvwItem = Nothing
                    ' Next Row (ADO.NET)
                Next

                If ListView1.Items.Count > 0 Then
                    ListView1.Items(0).Selected = True
                    mitmLViewItem = ListView1.SelectedItems(0)
                End If

                StatusBar1.Panels(0).Text = CStr(ListView1.Items.Count) & " Item(s) found"

                For intRecordNo = 0 To cmbFind_0.Items.Count - 1
                    If cmbFind_0.FindStringExact(Trim(cmbFind_0.Text)) >= 0 Then
                        blnItemFound = True
                    End If
                Next

                If blnItemFound = False Then
                    ' Same history rule as notes: over 8 entries, the oldest is removed, then the
                    ' trimmed term is inserted at index 0.
                    If cmbFind_0.Items.Count > 8 Then
                        cmbFind_0.Items.RemoveAt(cmbFind_0.Items.Count - 1)
                    End If
                    cmbFind_0.Text = txt1
                    cmbFind_0.Items.Insert(0, cmbFind_0.Text)
                End If

                cmdFindNext.Enabled = True
                cmdStop.Enabled = False
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        Catch exp As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            cmdFindNext.Enabled = True
            HandleException(exp, True)
        Finally
            If Not dsRefernences Is Nothing Then
                dsRefernences.Dispose()
            End If

            If Not oleDbDa Is Nothing Then
                oleDbDa.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Maps cmbField_0's index to an Addresses column. Labels and columns differ for the telephone
    ''' entries (5 is Phone Home, 6 is Phone_Home_1, 7 is Phone 1, 8 is Phone 2) and for 13, Notes,
    ''' which maps to MoreNotes. An index of −1 or any other value falls back to Name.
    ''' </summary>
    Private Function GetAddressFieldName() As String
        Dim FieldName As String = ""

        Select Case cmbField_0.SelectedIndex
            Case 0
                FieldName = "Name"
            Case 1
                FieldName = "Address"
            Case 2
                FieldName = "City"
            Case 3
                FieldName = "Country"
            Case 4
                FieldName = "Post Code"
            Case 5
                FieldName = "Phone Home"
            Case 6
                FieldName = "Phone_Home_1"
            Case 7
                FieldName = "Phone 1"
            Case 8
                FieldName = "Phone 2"
            Case 9
                FieldName = "Fax"
            Case 10
                FieldName = "Mobile"
            Case 11
                FieldName = "Email"
            Case 12
                FieldName = "Web"
            Case 13
                FieldName = "MoreNotes"
            Case Else
                FieldName = "Name"
        End Select

        Return FieldName

    End Function

    ''' <summary>
    ''' Searches note names in IntCat_Notes by case-insensitive substring, then fetches each note's
    ''' parent References row through its ForeignKey. It lists the reference Title with the note
    ''' Name under Location. Rows get ImageIndex 0 and the reference's Tag, so ListView1_DoubleClick
    ''' opens the reference through its notes branch.
    ''' </summary>
    Private Sub FinInCatalogue()
        Dim mdsNotes As New DataSet()
        Dim mdsRefences As DataSet
        ' Create variables to use when working with ADO
        Dim mdaRefernences As OleDb.OleDbDataAdapter
        Dim mdaNotes As OleDb.OleDbDataAdapter
        ' ADO.NET DataRow
        Dim intRecordNo As Integer
        Dim mdrNotes As DataRow
        Dim str_SQL As String
        Dim lvwItem As ListViewItem
        Dim blnItemFound As Boolean

        Try
            If Trim(cmbFind_2.Text) = "" Then
                ErrorProvider1.SetError(cmbFind_2, "Please enter the text to be searched.")
                cmbFind_2.Focus()
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            cmdFindNext.Enabled = False
            cmdStop.Enabled = True

            Dim txt2 As String

            txt2 = Trim(cmbFind_2.Text)

            ListView1.Clear()
            ' Two columns: 200 pixels for the item, and the rest of the width less 25 for the
            ' location.
            ListView1.Columns.Add("Catalogue Item", 200, HorizontalAlignment.Left)
            ListView1.Columns.Add("Location", ListView1.Width - 200 - 25, HorizontalAlignment.Left)

            ' There is no exact-match option here; the term always goes through the uppercase
            ' InStr partial test.
            str_SQL = "SELECT * FROM [IntCat_Notes] WHERE InStr(Ucase([Name]), ?) > 0 " & _
                            "ORDER BY [MeID]"

            mdaNotes = New OleDb.OleDbDataAdapter(str_SQL, gstrConString)
            mdaNotes.SelectCommand.Parameters.AddWithValue("@Find", UCase(Trim(cmbFind_2.Text)))
            mdaNotes.Fill(mdsNotes)

            If mdsNotes.Tables(0).Rows.Count = 0 Then
                mdsNotes.Dispose()
                mdaNotes.Dispose()

                System.Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("No match found.  Please try again.", MsgBoxStyle.Information)
                cmbFind_2.Focus()
                cmdFindNext.Enabled = True
                cmdStop.Enabled = False
                Exit Sub
            Else
                IncreaseMyHeight()
                System.Windows.Forms.Application.DoEvents()
                ' intRecordNo holds the last ForeignKey listed. It starts at −1 so the first note
                ' always makes a row.
                intRecordNo = -1
                For Each mdrNotes In mdsNotes.Tables(0).Rows
                    System.Windows.Forms.Application.DoEvents()
                    If mblnStopSearch Then Exit For
                    ' With chkAllMatches unchecked, a note whose ForeignKey equals the previous
                    ' one is skipped. Rows arrive ordered by note MeID, so only consecutive
                    ' duplicates merge: ForeignKeys 4, 4, 7 give two rows, but 4, 7, 4 give three.
                    ' With it checked, intRecordNo stays −1 and each note makes its own row.
                    If mdrNotes.Item("ForeignKey") <> intRecordNo Then
                        'get the reference for the note
                        str_SQL = "SELECT * FROM [References] WHERE [MeID] = " & mdrNotes.Item("ForeignKey") & " ORDER BY [Title] ASC"
                        mdsRefences = New DataSet()

                        mdaRefernences = New OleDb.OleDbDataAdapter(str_SQL, gstrConString)
                        mdaRefernences.Fill(mdsRefences)

                        lvwItem = New ListViewItem
                        ' Row 0 of the reference query supplies the Title, MeID and IntGroupID for
                        ' the listed row.
                        lvwItem.Text = mdsRefences.Tables(0).Rows(0).Item("Title")
                        lvwItem.SubItems.Add(mdrNotes.Item("Name"))
                        lvwItem.ImageIndex = 0
                        lvwItem.Tag = CStr(mdsRefences.Tables(0).Rows(0).Item("MeID")) & "X" & CStr(mdsRefences.Tables(0).Rows(0).Item("IntGroupID"))
                        ListView1.Items.Add(lvwItem)
                        lvwItem = Nothing
                        ' Each reference DataSet and adapter is released per row. mdsRefences is
                        ' set to Nothing so that the Finally disposes it only when an exception
                        ' interrupts a row.
                        mdsRefences.Dispose()
                        mdsRefences = Nothing
                        mdaRefernences.Dispose()
                    End If

                    If chkAllMatches.Checked = False Then
                        intRecordNo = mdrNotes.Item("ForeignKey")
                    End If
                Next

                If ListView1.Items.Count > 0 Then
                    ListView1.Items(0).Selected = True
                    mitmLViewItem = ListView1.SelectedItems(0)
                End If

                StatusBar1.Panels(0).Text = CStr(ListView1.Items.Count) & " Item(s) found"

                For intRecordNo = 0 To cmbFind_2.Items.Count - 1
                    If cmbFind_2.FindStringExact(Trim(cmbFind_2.Text)) >= 0 Then
                        blnItemFound = True
                    End If
                Next

                If blnItemFound = False Then
                    If cmbFind_2.Items.Count > 8 Then
                        cmbFind_2.Items.RemoveAt(cmbFind_2.Items.Count - 1)
                    End If
                    cmbFind_2.Text = txt2
                    cmbFind_2.Items.Insert(0, cmbFind_2.Text)
                End If

                cmdFindNext.Enabled = True
                cmdStop.Enabled = False
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        Catch exp As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            cmdFindNext.Enabled = True
            HandleException(exp, True)
        Finally
            If Not mdsNotes Is Nothing Then
                mdsNotes.Dispose()
            End If

            If Not mdsRefences Is Nothing Then
                mdsRefences.Dispose()
            End If

            If Not mdaNotes Is Nothing Then
                mdaNotes.Dispose()
            End If

            If Not mdaRefernences Is Nothing Then
                mdaRefernences.Dispose()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Keeps mitmLViewItem on the activated row.
    ''' </summary>
    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.ItemActivate
        mitmLViewItem = ListView1.SelectedItems(0)
    End Sub

    ''' <summary>
    ''' Opens the current result in the main form. The Tag is split at X. The part after it is
    ''' looked up in IntGroupItem to get a GroupID, which chooses the button-bar group, and the part
    ''' before it is searched for in the grid's MeID column. For example, Tag "15X3" queries
    ''' IntGroupItem for MeID 3. A GroupID of 5 on an address row then selects group ADDGRP5 and
    ''' item ADD-3, and the grid search looks for MeID 15.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim drGroupID As DataSet
        Dim oleDbaGroupID As OleDb.OleDbDataAdapter
        Dim strSQL As String
        Dim intGroupID As Integer
        Dim objFrmMain As frmMainNew
        Dim mbbtnItem As Janus.Windows.ButtonBar.ButtonBarItem
        Dim objColumn As Janus.Windows.GridEX.GridEXColumn

        Try
            If ListView1.Items.Count = 0 Then Exit Sub

            drGroupID = New DataSet()

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            strSQL = "SELECT [GroupID] FROM [IntGroupItem] WHERE [MeID] = " & CInt(Mid(mitmLViewItem.Tag, InStr(mitmLViewItem.Tag, "X") + 1))

            oleDbaGroupID = New OleDb.OleDbDataAdapter(strSQL, gstrConString)
            oleDbaGroupID.Fill(drGroupID)

            ' With no IntGroupItem row, the handler returns without changing the main form.
            If drGroupID.Tables(0).Rows.Count <> 0 Then
                intGroupID = drGroupID.Tables(0).Rows(0).Item("GroupID")
            Else
                drGroupID.Dispose()
                oleDbaGroupID.Dispose()
                Exit Sub
            End If

            drGroupID.Dispose()
            oleDbaGroupID.Dispose()

            objFrmMain = frmMainForm
            ' ImageIndex 2 marks an address result. Notes results (1) and catalogue results (0)
            ' both use the NOTGRP and NOT- names.
            If mitmLViewItem.ImageIndex = 2 Then
                objFrmMain.ButtonBar1.SelectedGroup = objFrmMain.ButtonBar1.Groups("ADDGRP" & intGroupID)
                mbbtnItem = objFrmMain.ButtonBar1.SelectedGroup.Items("ADD-" & Mid(mitmLViewItem.Tag, InStr(mitmLViewItem.Tag, "X") + 1))
                System.Windows.Forms.Cursor.Current = Cursors.Default
                objFrmMain.ButtonBar1.SelectedItem = mbbtnItem
                If objFrmMain.CurrentViewIsOrganizer = True Then
                    objFrmMain.OwnButtonBarItemClickEventHandler(mbbtnItem, True)
                Else
                    objFrmMain.OwnButtonBarItemClickEventHandler(mbbtnItem, False)
                End If

                ' The grid lookup runs only when the main form's caption shows the chosen button's
                ' text. Otherwise the handler stops after selecting the item.
                If mbbtnItem.Text <> Trim(objFrmMain.lblCaption.Text) Then
                    Exit Sub
                End If

                objColumn = objFrmMain.GridEX1.RootTable.Columns("MeID")

                ' The MeID before the X is located in the grid's MeID column. GridEX1_DoubleClick
                ' is then invoked directly to open that row.
                objFrmMain.GridEX1.Find(objColumn, Janus.Windows.GridEX.ConditionOperator.Equal, CInt(Strings.Left(mitmLViewItem.Tag, InStr(mitmLViewItem.Tag, "X") - 1)), -1, 1)

                objFrmMain.GridEX1_DoubleClick(New Object, New System.EventArgs)
            Else
                objFrmMain.ButtonBar1.SelectedGroup = objFrmMain.ButtonBar1.Groups("NOTGRP" & intGroupID)
                mbbtnItem = objFrmMain.ButtonBar1.SelectedGroup.Items("NOT-" & Mid(mitmLViewItem.Tag, InStr(mitmLViewItem.Tag, "X") + 1))
                System.Windows.Forms.Cursor.Current = Cursors.Default
                objFrmMain.ButtonBar1.SelectedItem = mbbtnItem
                If objFrmMain.CurrentViewIsOrganizer = True Then
                    objFrmMain.OwnButtonBarItemClickEventHandler(mbbtnItem, True)
                Else
                    objFrmMain.OwnButtonBarItemClickEventHandler(mbbtnItem, False)
                End If

                If mbbtnItem.Text <> Trim(objFrmMain.lblCaption.Text) Then
                    Exit Sub
                End If

                objColumn = objFrmMain.GridEX1.RootTable.Columns("MeID")

                ' Same grid search and open as the address branch, using the MeID before the X.
                objFrmMain.GridEX1.Find(objColumn, Janus.Windows.GridEX.ConditionOperator.Equal, CInt(Strings.Left(mitmLViewItem.Tag, InStr(mitmLViewItem.Tag, "X") - 1)), -1, 1)

                objFrmMain.GridEX1_DoubleClick(New Object, New System.EventArgs)
            End If

            objFrmMain = Nothing

            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch exp As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            HandleException(exp, True)
        End Try
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        mitmLViewItem = ListView1.SelectedItems(0)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then resets every tab's term, field and match options, clears and
    ''' collapses the results, and focuses the search box on the current tab. The history lists
    ''' themselves are kept.
    ''' </summary>
    Private Sub cmdNewSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewSearch.Click
        Try
            If MsgBox("This will clear your current search.", MsgBoxStyle.OKCancel Or MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            cmbFind_0.Text = ""
            cmbFind_1.Text = ""
            cmbFind_2.Text = ""
            cmbField_0.SelectedIndex = 0
            cmbField_1.SelectedIndex = 0
            chkExactMatch_0.Checked = False
            chkExactMatch_1.Checked = False
            chkAllMatches.CheckState = System.Windows.Forms.CheckState.Unchecked
            ListView1.Clear()
            DecreaseMyHeight()
            If TabControl1.SelectedIndex = 0 Then
                cmbFind_0.Focus()
            ElseIf TabControl1.SelectedIndex = 1 Then
                cmbFind_1.Focus()
            Else
                cmbFind_2.Focus()
            End If
        Catch exp As Exception
            HandleException(exp, True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing raises frmFindNew_Closed, which saves the histories to the registry.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves focus to the search box of the clicked tab, chosen by tab name.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedTab.Name Is "tabFindContacts" Then
            cmbFind_0.Focus()
        ElseIf TabControl1.SelectedTab.Name Is "tabFindNotes" Then
            cmbFind_1.Focus()
        Else
            cmbFind_2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Must be set before a result is opened, because ListView1_DoubleClick reads the main form
    ''' from frmMainForm.
    ''' </summary>
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set
    End Property

    ''' <summary>
    ''' Only raises the flag. It takes effect because the result loops call DoEvents and test the
    ''' flag before each row.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        mblnStopSearch = True
    End Sub

    ''' <summary>
    ''' The context menu's Open reuses the double-click handler, so it acts on mitmLViewItem.
    ''' </summary>
    Private Sub mnuCM_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCM_Open.Click
        ListView1_DoubleClick(New Object, New System.EventArgs)
    End Sub

#Region "Error Provider reset"
    ''' <summary>
    ''' These handlers clear the error mark set by an empty search as soon as the user types or
    ''' picks an entry.
    ''' </summary>
    Private Sub cmbFind_0_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFind_0.KeyDown
        ErrorProvider1.SetError(cmbFind_0, "")
    End Sub

    Private Sub cmbFind_0_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFind_0.SelectedValueChanged
        ErrorProvider1.SetError(cmbFind_0, "")
    End Sub

    Private Sub cmbFind_1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFind_1.KeyDown
        ErrorProvider1.SetError(cmbFind_1, "")
    End Sub

    Private Sub cmbFind_1_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFind_1.SelectedValueChanged
        ErrorProvider1.SetError(cmbFind_1, "")
    End Sub

    Private Sub cmbFind_2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFind_2.KeyDown
        ErrorProvider1.SetError(cmbFind_2, "")
    End Sub

    Private Sub cmbFind_2_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFind_2.SelectedValueChanged
        ErrorProvider1.SetError(cmbFind_2, "")
    End Sub
#End Region

    ''' <summary>
    ''' Opens the help file at gstrPath joined with HelpProvider1's namespace, at the keyword index
    ''' entry "Searching".
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        System.Windows.Forms.Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, _
                            HelpNavigator.KeywordIndex, "Searching")
    End Sub
End Class
