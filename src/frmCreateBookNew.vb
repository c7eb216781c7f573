' Lets the user create either an address book or a notebook inside an existing group, then shows
' it in the main form's button bar. Load fills two combo boxes from IntGroup, split by
' IsNotesGroup, and appends each group's ID to its item text after 100 spaces so the ID can be
' read back from the last 20 characters. Create checks the name and the chosen group, then inserts
' an IntGroupItem row whose position is one past the highest position among groups of that kind,
' and keeps that position in mintPosition. AddNewItemInSSListBar then reads that row back by
' position and group ID and adds a button for it, so it must run after a successful insert and
' needs FormMainInstance set first.
Option Explicit On

Imports System.Data.OleDb

Partial Public Class frmCreateBookNew
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Set by whichever insert function ran last and read by AddNewItemInSSListBar to find the row
    ''' just inserted, so the insert must run before the button bar is updated.
    ''' </summary>
    Private mintPosition As Short
    Private frmMainForm As frmMainNew

    ''' <summary>
    ''' The main form whose ButtonBar1 receives the new item. The field is only read in
    ''' AddNewItemInSSListBar, so the caller must set this before the user can press Create.
    ''' </summary>
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set
    End Property

    Private Sub frmCreateBookNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Dim dr As DataRow

        ' One query loads both kinds of group; the IsNotesGroup flag decides which combo each row
        ' goes to. Ordering by name orders both lists.
        Dim strSQL As String = "SELECT IntGroup.MeID, IntGroup.GroupName, IntGroup.IsNotesGroup " & _
                                "FROM IntGroup " & _
                                "ORDER BY IntGroup.GroupName"
        Try
            '****************************************************
            da = New OleDbDataAdapter(strSQL, gstrConString)
            da.Fill(ds)
            '****************************************************
            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr In ds.Tables(0).Rows
                    If dr("IsNotesGroup") = True Then
                        ' The group name, 100 spaces, then the ID, for example "Friends" + spaces
                        ' + "12". Right(text, 20) later gives spaces followed by "12", and Trim
                        ' then CInt yields 12. The padding pushes the ID out of the visible width
                        ' and keeps the name out of those last 20 characters.
                        cboNotebook.Items.Add(dr("GroupName") & Space(100) & CStr(dr("MeID")))
                    Else
                        cboAddressBook.Items.Add(dr("GroupName") & Space(100) & CStr(dr("MeID")))
                    End If
                Next
                ' Preselect the first group of each kind so Create works without the user touching
                ' the combos. With no groups of a kind, the index stays -1 and cmdCreate_Click
                ' reports that.
                If cboAddressBook.Items.Count > 0 Then cboAddressBook.SelectedIndex = 0
                If cboNotebook.Items.Count > 0 Then cboNotebook.SelectedIndex = 0
            End If

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            ' Runs on success and on error. Both objects are released here rather than at the end
            ' of the Try.
            If Not ds Is Nothing Then ds.Dispose()
            If Not da Is Nothing Then da.Dispose()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        Try
            ' Tab index 0 is the address book page; any other index is treated as the notebook
            ' page.
            If TabControl1.SelectedIndex = 0 Then
                '-- Create new Address Book ----------------------------------------------------------------------------------------
                If Me.ValidFileName(Me.txtAddressName.Text) = True Then
                    ' SelectedIndex -1 means either no groups exist or none is chosen; the item
                    ' count tells which message to show.
                    If cboAddressBook.SelectedIndex = -1 Then
                        If cboAddressBook.Items.Count = 0 Then
                            MsgBox("There is no Contacts Group. Please create a Contacts Group frist.", MsgBoxStyle.Information)
                        Else
                            MsgBox("Pleae select a Contacts Group to create the new Address Book in.", MsgBoxStyle.Information)
                        End If
                        Exit Sub
                    End If
                    '************************************************************
                    If Me.InsertAddBookInIntGroupItemTable() = True Then
                        ' The button bar is only updated when the insert reported success. The
                        ' form closes either way once the name is valid.
                        Call Me.AddNewItemInSSListBar(True)
                        MsgBox("A new Address Book '" & Trim(Me.txtAddressName.Text) & "' has been created.", MsgBoxStyle.Information)
                    End If
                    '************************************************************
                    Me.Close()
                    Exit Sub
                End If
            Else
                '-- Create new Notebook -----------------------------------------------------------------------------------------
                If Me.ValidFileName(Me.txtNotebook.Text) = True Then
                    If cboNotebook.SelectedIndex = -1 Then
                        If cboNotebook.Items.Count = 0 Then
                            MsgBox("There is no Notes Group. Please create a Notes Group frist.", MsgBoxStyle.Information)
                        Else
                            MsgBox("Pleae select a Notes Group to create the new Notebook in.", MsgBoxStyle.Information)
                        End If
                        Exit Sub
                    End If
                    '************************************************************
                    If Me.InsertNotebookInIntGroupItemTable() = True Then
                        Call Me.AddNewItemInSSListBar(False)
                        MsgBox("A new Notebook '" & Trim(Me.txtNotebook.Text) & "' has been created.", MsgBoxStyle.Information)
                    End If
                    '************************************************************
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            HandleException(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only checks that the trimmed name is not empty. The error icon is set or cleared on the text
    ''' box of the current tab, not on the box the argument came from.
    ''' </summary>
    Private Function ValidFileName(ByRef FileName As String) As Boolean
        If Len(Trim(FileName)) = 0 Then
            If TabControl1.SelectedIndex = 0 Then
                ErrorProvider1.SetError(Me.txtAddressName, "Please type a name for the new Address Book.")
            Else
                ErrorProvider1.SetError(Me.txtNotebook, "Please type a name for the new Notebook.")
            End If

            Return False
        Else
            If TabControl1.SelectedIndex = 0 Then
                ErrorProvider1.SetError(Me.txtAddressName, "")
            Else
                ErrorProvider1.SetError(Me.txtNotebook, "")
            End If

            Return True
        End If
    End Function

    ''' <summary>
    ''' Works in two steps: find the next free position among all contacts groups, then insert the
    ''' new row with default labels for the nine main fields. Returns True only when the insert ran
    ''' without an exception.
    ''' </summary>
    Private Function InsertAddBookInIntGroupItemTable() As Boolean
        '****************************************************
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection
        Dim da As OleDbDataAdapter
        '****************************************************
        Dim ds As New DataSet
        Dim strSQL As String
        Dim blnRet As Boolean
        '****************************************************
        Try
            blnRet = False
            '-- Get Max Position ----------------
            strSQL = "SELECT Max([IntGroupItem].[Position]) AS [MaxPosition] " & _
                    "FROM [IntGroup] INNER JOIN [IntGroupItem] ON [IntGroup].[MeID] = [IntGroupItem].[GroupID] " & _
                    "WHERE [IntGroup].[IsNotesGroup] = " & CStr(False)
            '**************************************************
            da = New OleDbDataAdapter(strSQL, gstrConString)
            da.Fill(ds)
            '**************************************************
            If ds.Tables(0).Rows.Count > 0 Then
                ' Max over no rows gives one row holding NULL, so the first item of this kind gets
                ' position 1.
                If IsDBNull(ds.Tables(0).Rows(0)("MaxPosition")) = True Then
                    Me.mintPosition = 1
                Else
                    ' For example, if the highest contacts position is 7, the new item gets 8.
                    Me.mintPosition = ds.Tables(0).Rows(0)("MaxPosition") + 1
                End If
            End If

            '-- Insert New Address Book Name ------
            strSQL = "INSERT INTO [IntGroupItem] ([GroupID], [ItemName], [Position], " & _
                               "[MainField1Name], [MainField2Name], [MainField3Name], [MainField4Name], [MainField5Name], " & _
                                "[MainField6Name], [MainField7Name], [MainField8Name], [MainField9Name] ) " & _
                    "VALUES (" & CInt(Trim(Microsoft.VisualBasic.Right(cboAddressBook.Text, 20))) & ", " & _
                            "?, " & Me.mintPosition & ", " & _
                            "'City, State', 'Country', 'Post Code/Zip', " & _
                            "'Tel Home 1', 'Tel Home 2', 'Tel Work 1', 'Tel Work 2', 'Mobile', 'Fax')"
            ' The group ID and position are placed straight into the SQL text, while the name uses
            ' the single ? placeholder. OleDb fills placeholders by order, so the @ItemName label
            ' does not affect matching.
            cn = New OleDbConnection(gstrConString)
            cn.Open()
            cmd = New OleDbCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@ItemName", Trim(Me.txtAddressName.Text))
            cmd.ExecuteNonQuery()

            ' Reached only when ExecuteNonQuery did not throw; an exception leaves this False
            ' after HandleException reports it.
            blnRet = True

        Catch oExcept As Exception
            HandleException(oExcept, False)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
            If Not da Is Nothing Then da.Dispose()
            If Not cmd Is Nothing Then cmd.Dispose()
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                    cn.Dispose()
                End If
            End If
        End Try
        Return (blnRet)
    End Function

    ''' <summary>
    ''' Same two steps as the address book insert, but the maximum position is taken over notes
    ''' groups. The group ID comes from cboNotebook and the defaults are Field 1 to 4, Tel 1, Tel 2
    ''' and three empty labels.
    ''' </summary>
    Private Function InsertNotebookInIntGroupItemTable() As Boolean
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Dim strSQL As String
        Dim blnRet As Boolean

        Try
            blnRet = False
            '-- Get Max Position ----------------
            strSQL = "SELECT Max([IntGroupItem].[Position]) AS [MaxPosition] " & _
                    "FROM [IntGroup] INNER JOIN [IntGroupItem] ON [IntGroup].[MeID] = [IntGroupItem].[GroupID] " & _
                    "WHERE [IntGroup].[IsNotesGroup] = " & CStr(True)
            da = New OleDbDataAdapter(strSQL, gstrConString)
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                If IsDBNull(ds.Tables(0).Rows(0)("MaxPosition")) = True Then
                    Me.mintPosition = 1
                Else
                    Me.mintPosition = ds.Tables(0).Rows(0)("MaxPosition") + 1
                End If
            End If

            '-- Insert New Notebook Name ------
            strSQL = "INSERT INTO [IntGroupItem] ([GroupID], [ItemName], [Position], " & _
                               "[MainField1Name], [MainField2Name], [MainField3Name], [MainField4Name], [MainField5Name], " & _
                               "[MainField6Name], [MainField7Name], [MainField8Name], [MainField9Name] ) " & _
                    "VALUES (" & CInt(Trim(Microsoft.VisualBasic.Right(cboNotebook.Text, 20))) & ", " & _
                            "?, " & Me.mintPosition & ", " & _
                            "'Field 1', 'Field 2', 'Field 3', 'Field 4', " & _
                            "'Tel 1', 'Tel 2', '','','')"
            cn = New OleDbConnection(gstrConString)
            cn.Open()
            cmd = New OleDbCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@ItemName", Trim(Me.txtNotebook.Text))
            cmd.ExecuteNonQuery()

            blnRet = True

        Catch oExcept As Exception
            HandleException(oExcept, True)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
            If Not da Is Nothing Then da.Dispose()
            If Not cmd Is Nothing Then cmd.Dispose()
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                    cn.Dispose()
                End If
            End If
        End Try
        Return (blnRet)
    End Function

    ''' <summary>
    ''' Reads back the row just inserted to get its generated ID and Protected flag. The argument
    ''' only selects which combo supplies the group ID. Whether a notes or contacts button is built
    ''' depends on the IsNotesGroup value in the query result.
    ''' </summary>
    Private Sub AddNewItemInSSListBar(ByRef blnIsAddress As Boolean)
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Dim intGrpId As Integer
        Dim strSQL As String
        Dim sbbItem As New Janus.Windows.ButtonBar.ButtonBarItem

        Try
            If blnIsAddress = True Then
                intGrpId = CInt(Trim(Microsoft.VisualBasic.Right(cboAddressBook.Text, 20)))
            Else
                intGrpId = CInt(Trim(Microsoft.VisualBasic.Right(cboNotebook.Text, 20)))
            End If
            ' Position alone does not identify the row, because positions repeat across the two
            ' kinds of group. Matching on the group ID as well narrows it to the new item.
            strSQL = "SELECT [IntGroupItem].[ItemName], [IntGroupItem].[Position], [IntGroup].[GroupName], " & _
                                "[IntGroupItem].[Protected], [IntGroupItem].[MeID] AS [GroupItemID], " & _
                                "[IntGroup].[MeID] AS [GroupID], [IntGroup].[IsNotesGroup] " & _
                    "FROM [IntGroup] INNER JOIN [IntGroupItem] " & _
                                "ON [IntGroup].[MeID] = [IntGroupItem].[GroupID] " & _
                    "WHERE [IntGroupItem].[Position] = " & Me.mintPosition & " AND [IntGroup].[MeID] = " & intGrpId

            da = New OleDbDataAdapter(strSQL, gstrConString)
            da.Fill(ds)

            ' Reads row 0 directly, so this relies on the insert having produced a matching row.
            ' If no row matches, the exception goes to HandleException.
            If ds.Tables(0).Rows(0)("IsNotesGroup") = True Then
                '-- Add to notebooks Group ----------------
                sbbItem.Text = ds.Tables(0).Rows(0)("ItemName")
                ' Notes items get keys like "NOT-45", and their group is looked up as "NOTGRP"
                ' plus the group ID, for example "NOTGRP12". Image index 1 marks a notebook.
                sbbItem.Key = "NOT-" & ds.Tables(0).Rows(0)("GroupItemID")
                sbbItem.LargeImageIndex = 1
                sbbItem.SmallImageIndex = 1
                ' The Tag is "Y" for protected items and "N" otherwise.
                sbbItem.Tag = IIf(ds.Tables(0).Rows(0)("Protected") = True, "Y", "N")
                frmMainForm.ButtonBar1.Groups("NOTGRP" & (ds.Tables(0).Rows(0)("GroupID"))).Items.Add(sbbItem)
            Else
                '-- Add to contact Group ------------------
                sbbItem.Text = ds.Tables(0).Rows(0)("ItemName")
                ' Contacts items use the "ADD-" key prefix, the "ADDGRP" group prefix and image
                ' index 0.
                sbbItem.Key = "ADD-" & ds.Tables(0).Rows(0)("GroupItemID")
                sbbItem.LargeImageIndex = 0
                sbbItem.SmallImageIndex = 0
                sbbItem.Tag = IIf(ds.Tables(0).Rows(0)("Protected") = True, "Y", "N")
                frmMainForm.ButtonBar1.Groups("ADDGRP" & ds.Tables(0).Rows(0)("GroupID")).Items.Add(sbbItem)
            End If

        Catch oExcept As Exception
            HandleException(oExcept, True)
        Finally
            If Not ds Is Nothing Then ds.Dispose()
            If Not da Is Nothing Then da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every activation and always focuses the address name box, even when the notebook tab
    ''' is showing.
    ''' </summary>
    Private Sub frmCreateBookNew_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.txtAddressName.Focus()
    End Sub

    ''' <summary>
    ''' Moves focus to the name box on the tab the user just clicked.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedTab.Name Is "tabAddBook" Then
            Me.txtAddressName.Focus()
        Else
            Me.txtNotebook.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Pressing Escape does the same as Cancel.
    ''' </summary>
    Private Sub frmCreateBookNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Typing clears any error icon left by ValidFileName for this box.
    ''' </summary>
    Private Sub txtAddressName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddressName.KeyDown
        ErrorProvider1.SetError(Me.txtAddressName, "")
    End Sub

    Private Sub txtAddressName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddressName.TextChanged
        ErrorProvider1.SetError(Me.txtAddressName, "")
    End Sub

    ''' <summary>
    ''' Same clearing for the notebook name box.
    ''' </summary>
    Private Sub txtNotebook_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNotebook.KeyDown
        ErrorProvider1.SetError(Me.txtNotebook, "")
    End Sub

    Private Sub txtNotebook_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotebook.TextChanged
        ErrorProvider1.SetError(Me.txtNotebook, "")

    End Sub

    ''' <summary>
    ''' The help file path is gstrPath followed by the HelpProvider's namespace, and the keyword
    ''' index opens at the topic for the current tab.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        If TabControl1.SelectedIndex = 0 Then
            Help.ShowHelp(Me, modMain.gstrPath & HelpProvider1.HelpNamespace, _
                    HelpNavigator.KeywordIndex, _
                    "Creating a new address book")
        Else
            Help.ShowHelp(Me, modMain.gstrPath & HelpProvider1.HelpNamespace, _
                    HelpNavigator.KeywordIndex, _
                    "Creating a new notebook")

        End If
    End Sub

End Class
