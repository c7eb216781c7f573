' Builds the main form's button bar from the IntGroup tables, fills the grid with contacts or
' notes for the chosen item, enforces a 60-day evaluation period and backs up the data file.
' AddGroups must run before AddGroupListItems, because each item is added to a group looked up by
' a key that AddGroups built, such as ADDGRP plus the group id. Item keys carry a four-character
' prefix (ADD- or NOT-) before the row id. DoAddresses and DoNotes strip that prefix from the key
' held in abrListItem to filter their grid query. The evaluation state lives in the Extra and
' Extra1 fields of the RegisteredVersion row of IntSetting: Extra holds the first-run date, and
' Extra1 holds either the last date seen or the marker EXPIRED. A backup copies the data file and
' then rebuilds the bar and reselects an item.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Partial Public Class frmMainNew
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Returns whether the program may keep running: True on the normal paths, or the result of
    ''' RegisterProgram when registration is demanded. Each Exit Try jumps straight to Finally, so a
    ''' branch that exits skips every later date update. If an exception occurs before blnCheck is
    ''' set, the function returns False.
    ''' </summary>
    Public Function EvaluationCheck() As Boolean

        Dim cmdCheckReg As System.Data.OleDb.OleDbCommand
        Dim blnCheck As Boolean

        Dim strSQL As String = "SELECT * FROM [IntSetting] WHERE [Name] = 'RegisteredVersion'"
        Dim dansCheckReg As New System.Data.OleDb.OleDbDataAdapter(strSQL, gstrConString)
        Dim dstCheckReg As New System.Data.DataSet()
        Dim cnExecute As New System.Data.OleDb.OleDbConnection(gstrConString)

        Try
            dansCheckReg.Fill(dstCheckReg)
            cnExecute.Open()
            Dim frmRegNow As New frmRegisterNew
            frmRegNow.FormMainInstance = Me
            blnCheck = True
            Dim strNow As Object
            ' Today is written as month, day and year without zero padding, joined by slashes;
            ' this text is both stored in the table and passed to DateRight.
            strNow = CStr(Month(Today)) & "/" & CStr(DateAndTime.Day(Today)) & "/" & CStr(Year(Today))

            Dim FirstDate As Object
            Dim SecondDate As Object

            If dstCheckReg.Tables(0).Rows.Count > 0 Then
                ' Concatenating with "" turns a DBNull field into an empty string, so the
                ' comparisons below work on text.
                FirstDate = "" & dstCheckReg.Tables(0).Rows(0).Item("Extra")
                SecondDate = "" & dstCheckReg.Tables(0).Rows(0).Item("Extra1")
            Else        'first run 
                FirstDate = ""
                SecondDate = ""
            End If

            dansCheckReg.Dispose()

            ' Once EXPIRED has been stored, the splash screen is closed and registration is
            ' required at every start. Nothing here clears EXPIRED, whatever RegisterProgram
            ' returns.
            If SecondDate = "EXPIRED" Then
                fSplash.Close()
                fSplash = Nothing
                frmRegNow.ShowInTaskbar = True
                blnCheck = frmRegNow.RegisterProgram()  'have to register but after having expired once
                Exit Try
            End If

            ' An empty or unparseable first date resets both stored dates to today and grants the
            ' full 60 days, so the period counts from this run.
            If (FirstDate = "") Or Not LikelyDate(FirstDate) Then 'when problem with data file this was not checking properly - just fix date to here and now

                strSQL = "UPDATE [IntSetting] SET [Extra] = '" & strNow & "', [Extra1] = '" & strNow & "' WHERE [Name] = 'RegisteredVersion'"
                cmdCheckReg = New System.Data.OleDb.OleDbCommand(strSQL, cnExecute)
                cmdCheckReg.ExecuteNonQuery()
                gintEvaluationDaysLeft = 60
                Exit Try
            End If

            ' Extra1 holds the last date the program ran. If that date is later than today, the
            ' clock is taken to have been set back and registration is demanded.
            If LikelyDate(SecondDate) Then              'this bit is to check that user hasnt reset date on the computer
                Dim DummySecondDate As String
                ' DateRight is given String copies, and the copies are assigned back afterwards,
                ' so whatever DateRight leaves in its argument flows back into SecondDate and
                ' strNow.
                DummySecondDate = SecondDate
                Dim Date2 As Object = DateRight(DummySecondDate)
                SecondDate = DummySecondDate
                Dim Date1 As Object

                Dim DummyStrNow As String = strNow
                Date1 = DateRight(DummyStrNow)
                strNow = DummyStrNow

                ' Both values are late-bound Objects under Option Strict Off, so the > comparison
                ' is resolved at run time from the types DateRight returns.
                If Date2 > Date1 Then
                    fSplash.Close()
                    fSplash = Nothing
                    frmRegNow.ShowInTaskbar = True
                    blnCheck = frmRegNow.RegisterProgram()
                    ' Declining registration stores EXPIRED, so every later start takes the
                    ' EXPIRED branch above.
                    If blnCheck = False Then
                        strSQL = "UPDATE [IntSetting] SET [Extra1] = 'EXPIRED' WHERE [Name] = 'RegisteredVersion'"
                        cmdCheckReg = New System.Data.OleDb.OleDbCommand(strSQL, cnExecute)
                        cmdCheckReg.ExecuteNonQuery()
                    End If
                    Exit Try
                End If
            End If
            Dim intdiff As Short
            Dim DummyFirstDate As String = FirstDate
            Dim date3 As Object = DateRight(DummyFirstDate)
            FirstDate = DummyFirstDate
            ' Counts the days elapsed since the first run. Example: 57 days leaves 3 days and
            ' shows the warning below; 60 leaves 0 and shows the expires-tomorrow notice; 65 gives
            ' -5 and asks for registration.
            intdiff = DateDiff(DateInterval.Day, CDate(date3), Today)
            gintEvaluationDaysLeft = 60 - intdiff
            Dim strMessage As String
            ' Warnings appear only for 56 through 59 elapsed days and on day 60; from day 0 to day
            ' 55 nothing is shown.
            If intdiff > 55 And intdiff < 60 Then
                strMessage = "Please note that you have " & 60 - intdiff & " more day(s) left to evaluate this software."
                MsgBox(strMessage, MsgBoxStyle.OKOnly + MsgBoxStyle.Information)
            ElseIf intdiff = 60 Then
                strMessage = "Please note that this 60-day evaluation version of FiLO XP will expire tomorrow."
                MsgBox(strMessage, MsgBoxStyle.OKOnly + MsgBoxStyle.Information)
            ElseIf intdiff > 60 Then
                fSplash.Close()
                fSplash = Nothing
                frmRegNow.ShowInTaskbar = True
                blnCheck = frmRegNow.RegisterProgram()
                If blnCheck = False Then
                    strSQL = "UPDATE [IntSetting] SET [Extra1] = 'EXPIRED' WHERE [Name] = 'RegisteredVersion'"
                    cmdCheckReg = New System.Data.OleDb.OleDbCommand(strSQL, cnExecute)
                    cmdCheckReg.ExecuteNonQuery()
                End If
                Exit Try
            End If

            ' Reached only while still inside the period: records today as the last-run date that
            ' the set-back check compares against at the next start.
            strSQL = "UPDATE [IntSetting] SET [Extra1] = '" & strNow & "' WHERE [Name] = 'RegisteredVersion'"
            cmdCheckReg = New System.Data.OleDb.OleDbCommand(strSQL, cnExecute)
            cmdCheckReg.ExecuteNonQuery()

        Catch ex As Exception
            HandleException(ex)
        Finally

            ' The command stays Nothing when a branch exits before creating one, hence the checks.
            If Not cmdCheckReg Is Nothing Then cmdCheckReg.Dispose()
            If Not dstCheckReg Is Nothing Then dstCheckReg.Dispose()
            If Not dansCheckReg Is Nothing Then dansCheckReg.Dispose()

            ' The connection is closed and disposed only when it reached the Open state.
            If Not cnExecute Is Nothing Then
                If cnExecute.State = ConnectionState.Open Then
                    cnExecute.Close()
                    cnExecute.Dispose()
                End If
            End If

        End Try

        Return blnCheck
    End Function

    ''' <summary>
    ''' Rebuilds every button bar group from IntGroup in PositionGroup order. The key prefix records
    ''' whether the group lists notes or addresses; for example, a notes group with MeID 7 gets the
    ''' key NOTGRP7.
    ''' </summary>
    Public Sub AddGroups()

        Const cstrGroupQueryAdd As String = "SELECT [MeID], [GroupName], [IsNotesGroup] FROM [IntGroup] ORDER BY [PositionGroup]"

        Dim danGroup As System.Data.OleDb.OleDbDataAdapter
        Dim dstGroup As New DataSet
        Dim drwGroup As DataRow
        Dim strSQL As String
        Dim bbgGroup As Janus.Windows.ButtonBar.ButtonBarGroup

        Try

            strSQL = cstrGroupQueryAdd

            With ButtonBar1
                .ScrollLocation = Janus.Windows.ButtonBar.ScrollLocation.Automatic
                .SelectionArea = Janus.Windows.ButtonBar.SelectionArea.Automatic
                .ContextMenu = CMenuButtonBar
                .AllowDrop = True
            End With

            danGroup = New System.Data.OleDb.OleDbDataAdapter(strSQL, gstrConString)

            danGroup.Fill(dstGroup)
            ' Clearing the groups also drops their items, so AddGroupListItems must be called
            ' afterwards to repopulate them.
            ButtonBar1.Groups.Clear()

            For Each drwGroup In dstGroup.Tables(0).Rows

                bbgGroup = New Janus.Windows.ButtonBar.ButtonBarGroup
                If drwGroup("IsNotesGroup") = True Then
                    ' notes group
                    With bbgGroup
                        .Text = drwGroup("GroupName")
                        .Key = "NOTGRP" & drwGroup("MeID")
                        ButtonBar1.Groups.Add(bbgGroup)
                    End With
                Else
                    ' addresses group
                    With bbgGroup
                        .Text = drwGroup("GroupName")
                        .Key = "ADDGRP" & drwGroup("MeID")
                        ButtonBar1.Groups.Add(bbgGroup)
                    End With
                End If
                bbgGroup = Nothing
            Next

            ButtonBar1.KeepSelection = True

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If Not dstGroup Is Nothing Then dstGroup.Dispose()
            If Not danGroup Is Nothing Then danGroup.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Adds every IntGroupItem row to its owning group, taken in Position order across all groups.
    ''' Items of notes groups get image index 1 and keys such as NOT-12, address items get image 0
    ''' and keys such as ADD-12, and the Tag holds Y or N from the Protected flag.
    ''' </summary>
    Public Sub AddGroupListItems()

        ' The inner join leaves out items whose GroupID matches no group, and groups that have no
        ' items.
        Const cstrQueryAdd As String = "SELECT [IntGroupItem].[ItemName], [IntGroupItem].[Position], [IntGroup].[GroupName], [IntGroupItem].[MeID] AS [GroupItemID], [IntGroup].[MeID] AS [GroupID], [IntGroup].[IsNotesGroup], [IntGroupItem].[Protected] FROM [IntGroup] INNER JOIN [IntGroupItem] ON ([IntGroup].[MeID] = [IntGroupItem].[GroupID]) ORDER BY [IntGroupItem].[Position]"

        Dim danAll As System.Data.OleDb.OleDbDataAdapter
        Dim dstAll As New DataSet
        Dim drwAll As DataRow
        Dim strSQLGroups As String
        Dim bbgAll As Janus.Windows.ButtonBar.ButtonBarItem

        Try

            strSQLGroups = cstrQueryAdd
            danAll = New System.Data.OleDb.OleDbDataAdapter(strSQLGroups, gstrConString)
            danAll.Fill(dstAll)

            For Each drwAll In dstAll.Tables(0).Rows
                bbgAll = New Janus.Windows.ButtonBar.ButtonBarItem
                If drwAll("IsNotesGroup") = True Then
                    With bbgAll
                        .Text = drwAll("ItemName")
                        .Key = "NOT-" & drwAll("GroupItemID")
                        .LargeImageIndex = 1
                        .SmallImageIndex = 1
                        .Tag = IIf(drwAll("Protected"), "Y", "N")
                        ' The group is found by key: for GroupID 3 in a notes group this reads
                        ' Groups("NOTGRP3"), which exists only if AddGroups created it.
                        ButtonBar1.Groups("NOTGRP" & drwAll("GroupID")).Items.Add(bbgAll)
                    End With
                Else
                    With bbgAll
                        .Text = drwAll("ItemName")
                        .Key = "ADD-" & drwAll("GroupItemID")
                        .LargeImageIndex = 0
                        .SmallImageIndex = 0
                        .Tag = IIf(drwAll("Protected"), "Y", "N")
                        ButtonBar1.Groups("ADDGRP" & drwAll("GroupID")).Items.Add(bbgAll)
                    End With
                End If
                bbgAll = Nothing
            Next

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If Not dstAll Is Nothing Then dstAll.Dispose()
            If Not danAll Is Nothing Then danAll.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Each alphabet button carries one or two letters. The search column depends on the group type
    ''' and on whether the selected group is the one holding abrListItem: a notes-type group that
    ''' holds it searches Title, and one that does not searches Name; address groups use the
    ''' reverse.
    ''' </summary>
    Private Sub cmdABC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdABC_YZ.Click, cmdABC_WX.Click, cmdABC_UV.Click, cmdABC_T.Click, cmdABC_S.Click, cmdABC_R.Click, cmdABC_PQ.Click, cmdABC_O.Click, cmdABC_N.Click, cmdABC_M.Click, cmdABC_KL.Click, cmdABC_IJ.Click, cmdABC_GH.Click, cmdABC_EF.Click, cmdABC_D.Click, cmdABC_C.Click, cmdABC_B.Click, cmdABC_A.Click
        ' Called when ABC buttons are clicked.

        Dim strColumnName As String ' Col to search
        Dim objColumn As Janus.Windows.GridEX.GridEXColumn
        Try
            ' Fastest if we search for first available record for A button, and last record
            ' for Z button, as these are values that may well exist in the database, as well
            ' as appearing on the buttons.

            If Microsoft.VisualBasic.Left(ButtonBar1.SelectedGroup.Key, 3) = "NOT" Then

                If ButtonBar1.SelectedGroup.Text = abrListItem.Group.Text Then
                    strColumnName = "Title"
                Else
                    strColumnName = "Name"
                End If
            Else
                If ButtonBar1.SelectedGroup.Text = abrListItem.Group.Text Then
                    strColumnName = "Name"
                Else
                    strColumnName = "Title"
                End If
            End If

            ' Raises an exception, handled below, if the bound table has no column of that name.
            objColumn = GridEX1.RootTable.Columns(strColumnName)

            ' For a two-letter button such as KL, if the current row's value already starts with
            ' K, the search moves on to L from the current row. Otherwise it looks for K from the
            ' first row and falls back to L. A one-letter button always takes the second path, and
            ' its fallback repeats the same letter.
            If UCase(Microsoft.VisualBasic.Left(GridEX1.GetValue(GridEX1.RootTable.Columns(strColumnName)), 1)) = UCase(Microsoft.VisualBasic.Left(sender.text, 1)) And Len(sender.text) = 2 Then
                GridEX1.Find(objColumn, Janus.Windows.GridEX.ConditionOperator.Like, Microsoft.VisualBasic.Right(sender.text, 1), GridEX1.Row, 1)
            Else
                If GridEX1.Find(objColumn, Janus.Windows.GridEX.ConditionOperator.Like, Microsoft.VisualBasic.Left(sender.text, 1), Janus.Windows.GridEX.RowPosition.FirstRow, 1) Then
                Else
                    GridEX1.Find(objColumn, Janus.Windows.GridEX.ConditionOperator.Like, Microsoft.VisualBasic.Right(sender.text, 1), Janus.Windows.GridEX.RowPosition.FirstRow, 1)
                End If
            End If
        Catch ex As Exception
            HandleException(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the grid with the contacts of the current list item and switches the form's captions,
    ''' icon, toolbar and grid view to contacts.
    ''' </summary>
    Private Sub DoAddresses(ByVal ItemClicked As Janus.Windows.ButtonBar.ButtonBarItem)
        ' Called from frmMain when the addresses menu button is clicked

        Dim strSQL As String ' Holds our sql query

        Try
            ' Set cursor to progress to indicate to user that some work may be taking place
            Cursor.Current = Cursors.WaitCursor

            ' Change strDisplayedGroup to 'AddressGroup' to reflects that currently
            ' displayed group is 'Addresses'
            strDisplayedGroup = "AddressGroup"

            ' 1. Load the appropriate data set with the addresses
            strSQL = "SELECT [Name],[Address],[City],[Post Code],[Phone Home], [Phone_Home_1], [MeID], [Phone 1], [Phone 2], [Mobile], [Fax], [Email], [Web] FROM [Addresses] WHERE [IntGroupID] = " & CInt(Mid(abrListItem.Key, 5)) & " ORDER BY [Name] ASC"
            mGridAdapter = New System.Data.OleDb.OleDbDataAdapter(strSQL, gstrConString)

            ' The previous data set is disposed and replaced, so each call binds to a fresh one;
            ' mGridAdapter is simply replaced.
            If mGridDataSet Is Nothing Then
                mGridDataSet = New System.Data.DataSet
            Else
                mGridDataSet.Dispose()
                mGridDataSet = New System.Data.DataSet
            End If

            mGridAdapter.Fill(mGridDataSet, "Addresses")
            mlngRecCount = mGridDataSet.Tables(0).Rows.Count

            With GridEX1

                'Adds captions to each grid
                .ClearStructure()
                ' With the old structure cleared, rebinding and RetrieveStructure regenerate the
                ' columns from the query, so the column names used below must match the SELECT
                ' list exactly.
                .SetDataBinding(mGridDataSet, "Addresses")
                .RetrieveStructure()
                .View = Janus.Windows.GridEX.View.CardView
                ' Name becomes the card title, and the captions of Name, Address and City are
                ' hidden so those cards show bare values.
                With .RootTable.Columns("Name")
                    .CardCaption = True
                End With

                With .RootTable.Columns("Name")
                    .CardViewCaptionVisible = False
                End With
                With .RootTable.Columns("Address")
                    .CardViewCaptionVisible = False
                End With
                With .RootTable.Columns("City")
                    .CardViewCaptionVisible = False
                End With
                .RootTable.Columns("Post Code").Caption = "Post Code"
                With .RootTable.Columns("Phone Home")
                    .Caption = "Home 1"
                End With
                With .RootTable.Columns("Phone_Home_1")
                    .Caption = "Home 2"
                End With

                With .RootTable.Columns("Phone 1")
                    .Caption = "Work 1"
                End With
                With .RootTable.Columns("Phone 2")
                    .Caption = "Work 2"
                End With
                ' MeID stays in the bound data but is not shown.
                With .RootTable.Columns("MeID")
                    .Visible = False
                End With
                .CardHeaders = True
                .CollapseCards()
                .EnsureVisible()

            End With

            StatusBar1.Panels(1).Text = mlngRecCount & " Item(s)"
            Me.Text = abrListItem.Text & " - Contacts"
            lblCaption.Text = " " & abrListItem.Text

            ' The clicked item's key is kept on the caption label's Tag.
            lblCaption.Tag = ItemClicked.Key

            imgCornerIcon.Image = imgAddIcon.Image

            ' Enable/disable menu options
            ToolBar.Buttons(0).Enabled = True
            ' Button 8 is enabled here, but DoNotes leaves it unchanged.
            ToolBar.Buttons(2).Enabled = True
            ToolBar.Buttons(4).Enabled = True
            ToolBar.Buttons(8).Enabled = True

            ' Load the appropriate grid settings
            SetGridView(mintAddGridView)

            ' Load the appropriate grid layout
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                ' A saved layout is applied only when SetGridView left the grid in table view; in
                ' card view the setup above stays.
                LoadSavedLayout(GridEX1, "GridMainCon.gxl")
            End If
            ' Reset the cursor
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub
    
    ''' <summary>
    ''' Follows the same flow as DoAddresses for the References table: the list item key minus its
    ''' four-character prefix filters on IntGroupID, Title becomes the card caption and MeID is
    ''' hidden. The binding uses the table name References, and the saved layout file differs.
    ''' </summary>
    Public Sub DoNotes(ByVal ItemClicked As Janus.Windows.ButtonBar.ButtonBarItem)

        ' Called from frmMain when the Notes button is clicked.
        Dim strSQL As String
        Dim objColumn As Janus.Windows.GridEX.GridEXColumn ' Column in grid

        Try

            ' Set cursor to progress to indicate to user that some work may be taking place
            Cursor.Current = Cursors.WaitCursor

            ' Change strDisplayedGroup to 'NotesGroup' to reflects that currently
            ' displayed group is 'Notes'
            strDisplayedGroup = "NotesGroup"

            ' Load the appropriate data set with the references ( the databinding data)
            strSQL = "SELECT [Title],[Date],[Field 1],[Field 2],[Field 3],[Field 4], [MeID] FROM [References] WHERE [IntGroupID] = " & CInt(Mid(abrListItem.Key, 5)) & " ORDER BY [Title] ASC"
            mGridAdapter = New System.Data.OleDb.OleDbDataAdapter(strSQL, gstrConString)

            If mGridDataSet Is Nothing Then
                mGridDataSet = New System.Data.DataSet
            Else
                mGridDataSet.Dispose()
                mGridDataSet = New System.Data.DataSet
            End If

            mGridAdapter.Fill(mGridDataSet, "References")

            mlngRecCount = mGridDataSet.Tables(0).Rows.Count

            'Adds captions to each grid
            With GridEX1
                .SetDataBinding(mGridDataSet, "References")
                .RetrieveStructure()
                .View = Janus.Windows.GridEX.View.CardView
                objColumn = .RootTable.Columns("Title")
                objColumn.CardCaption = True
                objColumn = Nothing
                objColumn = .RootTable.Columns("MeID")
                objColumn.Visible = False

                .CardHeaders = True

                .CollapseCards()
                .EnsureVisible()
            End With

            ' Record count after the fill, shown without the (s) used for contacts.
            StatusBar1.Panels(1).Text = mlngRecCount & " Items"
            Me.Text = abrListItem.Text & " - Notes"
            lblCaption.Text = " " & abrListItem.Text

            lblCaption.Tag = ItemClicked.Key

            ' Enable/disable menu options

            ToolBar.Buttons(0).Enabled = True
            ToolBar.Buttons(2).Enabled = True
            ToolBar.Buttons(4).Enabled = True

            imgCornerIcon.Image = imgNotesIcon.Image
            ' Load the appropriate grid settings
            SetGridView(mintNotesGridView)

            ' Load the appropriate grid layout
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                LoadSavedLayout(GridEX1, "GridMainNot.gxl")
            End If
            ' Reset the cursor
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            HandleException(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Menu entry point for the backup flow.
    ''' </summary>
    Private Sub mnuBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBackup.Click
        BackupDatabase()
    End Sub

    ''' <summary>
    ''' Returns the chosen path when the dialog ends with OK, and an empty string otherwise. If an
    ''' exception is handled, the function ends without a Return and so yields Nothing.
    ''' </summary>
    Private Function GetBackupAsFolderFile() As String
        ' Returns the folder & file name chosen by the user as the Back Up As file
        Dim drCancel As DialogResult
        Dim dlgBackup As SaveFileDialog ' Our standard file dialog

        Try
            dlgBackup = New SaveFileDialog
            With dlgBackup
                .Filter = "FiLO XP Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
                .DefaultExt = ".dat"
                .FileName = "FiLO XP.dat"
                .Title = "Backup As"
            End With

            ' Shown modally with this form as its owner.
            drCancel = dlgBackup.ShowDialog(Me)

            If drCancel = DialogResult.OK Then
                Return dlgBackup.FileName
            Else
                Return ""
            End If

        Catch ex As Exception
            HandleException(ex, True)
        End Try

    End Function
    ''' <summary>
    ''' Asks for a target file, copies the data file there, rebuilds the button bar and reports the
    ''' outcome.
    ''' </summary>
    Private Sub BackupDatabase()

        Dim blnResult As Boolean
        ' Ask for Back Up As file name
        Dim strBackupAs As String
        Dim dtTable As DataTable


        Try

            ' Loops until the user cancels or picks a path that differs from
            ' gobjSettings.DataPath; a match shows a message and reopens the dialog.
            Do
                strBackupAs = GetBackupAsFolderFile()
                ' Both paths are compared with "/" separators, as Mono's dialog returns them.
                Select Case Replace(strBackupAs, "\", "/")
                    Case "" ' User has cancelled
                        Exit Sub

                    Case Replace(gobjSettings.DataPath, "\", "/") ' Check if user is trying to over-write current folder
                        MsgBox("You cannot backup the database to the FiLO XP folder.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

                    Case Else ' Back Up As file is valid folder so jump out of loop
                        Exit Do
                End Select

            Loop

            ' Before copying, the grid is bound to an empty table and the status and caption text
            ' are cleared, so nothing from the old data set stays on display.
            dtTable = New DataTable()
            GridEX1.SetDataBinding(dtTable, "")
            GridEX1.RetrieveStructure()
            StatusBar1.Panels(1).Text = ""
            lblCaption.Text = ""
            ' Backupt the database
            blnResult = CopyDatabase(gobjSettings.DataFileFolder & "\" & gobjSettings.DataFileName, strBackupAs)
            ' The bar is rebuilt whether or not the copy worked.
            AddGroups()
            AddGroupListItems()

            ' Outside the organizer view, the first item of the selected group is passed to
            ' OwnButtonBarItemClickEventHandler and made the selected item; an empty group leaves
            ' the grid empty.
            If CurrentViewIsOrganizer = False Then
                If ButtonBar1.SelectedGroup.Items.Count > 0 Then
                    OwnButtonBarItemClickEventHandler(ButtonBar1.SelectedGroup.Items(0), True)
                    ButtonBar1.SelectedItem = ButtonBar1.SelectedGroup.Items(0)
                End If
            End If

            ' Inform user if the backup was successful
            If blnResult = True Then
                MsgBox("Data file has been backed up.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Else
                MsgBox("Data file could not be backed up. Please try again later.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

            End If


        Catch ex As Exception
            HandleException(ex, True)

        End Try


    End Sub
    ''' <summary>
    ''' File.Copy with overwrite set to True replaces an existing destination file. Any exception,
    ''' such as a missing folder, goes to HandleException and leaves the result False, which
    ''' BackupDatabase turns into the failure message.
    ''' </summary>
    Private Function CopyDatabase(ByVal strSource As String, ByVal strDestination As String) As Boolean
        ' Copies the database to the folder selected by the user, overwriting existing file
        ' if it exists at the specified destination.
        ' Returns True on successful copy, False if not successful
        Try
            ' Set default return value to false
            CopyDatabase = False
            File.Copy(strSource, strDestination, True)
            CopyDatabase = True

        Catch ex As Exception
            HandleException(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Asks for an existing file to restore from and returns its path; the dialog itself checks
    ''' that the file and folder exist.
    ''' </summary>
    Private Function GetRestoreFromFolderFile() As String
        Dim drCancel As DialogResult
        Dim dlgRestore As OpenFileDialog
        Try

            dlgRestore = New OpenFileDialog

            With dlgRestore
                .Filter = "FiLO XP Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
                .FileName = ""
                .DefaultExt = ".dat"
                .Title = "Restore From"
                .CheckFileExists = True
                .CheckPathExists = True
            End With

            drCancel = dlgRestore.ShowDialog(Me)

            If drCancel = DialogResult.OK Then
                ' Only names ending in .dat or .DAT are accepted, so a name ending in .Dat is
                ' refused with a message. On cancel, on refusal or after a handled exception, no
                ' Return runs and the result is Nothing rather than an empty string.
                If dlgRestore.FileName.EndsWith(".dat") = False And dlgRestore.FileName.EndsWith(".DAT") = False Then
                    MsgBox("Unexpected file format. Please try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                Else
                    Return dlgRestore.FileName
                End If
            End If

        Catch ex As Exception
            HandleException(ex, True)

        End Try
    End Function

End Class
