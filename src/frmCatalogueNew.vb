' Lets the user either scan a chosen drive or folder into a tree for saving as a file cabinet, or,
' when ShowExisting is set, rebuild a saved cabinet from the IntCat_Notes or IntCat_Contacts rows
' of the record selected in the main form's grid. A loaded cabinet can then have its items opened,
' its listing exported to the clipboard, or be deleted. The properties must be set before the form
' is shown: the Load handler reads them to lay out the controls and load data, and ReadData and
' ExportContents read the grid through FormMainInstance. A scan lists folders lazily: each folder
' node carries one empty placeholder child, and TView_BeforeExpand swaps it for the real listing
' from EnumerateChildren, so only expanded folders are read from disk. Saved rows become nested
' nodes through RecursiveAdd, and image index 2 marks files, 0 and 1 folders collapsed and
' expanded, and 3 a loaded cabinet's root.
Option Explicit On 

Imports System.Data.OleDb

Public Class frmCatalogueNew

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region " Variable declarations "
    Private sTemp As String
    Private strTreeNodeKey As String
    ''' <summary>
    ''' Counts nodes added since the last scan started; only cmdScan_Click resets it, so folders
    ''' expanded later keep adding to the same total shown in the status bar.
    ''' </summary>
    Private intItemCount As Integer
    ''' <summary>
    ''' Chooses between scanning and showing a saved cabinet; read at Load, by the F2 edit check,
    ''' and by TView_AfterSelect to tell what a file node's Tag holds.
    ''' </summary>
    Private blnShowExisting As Boolean
    Private blnShowFiles As Boolean
    ''' <summary>
    ''' Supplies the current record (its MeID and its Title or Name) to ReadData and ExportContents;
    ''' must be set before either runs.
    ''' </summary>
    Private frmMainForm As frmMainNew
    ''' <summary>
    ''' Set after the first expand-all so the slow-operation warning is asked only once per form
    ''' instance.
    ''' </summary>
    Private mblnSkipConfirmation As Boolean
    ''' <summary>
    ''' Name of the first saved row (lowest MeID) of a loaded cabinet; TView_AfterSelect puts it in
    ''' front of a file's path below the root to open it. It stays empty during a scan, so
    ''' non-shortcut files there get a message instead.
    ''' </summary>
    Private mstrRootBasePath As String
    ''' <summary>
    ''' Last segment of the selected path; cmdSave_Click renames the root node to it.
    ''' </summary>
    Public mstrRootFolder As String
    ''' <summary>
    ''' Picks the Notes tables over the Contacts tables in every query here and is passed on to the
    ''' save form.
    ''' </summary>
    Private mblnNotesItem As Boolean
    ''' <summary>
    ''' Passed to the save form; when set, cmdSave_Click saves without showing a dialog.
    ''' </summary>
    Private mblnSilentRun As Boolean
    ''' <summary>
    ''' Cabinet key used by btnDelete_Click and passed to the save form; ReadData and ExportContents
    ''' take the key from the main form's grid instead.
    ''' </summary>
    Private mlngRecordID As Long
#End Region

#Region " Form event handlers "

    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads, since the Load handler reads it once to choose the
    ''' layout.
    ''' </summary>
    Public Property ShowExisting() As Boolean
        Get
            ShowExisting = blnShowExisting
        End Get
        Set(ByVal Value As Boolean)
            blnShowExisting = value
        End Set
    End Property

    Public WriteOnly Property RecordID() As Long
        Set(ByVal Value As Long)
            mlngRecordID = value
        End Set
    End Property

    Public WriteOnly Property SilentRun() As Boolean
        Set(ByVal Value As Boolean)
            mblnSilentRun = value
        End Set
    End Property

    Public WriteOnly Property NotesItem() As Boolean
        Set(ByVal Value As Boolean)
            mblnNotesItem = value
        End Set
    End Property

    ''' <summary>
    ''' In ShowExisting mode the scan group is hidden, the tree moves up and grows by 99 to take its
    ''' place, and the export, delete, help and close buttons are stacked down from where the scan
    ''' button sat before the saved rows load. In scan mode label editing is turned on so names can
    ''' be changed before saving.
    ''' </summary>
    Private Sub frmCatalogueNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnShowExisting = True Then
            GroupBox1.Visible = False
            TView.Top = 7
            TView.Height = TView.Height + 99
            cmdExport.Visible = True
            cmdExport.Top = cmdScan.Top - 100
            btnDelete.Top = cmdExport.Top + 31
            btnHelp.Top = btnDelete.Top + 31
            cmdClose.Top = btnHelp.Top + 45
            cmdScan.Visible = False
            cmdSave.Visible = False
            btnExpandAll.Visible = False
            lblNote.Visible = False
            Call ReadData()
            ' The count covers every node, including the root and folder nodes built from stored
            ' paths, not only saved rows.
            StatusBar1.Panels(1).Text = CStr(TView.GetNodeCount(True)) & " Item(s)"
        Else
            cmdExport.Visible = False
            btnHelp.Top = btnExpandAll.Top + 31
            btnDelete.Visible = False
            TView.LabelEdit = True
        End If
        ' Keeps the selected node highlighted while focus is on a button.
        TView.HideSelection = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmCatalogueNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds the root and expands it; the expand fires TView_BeforeExpand, which does the first
    ''' real listing, so an IOException raised there lands here and is shown as a missing-disk or
    ''' network message. Every path ends the tree update begun here.
    ''' </summary>
    Private Sub cmdScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScan.Click
        Try
            intItemCount = 0
            TView.BeginUpdate()
            Call ScanDriveFolder()
            ' Expanding the root is what actually lists its folders and files.
            TView.Nodes(0).Expand()
            TView.EndUpdate()
            cmdSave.Enabled = True
            btnExpandAll.Enabled = True
            StatusBar1.Panels(0).Text = "Idle"
            StatusBar1.Panels(1).Text = CStr(intItemCount) & " Item(s) scanned"
        Catch ioex As System.IO.IOException
            TView.EndUpdate()
            StatusBar1.Panels(0).Text = "Error"
            cmdSave.Enabled = False
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox("Either there is no disk in the selected drive, or the network connection is not available." & vbNewLine & vbNewLine & _
                "Please insert a disk in the drive, or connect to the network and then try again.", MsgBoxStyle.Exclamation)
        Catch ex As Exception
            TView.EndUpdate()
            modMain.HandleException(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' The root's text is the full selected path, so each descendant's FullPath is a real disk path
    ''' that EnumerateChildren can read.
    ''' </summary>
    Private Sub ScanDriveFolder()
        'Function to add root node to the TreeView so the TreeView can then be expanded to show child nodes
        Dim nodeNew As TreeNode
        Dim strTemp As String
        Dim i As Integer
        nodeNew = New TreeNode

        TView.Nodes.Clear()
        Try
            nodeNew.ImageIndex = 0
            nodeNew.SelectedImageIndex = 0
            'get filepath only; a "/", as Mono's folder browser gives, separates folders as "\" does
            strTemp = Replace(lblDriveFolder.Text, "/", "\")
            ' Keeps only what follows the last backslash: "C:\Data\Docs" gives "Docs", while "D:\"
            ' gives an empty string.
            i = InStr(strTemp, "\")
            Do While i > 0
                strTemp = Mid(strTemp, i + 1)
                i = InStr(strTemp, "\")
            Loop
            mstrRootFolder = strTemp
            'Set the Text property of the root node to the selected folder or drive
            nodeNew.Text = lblDriveFolder.Text

            'Add the root node to the TreeView
            TView.Nodes.Add(nodeNew)

            'Add a new child node to root node
            nodeNew.Nodes.Add("")
        Catch ex As Exception
            ' After the message the End statement stops the whole application, not just this form.
            MsgBox("Cannot create initial node:" & ex.ToString)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Lists one folder level under oParent: subfolders first, each given an empty placeholder
    ''' child so it shows as expandable and is read only when expanded, then files. Errors other
    ''' than IOException while listing folders are shown and the file listing is still tried.
    ''' </summary>
    Private Sub EnumerateChildren(ByVal oParent As TreeNode)
        'Function that lists all sub-folders and their respective sub-folders and files in the selected folder or dirve
        Dim strTempPath As String
        Dim di As System.IO.DirectoryInfo
        Dim dis As System.IO.DirectoryInfo
        Dim oNew As TreeNode
        Dim oFile As TreeNode
        Dim fis As System.IO.FileInfo

        ' The trailing backslash makes dis.FullName end in one, so a file name can be appended to
        ' it directly further down.
        dis = New System.IO.DirectoryInfo(oParent.FullPath & "\")

        Try
            StatusBar1.Panels(0).Text = "Sacnning..."
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'Add folders to the list
            For Each di In dis.GetDirectories
                oNew = New TreeNode
                oNew.Text = di.Name
                oNew.ImageIndex = 0
                oNew.SelectedImageIndex = 0

                'Add a new child node the the parent node
                oParent.Nodes.Add(oNew)

                'Add a new empty child node to the "oNew" folder node
                'so that the parent folder will have the "+" sign
                'this will allow us to expand the folder when the user clicks on the "+" sign
                oNew.Nodes.Add("")
                intItemCount = intItemCount + 1
            Next di
        Catch ioex As System.IO.IOException
            ' Raised again as an IOException so cmdScan_Click, through TView_BeforeExpand, shows
            ' its missing-disk message.
            Throw New System.IO.IOException
        Catch ex As Exception
            MsgBox("Cannot list folders of " & oParent.FullPath & ":" & ex.ToString, MsgBoxStyle.Exclamation)
        End Try

        Try
            StatusBar1.Panels(0).Text = "Scanning..."
            '   now that we finished listing folders, add the files to the list
            For Each fis In dis.GetFiles
                oFile = New TreeNode
                oFile.Text = fis.Name
                oFile.ImageIndex = 2
                oFile.SelectedImageIndex = 2

                ' Any name whose last three characters are "url" in any case, such as "Home.url",
                ' is read as an Internet shortcut: the URL value from its InternetShortcut section
                ' goes into the Tag, which TView_AfterSelect opens in scan mode. Other files get
                ' no Tag and are not opened on selection during a scan.
                If UCase(Strings.Right(fis.Name, 3)) = "URL" Then
                    strTempPath = modMain.ProfileGetItem("InternetShortcut", "URL", "", dis.FullName & fis.Name)
                    oFile.Tag = strTempPath
                End If

                oParent.Nodes.Add(oFile)
                intItemCount = intItemCount + 1
            Next fis
            Windows.Forms.Cursor.Current = Cursors.Default
            StatusBar1.Panels(0).Text = "Idle"
        Catch ex As Exception
            StatusBar1.Panels(0).Text = "Error"
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox("Cannot list files in " & oParent.FullPath & ":" & ex.ToString, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' A folder whose only child is the empty placeholder has not been listed yet, so the
    ''' placeholder is removed and the folder read once; later expansions just show the existing
    ''' nodes.
    ''' </summary>
    Private Sub TView_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TView.BeforeExpand
        'This function is executed every time the user expands a folder
        Try
            If e.Node.ImageIndex = 2 Then Exit Sub

            Try
                If e.Node.GetNodeCount(False) = 1 And e.Node.Nodes(0).Text = "" Then
                    e.Node.Nodes(0).Remove()
                    EnumerateChildren(e.Node)
                End If
            Catch ioex As System.IO.IOException
                Throw New System.IO.IOException
            Catch ex As Exception
                MsgBox("Unable to expand " & e.Node.FullPath & ":" & ex.ToString, MsgBoxStyle.Exclamation)
            End Try

            ' Folders with children switch to image 1 while open; empty folders keep 0, and
            ' TView_BeforeCollapse sets 0 again.
            If e.Node.GetNodeCount(False) > 0 Then
                e.Node.ImageIndex = 1
                e.Node.SelectedImageIndex = 1
            End If
            StatusBar1.Panels(1).Text = CStr(intItemCount) & " Item(s) scanned"
        Catch ioex As System.IO.IOException
            Throw New System.IO.IOException
        Catch ex As Exception
            modMain.HandleException(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved cabinet of the grid's current record. Rows come ordered by MeID; row 0 holds
    ''' the root base path rather than an item, so one row or none means nothing to show and the
    ''' tree is left as it was. Each later row's Name is a backslash path below the root, handed
    ''' with its Folder flag and MeID to RecursiveAdd.
    ''' </summary>
    Private Sub ReadData()
        Dim myDa As OleDbDataAdapter
        Dim ds As New DataSet
        Dim i As Integer
        Dim intNumOfRows As Integer
        Dim nodeParent As New TreeNode
        Dim strSQLstatement As String

        Try
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                If mblnNotesItem Then
                    strSQLstatement = "SELECT * FROM [IntCat_Notes] WHERE [ForeignKey] = " & _
                        CInt(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns.Item("MeID"))) & _
                        " ORDER BY [IntCat_Notes].[MeID]"
                Else
                    strSQLstatement = "SELECT * FROM [IntCat_Contacts] WHERE [ForeignKey] = " & _
                        CInt(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns.Item("MeID"))) & _
                        " ORDER BY [IntCat_Contacts].[MeID]"
                End If

                myDa = New OleDbDataAdapter(strSQLstatement, gstrConString)
                myDa.Fill(ds)

                If ds.Tables(0).Rows.Count <= 1 Then
                    myDa.Dispose()
                    Exit Sub
                End If
                TView.Nodes.Clear()
                If mblnNotesItem Then
                    nodeParent.Text = CStr(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns.Item("Title")))
                Else
                    nodeParent.Text = CStr(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns.Item("Name")))
                End If
                nodeParent.ImageIndex = 3
                nodeParent.SelectedImageIndex = 3
                TView.BeginUpdate()

                TView.Nodes.Add(nodeParent)
                ' Index of the last row; with five rows it is 4, so rows 1 to 4 become nodes.
                intNumOfRows = CInt(ds.Tables(0).Rows.Count - 1)
                ' With a base of "C:\Data\", a file node at "Title\Docs\a.txt" is opened by
                ' TView_AfterSelect as "C:\Data\Docs\a.txt".
                mstrRootBasePath = CStr(ds.Tables(0).Rows(0).Item("Name"))

                For i = 1 To intNumOfRows
                    Call RecursiveAdd(CStr(ds.Tables(0).Rows(i).Item("Name")), nodeParent, CBool(ds.Tables(0).Rows(i).Item("Folder")), CInt(ds.Tables(0).Rows(i).Item("MeID")))
                Next

                ' Expanding fires TView_BeforeExpand, which switches a folder with children to
                ' image 1, so the root's image 3 is set again afterwards.
                nodeParent.Expand()
                nodeParent.ImageIndex = 3
                nodeParent.SelectedImageIndex = 3
                TView.EndUpdate()
                Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As Exception
                HandleException(ex, True)
            End Try
        Finally
            If Not myDa Is Nothing Then
                myDa.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Splits the path at its first backslash: the leading segment is looked for among
    ''' oParentNode's children by text, created as a folder node if missing, and the rest is added
    ''' below it by recursion. The final segment becomes a leaf, image 0 when IsFolder, otherwise
    ''' image 2. "Docs\Sub\a.txt" thus finds or makes "Docs", then "Sub" under it, then adds
    ''' "a.txt".
    ''' </summary>
    Private Sub RecursiveAdd(ByVal strString As String, ByRef oParentNode As TreeNode, ByVal IsFolder As Boolean, ByVal intMeID As Integer)
        Dim oCurrent As TreeNode
        Dim bFound As Boolean
        ' 1 converts to True, so the comparison with IsFolder below holds only for folder rows.
        Dim bAdd As Boolean =1
        Dim iSlash As Short

        Dim sLeft As String
        Dim sRight As String

        'create new instance of a tree node
        oCurrent = New TreeNode

        Try
            'check if emplty
            If Trim(strString) = "" Then
                Exit Sub
            End If
            'Check for a \
            iSlash = InStr(strString, "\")

            If iSlash > 0 Then
                sLeft = Strings.Left(strString, iSlash - 1)
                sRight = Mid(strString, iSlash + 1)
            Else
                'no more children-
                'name is file so we need to set it's properties
                oCurrent.Text = strString
                ' The leaf is added with no check for an existing node of that name, so a folder's
                ' own row has to come, by MeID, before rows inside it, or that folder shows twice.
                If IsFolder = bAdd Then
                    oCurrent.ImageIndex = 0
                    oCurrent.SelectedImageIndex = 0
                Else
                    oCurrent.ImageIndex = 2
                    oCurrent.SelectedImageIndex = 2
                    ' Read back by TView_AfterSelect to look up a shortcut's stored link.
                    oCurrent.Tag = CStr(intMeID)
                End If

                'add this node, with no children
                oParentNode.Nodes.Add(oCurrent)
                Exit Sub

            End If

            'Loop through parent node
            For Each oCurrent In oParentNode.Nodes
                ' On a match the loop exits with oCurrent pointing at the existing node, which
                ' then becomes the parent for the rest of the path; without a match it is replaced
                ' by a new node below.
                If sLeft = oCurrent.Text Then
                    ''set it to true so we can't add it
                    bFound = 1
                    Exit For
                End If
            Next

            'bFound = true if the node is already there
            If bFound = 0 Then

                'This is a match so add it as a parent node
                oCurrent = New TreeNode
                oCurrent.Text = sLeft
                oCurrent.ImageIndex = 0
                oCurrent.SelectedImageIndex = 0
                oParentNode.Nodes.Add(oCurrent)
            End If

            'Now, add the children of the parent node
            'by recursion.
            If sRight <> "" Then
                RecursiveAdd(sRight, oCurrent, IsFolder, intMeID)
            End If
        Catch ex As Exception
            modMain.HandleException(ex, True)
        Finally
            ' Clears only the local reference; the node stays in the tree.
            oCurrent = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' A blank result, as from cancelling the dialog, keeps the previous selection, and scanning
    ''' stays available only if a folder had been picked before.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim strFolder As String

        Try
            strFolder = modMain.GetFolder(Me)
            If Trim(strFolder) <> "" Then
                lblDriveFolder.Text = strFolder
                cmdScan.Enabled = True
            Else
                If lblDriveFolder.Text <> "No drive or folder selected" Then
                    cmdScan.Enabled = True
                End If
            End If
        Catch ex As Exception
            modMain.HandleException(ex, True)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'This sub creates an instance of the form responsiblr for saving changes made to the file cabinet
        Dim frmSave As New frmSaveCatalogueNew

        ' Read before the root is renamed below, so the save form gets the full scanned path.
        frmSave.RootBasePath = TView.Nodes(0).Text
        ' A path ending in a backslash, as a drive root such as "D:\" does, keeps its text, since
        ' its last segment would be empty.
        If Strings.Right(TView.Nodes(0).Text, 1) <> "\" Then
            TView.Nodes(0).Text = Me.mstrRootFolder
        End If

        frmSave.FormCatalogueInstance = Me
        frmSave.FormMainInstance = frmMainForm
        frmSave.SilentRun = mblnSilentRun
        frmSave.RecordID = mlngRecordID
        frmSave.NotesItem = mblnNotesItem
        If mblnSilentRun = False Then
            frmSave.ShowDialog(Me)
            frmSave.Dispose()
        Else
            ' In a silent run the scan controls are disabled and the save runs without showing the
            ' dialog.
            cmdScan.Enabled = False
            cmdSave.Enabled = False
            btnExpandAll.Enabled = False
            btnBrowse.Enabled = False
            frmSave.SaveSilently()
        End If
    End Sub

    ''' <summary>
    ''' ExpandAll fires TView_BeforeExpand for each folder in turn, so during a scan every folder
    ''' below the root is read from disk; hence the warning, with No as the default button.
    ''' </summary>
    Private Sub btnExpandAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExpandAll.Click
        'This sub handles the expansion of the selected root child and all of their children node
        Dim strMessage As String
        strMessage = "Depending on the number of folders and files, expanding all folers can take " & _
            "a long time to complete. Are you sure you want to continue?"
        If mblnSkipConfirmation = False Then
            If MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Me.TView.BeginUpdate()
        Me.TView.ExpandAll()
        Me.TView.EndUpdate()
        mblnSkipConfirmation = True
    End Sub

    ''' <summary>
    ''' Deletes every row whose ForeignKey equals RecordID, the root path row included, so the whole
    ''' cabinet goes; the key comes from the RecordID property, not the grid. The form closes after
    ''' success.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim myCmd As OleDbCommand
        Dim myCn As OleDbConnection
        Dim strSQL As String

        If MsgBox("Are you sure you want to delete this file cabinet?", MsgBoxStyle.YesNo + _
            MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub

        Try
            btnDelete.Enabled = False
            If mblnNotesItem Then
                strSQL = "DELETE * FROM [IntCat_Notes] WHERE [ForeignKey] = " & CStr(mlngRecordID)
            Else
                strSQL = "DELETE * FROM [IntCat_Contacts] WHERE [ForeignKey] = " & CStr(mlngRecordID)
            End If
            myCn = New OleDbConnection(gstrConString)
            myCmd = New OleDbCommand(strSQL, myCn)
            'open and run sql statement
            myCn.Open()
            myCmd.ExecuteNonQuery()
            myCmd.Dispose()
            cmdExport.Enabled = False
            MsgBox("The File Cabinet has been deleted.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            modMain.HandleException(ex, True)
            MsgBox("The File Cabinet could not be deleted. Please try again later.", MsgBoxStyle.Exclamation)
        Finally
            If Not myCmd Is Nothing Then
                myCmd.Dispose()
            End If
            If Not myCn Is Nothing Then
                If myCn.State = ConnectionState.Open Then
                    myCn.Close()
                    myCn.Dispose()
                End If
            End If
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file found under gstrPath at the index keyword "file cabinets".
        Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "file cabinets")
    End Sub

    ''' <summary>
    ''' Folders go back to image 0 when collapsed; the root of a loaded cabinet loses its image 3
    ''' here too.
    ''' </summary>
    Private Sub TView_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TView.BeforeCollapse
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    ''' <summary>
    ''' F2 starts renaming the selected node only in scan mode, where label editing is on, and only
    ''' once the root has children; any error, such as no node being selected, is ignored.
    ''' </summary>
    Private Sub TView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TView.KeyUp
        Try
            If e.KeyCode = Keys.F2 And blnShowExisting = False And TView.Nodes(0).GetNodeCount(True) > 0 Then
                TView.SelectedNode.BeginEdit()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on file nodes whose Tag is set, non-empty and not "0". In scan mode a shortcut's
    ''' Tag already holds its URL; in a loaded cabinet it holds the row's MeID, used to read the
    ''' link from the link table. Other files are opened by putting the stored root base path in
    ''' front of the node's path below the root.
    ''' </summary>
    Private Sub TView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TView.AfterSelect
        'This sub opens the selected file or URL link when the user selects it
        Dim myCmd As OleDbCommand
        Dim myCn As OleDbConnection
        Dim myDr As OleDbDataReader
        Dim strSQL As String
        Dim strURL As String

        If Not (e.Node.Tag Is Nothing) AndAlso e.Node.Tag <> "0" AndAlso e.Node.Tag <> "" _
            AndAlso e.Node.ImageIndex = 2 Then
            Try
                If UCase(Strings.Right(e.Node.Text, 3)) = "URL" Then
                    ' In scan mode the Tag holds the URL text itself.
                    If blnShowExisting = False Then
                        OpenWithDesktop(CStr(e.Node.Tag))
                        Exit Try
                    End If
                    If mblnNotesItem Then
                        strSQL = "SELECT [Link] FROM [IntCatLink_Notes] WHERE [ParentID] = " & CInt(e.Node.Tag)
                    Else
                        strSQL = "SELECT [Link] FROM [IntCatLink_Contacts] WHERE [ParentID] = " & CInt(e.Node.Tag)
                    End If
                    myCn = New OleDbConnection(gstrConString)
                    myCn.Open()
                    myCmd = New OleDbCommand(strSQL, myCn)

                    myDr = myCmd.ExecuteReader
                    While myDr.Read
                        ' Appending "" turns a null Link into an empty string; with several rows
                        ' the last one wins.
                        strURL = CStr(myDr("Link") & "")
                    End While
                    If strURL <> "" Then
                        OpenWithDesktop(strURL)
                    End If
                Else
                    If mstrRootBasePath <> "" AndAlso e.Node.FullPath <> "" Then
                        ' Drops the first path segment, the root node's text: "Title\Docs\a.txt"
                        ' becomes "Docs\a.txt".
                        Dim strTempPath As String = Mid(e.Node.FullPath, InStr(e.Node.FullPath, "\") + 1)
                        OpenWithDesktop(mstrRootBasePath & strTempPath)
                    Else
                        MsgBox("Complete path is not available to open this file.", MsgBoxStyle.Information)
                    End If
                End If
            Catch ex As Exception
                ' Error number 5 is reported as a missing file; anything else goes to the general
                ' handler.
                If Err.Number = 5 Then
                    MsgBox("The specified file could not be found. It may have been removed or relocated.", MsgBoxStyle.Exclamation)
                Else
                    modMain.HandleException(ex, True)
                End If
            Finally
                If Not myCn Is Nothing Then
                    If myCn.State = ConnectionState.Open Then
                        myCn.Close()
                        myCn.Dispose()
                    End If
                End If
                If Not myCmd Is Nothing Then
                    myCmd.Dispose()
                End If
                If Not myDr Is Nothing Then
                    myDr.Close()
                End If
            End Try
        End If
    End Sub

    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Call ExportContents()
    End Sub

    ''' <summary>
    ''' Copies an indented text listing of every saved row to the clipboard, but the first, which
    ''' holds the root base path (as in ReadData). Sorting by Name puts each folder directly before
    ''' its contents.
    ''' </summary>
    Private Sub ExportContents()
        Dim myDa As OleDbDataAdapter
        Dim ds As New DataSet
        Dim strSQL As String
        Dim intNumOfRows As Integer
        Dim intCounter As Integer
        Dim strContents As String
        Dim strSpace As String
        Dim strPath As String
        Dim strTemp As String

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            StatusBar1.Panels(0).Text = "Exporting..."

            If mblnNotesItem Then
                ' The subquery compares each row with the lowest MeID of its own ForeignKey, so
                ' the root path row is left out by the query rather than skipped in the loop.
                strSQL = "SELECT [Name], [Folder] FROM [IntCat_Notes] WHERE [ForeignKey] = " & _
                    CInt(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns.Item("MeID"))) & _
                    " AND [MeID] > (SELECT MIN([MeID]) FROM [IntCat_Notes] AS [Root] WHERE [Root].[ForeignKey] = [IntCat_Notes].[ForeignKey])" & _
                    " ORDER BY [Name], [Folder] ASC"
            Else
                strSQL = "SELECT [Name], [Folder] FROM [IntCat_Contacts] WHERE [ForeignKey] = " & _
                    CInt(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns.Item("MeID"))) & _
                    " AND [MeID] > (SELECT MIN([MeID]) FROM [IntCat_Contacts] AS [Root] WHERE [Root].[ForeignKey] = [IntCat_Contacts].[ForeignKey])" & _
                    " ORDER BY [Name], [Folder] ASC"
            End If
            myDa = New OleDbDataAdapter(strSQL, gstrConString)
            myDa.Fill(ds)
            ' With no saved items nothing is copied and the clipboard keeps what it had.
            If ds.Tables(0).Rows.Count <= 0 Then
                ds.Dispose()
                myDa.Dispose()
                Exit Sub
            End If

            intNumOfRows = CInt(ds.Tables(0).Rows.Count - 1)
            ' The header uses the form's caption.
            strContents = "Contents of '" & Me.Text & "'" & vbNewLine & vbNewLine

            For intCounter = 0 To intNumOfRows
                ' Blank names add no line.
                If Trim(CStr(ds.Tables(0).Rows(intCounter).Item("Name"))) <> "" Then
                    strSpace = ""
                    strPath = CStr(ds.Tables(0).Rows(intCounter).Item("Name"))
                    strTemp = strPath
                    ' One tab per backslash, and only the text after the last backslash is
                    ' printed: "Docs\Sub\a.txt" becomes two tabs then "a.txt".
                    While InStr(strTemp, "\") > 0
                        strSpace = strSpace & vbTab
                        strTemp = Mid(strTemp, InStr(strTemp, "\") + 1)
                    End While
                    strContents = strContents & strSpace & strTemp & vbNewLine
                End If
            Next

            ' Passing True keeps the text on the clipboard after the application exits.
            System.Windows.Forms.Clipboard.SetDataObject(strContents, True)
            ds.Dispose()
            myDa.Dispose()

            StatusBar1.Panels(0).Text = "Idle"
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            StatusBar1.Panels(0).Text = "Error"
            Windows.Forms.Cursor.Current = Cursors.Default
            modMain.HandleException(ex, True)
        End Try
    End Sub

#End Region

End Class
