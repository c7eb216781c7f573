''' <summary>
''' A form that saves the folder and file tree shown in the catalogue form's TView as catalogue rows
''' under a new notebook (References) or address book (Addresses) record. On load it fills two
''' group-item combos and proposes a title. On Save it first inserts the base record and reads back
''' its MeID. It then walks the tree depth first, inserting one IntCat_Notes or IntCat_Contacts row
''' per node, plus a link row for each tagged node, all on the shared connection mconLocal.
''' SaveSilently runs the same path without the dialog, using the RecordID, NotesItem and
''' RootBasePath the caller set beforehand.
''' </summary>
Public Class frmSaveCatalogueNew
    Inherits System.Windows.Forms.Form

    Private frmCatalogueForm As frmCatalogueNew
    Private frmMainForm As frmMainNew
    Private mlngRecordID As Long
    Private mstrRootBasePath As String
    Private mconLocal As OleDb.OleDbConnection
    ''' <summary>
    ''' Counter for catalogue row IDs: it is seeded with the table's current maximum MeID and raised
    ''' by one for each row AddCatalogueRecord writes, so after a walk it holds the last ID used.
    ''' </summary>
    Private mlngBaseIntCatRecID As Long
    Private mblnSilentRun As Boolean
    Private mlngExistingRecID As Long
    ''' <summary>
    ''' Chooses the Notes tables (References, IntCat_Notes, IntCatLink_Notes) when True and the
    ''' Contacts tables (Addresses, IntCat_Contacts, IntCatLink_Contacts) when False; it is taken
    ''' from optNotebook on an interactive save and from the NotesItem property on a silent one.
    ''' </summary>
    Private mblnNotesItem

    Public WriteOnly Property FormCatalogueInstance() As frmCatalogueNew
        Set(ByVal Value As frmCatalogueNew)
            frmCatalogueForm = Value
        End Set
    End Property

    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set
    End Property

    Public WriteOnly Property RootBasePath() As String
        Set(ByVal Value As String)
            mstrRootBasePath = Value
        End Set
    End Property

    Public WriteOnly Property RecordID() As Long
        Set(ByVal Value As Long)
            mlngRecordID = Value
        End Set
    End Property

    Public WriteOnly Property SilentRun() As Boolean
        Set(ByVal Value As Boolean)
            mblnSilentRun = Value
        End Set
    End Property

    Public WriteOnly Property NotesItem() As Boolean
        Set(ByVal Value As Boolean)
            mblnNotesItem = Value
        End Set
    End Property

    Private Sub frmSaveCatalogueNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lCommand As OleDb.OleDbDataAdapter
        Dim lstrSQL As String
        Dim lDataSet As DataSet
        Dim ldrAddCatRows As DataRow
        Dim lNamedObject As NamedObject
        Dim lcolNotesItems As New ArrayList
        Dim lcolAddItems As New ArrayList
        lDataSet = New DataSet

        Try
            ' The join reads every group item together with its group's IsNotesGroup flag, so one
            ' query can feed both combos.
            lstrSQL = "SELECT [IntGroupItem].[MeID], " & _
                        "[IntGroupItem].[ItemName], " & _
                        "[IntGroupItem].[GroupID], " & _
                        "[IntGroup].[IsNotesGroup] " & _
                      "FROM [IntGroup] INNER JOIN " & _
                            "[IntGroupItem] ON [IntGroup].[MeID] = " & _
                                "[IntGroupItem].[GroupID] " & _
                     "ORDER BY [IntGroupItem].[ItemName]"

            lCommand = New OleDb.OleDbDataAdapter(lstrSQL, gstrConString)
            lCommand.Fill(lDataSet)

            ' When the query returns no rows, neither combo is bound and no selection is made.
            If lDataSet.Tables(0).Rows.Count > 0 Then
                For Each ldrAddCatRows In lDataSet.Tables(0).Rows
                    If ldrAddCatRows.Item("IsNotesGroup") Then
                        ' The combo value packs the group and the item into one string, GroupID
                        ' then "X" then MeID; for GroupID 3 and MeID 17 it is "3X17". Later code
                        ' splits it again at the "X".
                        lNamedObject = New NamedObject(ldrAddCatRows.Item("ItemName"), ldrAddCatRows.Item("GroupID") & "X" & CStr(ldrAddCatRows.Item("MeID")))
                        lcolNotesItems.Add(lNamedObject)
                    Else
                        lNamedObject = New NamedObject(ldrAddCatRows.Item("ItemName"), ldrAddCatRows.Item("GroupID") & "X" & CStr(ldrAddCatRows.Item("MeID")))
                        lcolAddItems.Add(lNamedObject)
                    End If
                Next ldrAddCatRows

                With cboNotebook
                    .DisplayMember = "Value"
                    .ValueMember = "Name"
                    .DataSource = lcolNotesItems
                End With

                With cboAddBook
                    .DisplayMember = "Value"
                    .ValueMember = "Name"
                    .DataSource = lcolAddItems
                End With

                cboNotebook.SelectedIndex = 0
                cboAddBook.SelectedIndex = 0
            End If

            ' With no root folder the title is built from the first character of the tree's root
            ' text, so a root reading "C:\" gives "The C Drive".
            If frmCatalogueForm.mstrRootFolder = "" Then
                txtTitle.Text = "The " & Microsoft.VisualBasic.Left(frmCatalogueForm.TView.Nodes(0).Text, 1) & " Drive"
            Else
                txtTitle.Text = frmCatalogueForm.mstrRootFolder
            End If

        Catch excep As System.Exception
            HandleException(excep, True)

        Finally
            If Not (lDataSet Is Nothing) Then
                lDataSet.Dispose()
            End If

            If Not (lCommand Is Nothing) Then
                lCommand.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Calls the Save handler directly. The caller must set SilentRun, NotesItem, RecordID,
    ''' RootBasePath and FormCatalogueInstance first, because a silent run skips the title check and
    ''' the option buttons and reuses RecordID as the base record.
    ''' </summary>
    Public Sub SaveSilently()
        cmdSave_Click(New Object, New System.EventArgs)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim lCommand As OleDb.OleDbDataAdapter
        Dim lDataSet As DataSet
        Dim lintNewRecID As Integer
        Dim lstrSQL As String
        Dim lcmdIntCatCommand As OleDb.OleDbCommand
        Dim lcmdIntCatLink As OleDb.OleDbCommand
        Dim lstrGroupItem As String
        Dim lintPosition As Integer
        Dim lButtonBarItem As Janus.Windows.ButtonBar.ButtonBarItem
        Dim lButtonBarGroup As Janus.Windows.ButtonBar.ButtonBarGroup

        lDataSet = New DataSet

        Try

            ' The blank-title check applies only to an interactive run; a silent run saves
            ' whatever title the form holds.
            If mblnSilentRun = False Then
                If Trim(txtTitle.Text) = "" Then
                    MsgBox("Please enter a Title before you save.", MsgBoxStyle.Information)
                    txtTitle.Focus()
                    Exit Sub
                End If
            End If

            Cursor.Current = Cursors.WaitCursor

            cmdCancel.Enabled = False

            ' AddBaseRecord and every later step read mblnNotesItem, so it has to be set from the
            ' option button before AddBaseRecord is called.
            If mblnSilentRun = False Then
                If optNotebook.Checked = True Then
                    mblnNotesItem = True
                Else
                    mblnNotesItem = False
                End If
            End If

            ' AddBaseRecord returns the base record's MeID, so any value above zero means the base
            ' record exists and its ID is in mlngRecordID.
            If AddBaseRecord() > 0 Then

                ' mconLocal must be open before AddRecords runs, because AddCatalogueRecord writes
                ' every row on it; the outer Finally closes it.
                mconLocal = New System.Data.OleDb.OleDbConnection(gstrConString)
                mconLocal.Open()

                If mblnNotesItem Then
                    lstrSQL = "SELECT Max([MeID]) AS [MaxMeID] FROM [IntCat_Notes]"
                Else
                    lstrSQL = "SELECT Max([MeID]) AS [MaxMeID] FROM [IntCat_Contacts]"
                End If

                lCommand = New OleDb.OleDbDataAdapter(lstrSQL, gstrConString)
                lCommand.Fill(lDataSet)

                If lDataSet.Tables(0).Rows.Count > 0 Then
                    ' Max over an empty table returns DBNull. In that case the counter keeps its
                    ' current value, which is 0 on a new form, so the first row gets MeID 1.
                    If Not IsDBNull(lDataSet.Tables(0).Rows(lDataSet.Tables(0).Rows.Count - 1).Item("MaxMeID")) Then
                        mlngBaseIntCatRecID = lDataSet.Tables(0).Rows(lDataSet.Tables(0).Rows.Count - 1).Item("MaxMeID")
                    End If
                Else
                    mlngBaseIntCatRecID = 0
                End If

                ' Each tree row takes the next MeID after the current maximum. For example, if the
                ' max is 40, the first row written gets 41. That first row is the root node, and its
                ' Name is overwritten below with the root base path.
                lintNewRecID = mlngBaseIntCatRecID + 1

                ' If the traversal fails, the rows it wrote are deleted, and so is the base record
                ' that AddBaseRecord inserted. A silent run inserted none, so its record stays.
                If AddRecords() = False Then
                    cmdCancel.Enabled = True
                    Cursor.Current = Cursors.Default

                    Dim lstrDeletes() As String
                    If mblnNotesItem Then
                        lstrDeletes = New String() {"DELETE * FROM [IntCatLink_Notes] WHERE [ParentID] BETWEEN ? AND ?", _
                                                    "DELETE * FROM [IntCat_Notes] WHERE [MeID] BETWEEN ? AND ?"}
                    Else
                        lstrDeletes = New String() {"DELETE * FROM [IntCatLink_Contacts] WHERE [ParentID] BETWEEN ? AND ?", _
                                                    "DELETE * FROM [IntCat_Contacts] WHERE [MeID] BETWEEN ? AND ?"}
                    End If
                    For Each lstrSQL In lstrDeletes
                        lcmdIntCatCommand = New OleDb.OleDbCommand(lstrSQL, mconLocal)
                        ' OleDb binds "?" markers by position, so the first value added must be
                        ' the lower bound. The range runs from the first ID written to the last
                        ' one, as mlngBaseIntCatRecID now holds.
                        lcmdIntCatCommand.Parameters.Add(New OleDb.OleDbParameter("@First", lintNewRecID))
                        lcmdIntCatCommand.Parameters.Add(New OleDb.OleDbParameter("@Last", mlngBaseIntCatRecID))
                        lcmdIntCatCommand.ExecuteNonQuery()
                        lcmdIntCatCommand.Dispose()
                    Next

                    If Not mblnSilentRun Then
                        If mblnNotesItem Then
                            ' mlngRecordID holds the MeID that AddBaseRecord read back after its
                            ' insert, so this removes the record created by this save.
                            lstrSQL = "DELETE * FROM [References] WHERE [MeID] = " & mlngRecordID
                        Else
                            lstrSQL = "DELETE * FROM [Addresses] WHERE [MeID] = " & mlngRecordID
                        End If

                        lcmdIntCatCommand = New OleDb.OleDbCommand(lstrSQL, mconLocal)
                        lcmdIntCatCommand.ExecuteNonQuery()
                        lcmdIntCatCommand.Dispose()
                    End If
                    Exit Sub
                End If

                ' Makes sure the root path ends in a backslash, so "C:\Docs" is stored as
                ' "C:\Docs\".
                If Microsoft.VisualBasic.Right(mstrRootBasePath, 1) <> "\" Then
                    mstrRootBasePath = mstrRootBasePath & "\"
                End If

                If mblnNotesItem Then
                    ' Row lintNewRecID is the root node's row. AddCatalogueRecord stored only the
                    ' path tail for it, so its Name is replaced here with the full root path.
                    lstrSQL = "UPDATE [IntCat_Notes] SET [Name] = ? WHERE [MeID] = " & _
                              CStr(lintNewRecID)
                Else
                    lstrSQL = "UPDATE [IntCat_Contacts] SET [Name] = ? WHERE [MeID] = " & _
                              CStr(lintNewRecID)
                End If
                lcmdIntCatLink = New OleDb.OleDbCommand(lstrSQL, mconLocal)
                lcmdIntCatLink.Parameters.Add(New OleDb.OleDbParameter("@Name", mstrRootBasePath))
                lcmdIntCatLink.ExecuteNonQuery()
                lcmdIntCatLink.Dispose()

                ' A silent run stops here, leaving out the main-form navigation and the button
                ' reset below.
                If mblnSilentRun Then
                    Exit Sub
                End If

                Try
                    With frmMainForm
                        lButtonBarGroup = .ButtonBar1.SelectedGroup

                        If optNotebook.Checked Then
                            lstrGroupItem = cboNotebook.SelectedValue
                            '*** Get the GroupID
                            lintPosition = InStr(lstrGroupItem, "X")
                            ' Keeps the GroupID part of the combo value: "3X17" gives "3", which
                            ' selects button bar group "NOTGRP3" or "ADDGRP3".
                            lstrGroupItem = Microsoft.VisualBasic.Left(lstrGroupItem, lintPosition - 1)
                            .ButtonBar1.SelectedGroup = .ButtonBar1.Groups("NOTGRP" & lstrGroupItem)
                        Else
                            lstrGroupItem = cboAddBook.SelectedValue
                            '*** Get the GroupID
                            lintPosition = InStr(lstrGroupItem, "X")
                            lstrGroupItem = Microsoft.VisualBasic.Left(lstrGroupItem, lintPosition - 1)
                            .ButtonBar1.SelectedGroup = .ButtonBar1.Groups("ADDGRP" & lstrGroupItem)
                        End If

                        If optNotebook.Checked Then
                            lstrGroupItem = cboNotebook.SelectedValue
                            '*** Get the MeID
                            lintPosition = InStr(lstrGroupItem, "X")
                            ' Keeps the MeID part after the "X": "3X17" gives "17", which selects
                            ' item "NOT-17" or "ADD-17" in the group just selected.
                            lstrGroupItem = Mid$(lstrGroupItem, lintPosition + 1)
                            lButtonBarItem = .ButtonBar1.SelectedGroup.Items("NOT-" & lstrGroupItem)
                        Else
                            lstrGroupItem = cboAddBook.SelectedValue
                            '*** Get the MeID
                            lintPosition = InStr(lstrGroupItem, "X")
                            lstrGroupItem = Mid$(lstrGroupItem, lintPosition + 1)
                            lButtonBarItem = .ButtonBar1.SelectedGroup.Items("ADD-" & lstrGroupItem)
                        End If

                        .ButtonBar1.SelectedItem = lButtonBarItem
                        ' Selects the item and runs the main form's click handler for it, so the
                        ' main form switches to the notebook or address book that received the
                        ' record.
                        .OwnButtonBarItemClickEventHandler(lButtonBarItem, True)
                    End With
                Catch excep As System.Exception
                    ' A navigation failure is reported but does not undo the save; execution
                    ' continues to the button reset.
                    HandleException(excep, True)
                End Try

            Else
                MsgBox("The record could not be saved.", MsgBoxStyle.Exclamation)
                ' In a silent run the failure message still appears, but the buttons and cursor
                ' are left as they are.
                If mblnSilentRun = True Then
                    Exit Sub
                End If
            End If

            ' After a successful save the Save button is disabled and Cancel becomes Close, so the
            ' same tree cannot be saved a second time from this dialog.
            cmdCancel.Enabled = True
            cmdSave.Enabled = False
            cmdCancel.Text = "&Close"
            cmdCancel.Focus()
            Cursor.Current = Cursors.Default

        Catch excep As System.Exception
            HandleException(excep, True)
        Finally
            If Not (mconLocal Is Nothing) Then
                If mconLocal.State = ConnectionState.Open Then mconLocal.Close()
            End If
            If Not (lDataSet Is Nothing) Then
                lDataSet.Dispose()
            End If
            If Not (lCommand Is Nothing) Then
                lCommand.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the base record and returns its MeID, or 0 on failure. For a notebook it writes
    ''' Title, today's date and the item's MeID as IntGroupID into References; for an address book
    ''' it writes Name and IntGroupID into Addresses. The new ID is then read back as Max(MeID) and
    ''' kept in mlngRecordID, which becomes the ForeignKey of every catalogue row. In a silent run
    ''' nothing is inserted and the preset mlngRecordID is returned.
    ''' </summary>
    Private Function AddBaseRecord() As Integer
        Dim lconAddin As New OleDb.OleDbConnection(gstrConString)
        Dim lstrInsertSQL As String
        Dim lcmdInsertCat As OleDb.OleDbCommand
        Dim lcmdSelectCat As OleDb.OleDbDataAdapter
        Dim lDataSet As New DataSet
        Dim lstrSQLStatement As String
        Dim lintPosition As Integer
        Dim lstrGroupItem As String

        Try

            If Not mblnSilentRun Then
                If optNotebook.Checked Then
                    lstrGroupItem = cboNotebook.SelectedValue
                    '*** Get the Type
                    lintPosition = InStr(lstrGroupItem, "X")
                    ' IntGroupID is taken from the MeID part of the combo value: "3X17" gives 17.
                    lstrGroupItem = Mid$(lstrGroupItem, lintPosition + 1)

                    lstrInsertSQL = "INSERT INTO [References] ([Title], [Date], [IntGroupID]) VALUES ('" & _
                                    JetSQLFixup(txtTitle.Text) & "', '" & _
                                    CStr(Today) & "', " & _
                                    CStr(CInt(lstrGroupItem)) & ")"
                Else
                    lstrGroupItem = cboAddBook.SelectedValue
                    '*** Get the Type
                    lintPosition = InStr(lstrGroupItem, "X")
                    lstrGroupItem = Mid$(lstrGroupItem, lintPosition + 1)

                    lstrInsertSQL = "INSERT INTO [Addresses] ([Name], [IntGroupID]) VALUES ('" & _
                                    JetSQLFixup(txtTitle.Text) & "', " & _
                                    CStr(CInt(lstrGroupItem)) & ")"
                End If

                ' Sets the failure result before any database work, so that a path leaving without
                ' an explicit Return still reports 0.
                AddBaseRecord = 0

                lconAddin.Open()

                lcmdInsertCat = New OleDb.OleDbCommand(lstrInsertSQL, lconAddin)
                lcmdInsertCat.ExecuteNonQuery()
                lcmdInsertCat.Dispose()

                Try

                    If mblnNotesItem Then
                        lstrSQLStatement = "SELECT Max([MeID]) AS [MaxMeID] FROM [References]"
                    Else
                        lstrSQLStatement = "SELECT Max([MeID]) AS [MaxMeID] FROM [Addresses]"

                    End If

                    lcmdSelectCat = New OleDb.OleDbDataAdapter(lstrSQLStatement, gstrConString)
                    lcmdSelectCat.Fill(lDataSet)

                    If lDataSet.Tables(0).Rows.Count > 0 Then
                        ' The ID is read through a separate adapter on gstrConString, not on
                        ' lconAddin.
                        mlngRecordID = lDataSet.Tables(0).Rows(lDataSet.Tables(0).Rows.Count - 1).Item("MaxMeID")
                    Else
                        mlngRecordID = 1
                    End If

                Catch excep As System.Exception
                    HandleException(excep, True)
                    Return 0
                End Try
            End If

            Return CInt(mlngRecordID)

        Catch excep As System.Exception
            HandleException(excep, True)
            Return 0

        Finally
            If Not (lconAddin Is Nothing) Then
                If lconAddin.State = ConnectionState.Open Then
                    lconAddin.Close()
                    lconAddin.Dispose()
                End If
            End If

            If Not (lDataSet Is Nothing) Then
                lDataSet.Dispose()
            End If

            If Not (lcmdSelectCat Is Nothing) Then
                lcmdSelectCat.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs the whole tree walk as one unit. Any exception thrown by TraverseTreeNew or
    ''' AddCatalogueRecord ends up here, is reported, and makes this return False, which starts the
    ''' delete cleanup in cmdSave_Click.
    ''' </summary>
    Private Function AddRecords() As Boolean
        '******************************************************************************
        '* Procedure:    AddRecords()
        '******************************************************************************

        Try
            TraverseTreeNew(frmCatalogueForm.TView.Nodes(0))
            Return True
        Catch excep As System.Exception
            HandleException(excep, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pre-order depth-first walk: a node is written before its children, so IDs are handed out in
    ''' visiting order. With a base of 40, the root gets 41, its first child 42, that child's first
    ''' child 43, and the next sibling after that subtree 44.
    ''' </summary>
    Private Sub TraverseTreeNew(ByVal oRootNode As System.Windows.Forms.TreeNode)
        '******************************************************************************
        '* Procedure:    TraverseTreeNew()
        '* Returns:      Nothing
        '******************************************************************************
        Dim lSubNode As System.Windows.Forms.TreeNode

        Try
            ' A node whose path ends in "\", such as an unlisted folder's empty placeholder, gets no
            ' row, but its children are still walked. The root, such as "C:\", always gets one.
            If oRootNode.Parent Is Nothing OrElse Microsoft.VisualBasic.Right(oRootNode.FullPath, 1) <> "\" Then
                AddCatalogueRecord(oRootNode)
            End If
            For Each lSubNode In oRootNode.Nodes
                TraverseTreeNew(lSubNode)
            Next
        Catch excep As System.Exception
            ' Re-throws so that a failure deep in the tree unwinds the whole recursion to
            ' AddRecords.
            Throw excep
        End Try
    End Sub

    ''' <summary>
    ''' Writes one catalogue row for a node with the next ID, this save's base record as ForeignKey,
    ''' the path tail as Name and a folder flag. If the node's Tag is set, it also writes a link row
    ''' with ParentID equal to that new ID. Errors are re-thrown, not returned.
    ''' </summary>
    Private Function AddCatalogueRecord(ByVal oNode As System.Windows.Forms.TreeNode) As Boolean
        '******************************************************************************
        '* Procedure:    AddCatalogueRecord()
        '* Returns:      True - Success
        '*               False - Failure
        '******************************************************************************
        Dim lblnFolder As Boolean
        Dim lstrInsertSQL As String
        Dim lcmdInsertCat As OleDb.OleDbCommand
        Dim lintPositionSlash As Integer
        Dim lstrShortFolder As String

        Try
            ' Nodes with ImageIndex 2 are stored with Folder False; every other image index is
            ' stored as a folder.
            If oNode.ImageIndex = 2 Then
                lblnFolder = False
            Else
                lblnFolder = True
            End If

            lstrShortFolder = oNode.FullPath
            '*** Strip off the root folder path
            lintPositionSlash = InStr(lstrShortFolder, ":\")
            If lintPositionSlash >= 0 Then
                ' Cuts off the drive and then the first folder of the path.
                ' "C:\Docs\Letters\a.txt" becomes "Docs\Letters\a.txt" and then "Letters\a.txt".
                ' For a root path such as "C:\" the result is empty, which cmdSave_Click later
                ' replaces.
                lstrShortFolder = Mid$(lstrShortFolder, lintPositionSlash + 2)

                lintPositionSlash = InStr(lstrShortFolder, "\")
                If lintPositionSlash > 0 Then
                    lstrShortFolder = Mid$(lstrShortFolder, lintPositionSlash + 1)
                End If
            End If

            ' The counter is raised before the insert, so it always equals the last ID written,
            ' and the cleanup delete range ends on the right row.
            mlngBaseIntCatRecID = mlngBaseIntCatRecID + 1

            If mblnNotesItem Then
                lstrInsertSQL = "INSERT INTO [IntCat_Notes] ([MeID], [ForeignKey], [Name], [Folder]) " & _
                                    "VALUES (" & _
                                    CStr(mlngBaseIntCatRecID) & ", " & _
                                    CStr(mlngRecordID) & ", " & _
                                    "'" & JetSQLFixup(lstrShortFolder) & "', " & _
                                    CStr(lblnFolder) & ");"
            Else
                lstrInsertSQL = "INSERT INTO [IntCat_Contacts] ([MeID], [ForeignKey], [Name], [Folder]) " & _
                                    "VALUES (" & _
                                    CStr(mlngBaseIntCatRecID) & ", " & _
                                    CStr(mlngRecordID) & ", " & _
                                    "'" & JetSQLFixup(lstrShortFolder) & "', " & _
                                    CStr(lblnFolder) & ");"
            End If


            lcmdInsertCat = New OleDb.OleDbCommand(lstrInsertSQL, mconLocal)
            lcmdInsertCat.ExecuteNonQuery()
            lcmdInsertCat.Dispose()

            ' Only nodes with a non-empty Tag get a link row. The Tag text goes in as a parameter,
            ' while the ParentID is the ID just used above.
            If oNode.Tag <> "" Then
                If mblnNotesItem Then
                    lstrInsertSQL = "INSERT INTO [IntCatLink_Notes] ([ParentID], [Link]) VALUES (" & _
                                    CStr(mlngBaseIntCatRecID) & ", ?)"
                Else
                    lstrInsertSQL = "INSERT INTO [IntCatLink_Contacts] ([ParentID], [Link]) VALUES (" & _
                                    CStr(mlngBaseIntCatRecID) & ", ?)"
                End If
                lcmdInsertCat = New OleDb.OleDbCommand(lstrInsertSQL, mconLocal)
                lcmdInsertCat.Parameters.Add(New OleDb.OleDbParameter("@Link", CStr(oNode.Tag)))
                lcmdInsertCat.ExecuteNonQuery()
                lcmdInsertCat.Dispose()
            End If

            Return True
        Catch excep As System.Exception
            Throw excep
        End Try
    End Function

    ''' <summary>
    ''' Only the combo that matches the chosen option stays enabled; the other option's handler does
    ''' the reverse.
    ''' </summary>
    Private Sub optAddBook_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAddBook.CheckedChanged
        cboNotebook.Enabled = False
        cboAddBook.Enabled = True
    End Sub

    Private Sub optNotebook_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNotebook.CheckedChanged
        cboNotebook.Enabled = True
        cboAddBook.Enabled = False
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file under gstrPath at the keyword index entry "file cabinets".
        Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "file cabinets")
    End Sub

End Class
