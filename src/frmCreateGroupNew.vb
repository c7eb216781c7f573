' Lets the user create a named group of one of two kinds (Address or Notes), store it in the
' IntGroup table and add a matching group to the main form's button bar. A Create click trims the
' name, checks it is non-empty, checks IntGroup for a group of the same name and kind, inserts the
' row and then reads it back to build the button bar group. The main form must be passed in
' through FormMainInstance before Create is clicked, because the button bar step goes through that
' reference.
Imports System.Data.OleDb

Public Class frmCreateGroupNew

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Private Member Variables"

    ''' <summary>
    ''' Set only through FormMainInstance and used only when the new group is added to the main
    ''' form's button bar.
    ''' </summary>
    Private frmMainForm As frmMainNew

#End Region

#Region "Private Member Variables"

    ''' <summary>
    ''' Filled by AddToGroupTable with "Address" or "Notes" and read afterwards by the confirmation
    ''' message.
    ''' </summary>
    Private mstrWhichGroup As String

#End Region

#Region "Property..."

    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set
    End Property

#End Region

#Region "Private Procedures..."

    Private Sub frmCreateGroupNew_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtGroupName.Focus()
    End Sub

    Private Sub frmCreateGroupNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click

        Try

            ' Trimmed text is written back so the check, insert and lookup all use the same name.
            txtGroupName.Text = Trim(txtGroupName.Text)
            ' The order matters: the button bar lookup finds the group by name and kind, so it
            ' only works after the insert has succeeded.
            If ValidGroupName(txtGroupName.Text) = True Then
                If AddToGroupTable() = True Then

                    'Add a button for the new group in the button bar.
                    AddNewGroupInButtonBar()

                    MsgBox("A new " & mstrWhichGroup & " Group '" & Trim(txtGroupName.Text) & "' has been created.", MsgBoxStyle.Information)
                    Me.Close()

                End If
            End If

        Catch Exp As Exception

            HandleException(Exp, True)

        End Try

    End Sub

    ''' <summary>
    ''' Returns False, shows an error icon beside the textbox and sets gstrGeneral when the name is
    ''' empty or only spaces; GroupName is not changed.
    ''' </summary>
    Private Function ValidGroupName(ByRef GroupName As String) As Boolean

        Try

            ' Preset to False so that the early exit, or an exception handled below, gives False.
            ValidGroupName = False

            If Len(Trim(GroupName)) = 0 Then
                gstrGeneral = "Please enter a valid name for the new Group."
                ErrorProvider1.SetError(txtGroupName, "Please enter a name for the new group.")
                Exit Function
            End If

            ValidGroupName = True

        Catch exp As Exception

            HandleException(exp, True)

        Finally


        End Try

    End Function

    ''' <summary>
    ''' Returns True only after the INSERT runs. It returns False if the name already exists for the
    ''' chosen kind, or if any step throws.
    ''' </summary>
    Private Function AddToGroupTable() As Boolean

        Dim strSQL As Object
        Dim lngGroupID As Short
        Dim odaGroup As OleDbDataAdapter
        Dim ocmCommand As OleDbCommand
        Dim odsGroup As New DataSet
        Dim ocnToDb As OleDbConnection

        Try

            AddToGroupTable = False

            'Write the SQL query to check if the group already exists.
            If Option1.Checked = True Then
                'Contact Group
                strSQL = "SELECT [GroupName] FROM [IntGroup] WHERE [IntGroup].[GroupName] = ? AND [IntGroup].[IsNotesGroup] = " & False
                mstrWhichGroup = "Address"
            Else
                'Notes Group
                strSQL = "SELECT [GroupName] FROM [IntGroup] WHERE [IntGroup].[GroupName] = ? AND [IntGroup].[IsNotesGroup] = " & True
                mstrWhichGroup = "Notes"
            End If
            ' OleDb binds "?" placeholders by position, so the "@GroupName" label below has no
            ' effect on matching.
            odaGroup = New OleDbDataAdapter(CStr(strSQL), gstrConString)
            odaGroup.SelectCommand.Parameters.AddWithValue("@GroupName", txtGroupName.Text)
            'Connect to the database.
            odaGroup.Fill(odsGroup)
            'See if any rows exist.
            If odsGroup.Tables(0).Rows.Count > 0 Then
                MsgBox("The name already exists. Please enter a new name.", MsgBoxStyle.Exclamation)
                ErrorProvider1.SetError(txtGroupName, "Please choose another name for the new group.")
                odsGroup.Dispose()
                odaGroup.Dispose()
                AddToGroupTable = False
                Exit Function
            Else
                'continue.
            End If

            'Releases the memory occupied by the dataset object.
            If Not (odsGroup Is Nothing) Then
                odsGroup.Dispose()
            End If

            'Releases the memory occupied bye the OleDbDataAdapter object.
            If Not (odaGroup Is Nothing) Then
                odaGroup.Dispose()
            End If

            'Code to insert the name into the database.

            'First get the position number for the new Group.
            'create a data adapter.
            strSQL = "SELECT [MeID] FROM [IntGroup]"
            odaGroup = New OleDbDataAdapter(CStr(strSQL), gstrConString)
            odaGroup.Fill(odsGroup)
            'Position number: lngGroup will contain the number of rows + 1
            lngGroupID = CShort(odsGroup.Tables(0).Rows.Count + 1)

            'Releases the memory occupied by the dataset object.
            If Not (odsGroup Is Nothing) Then
                odsGroup.Dispose()
            End If

            'Releases the memory occupied bye the OleDbDataAdapter object.
            If Not (odaGroup Is Nothing) Then
                odaGroup.Dispose()
            End If

            'SQL 
            strSQL = "INSERT INTO [IntGroup] ([GroupName], [IsNotesGroup], [PositionGroup]) " & _
                        "VALUES (?, " & Option2.Checked & ", " & lngGroupID & ")"

            ' Each data adapter opens and closes its own connection, but the INSERT needs this one
            ' opened explicitly.
            ocnToDb = New OleDbConnection(gstrConString)
            ocnToDb.Open()

            ocmCommand = New OleDbCommand(CStr(strSQL), ocnToDb)
            ocmCommand.Parameters.AddWithValue("@GroupName", txtGroupName.Text)
            ocmCommand.ExecuteNonQuery()

            AddToGroupTable = True

        Catch Exp As Exception

            HandleException(Exp, True)

        Finally

            ' Runs on success, duplicate exit and exception alike; the connection is closed and
            ' disposed only if it is still open.
            If Not (ocmCommand Is Nothing) Then
                ocmCommand.Dispose()
            End If

            If Not (ocnToDb Is Nothing) Then
                If ocnToDb.State = ConnectionState.Open Then
                    ocnToDb.Close()
                    ocnToDb.Dispose()
                End If
            End If

        End Try

    End Function

    ''' <summary>
    ''' Reads the inserted row back to get its MeID and builds the group key from it, "NOTGRP" for
    ''' Notes and "ADDGRP" for Address; a Notes group with MeID 12 gets key "NOTGRP12". If no row is
    ''' found, nothing is added.
    ''' </summary>
    Private Sub AddNewGroupInButtonBar()

        Dim strSQL As String
        Dim odaGroup As OleDbDataAdapter
        Dim odsGroup As New DataSet
        Dim bbgGroup As New Janus.Windows.ButtonBar.ButtonBarGroup

        Try

            strSQL = "SELECT [MeID], [GroupName], [IsNotesGroup] FROM [IntGroup] WHERE [GroupName] = ? AND [IsNotesGroup] = " & Option2.Checked

            odaGroup = New OleDbDataAdapter(strSQL, gstrConString)
            odaGroup.SelectCommand.Parameters.AddWithValue("@GroupName", txtGroupName.Text)
            odaGroup.Fill(odsGroup)

            If odsGroup.Tables(0).Rows.Count > 0 Then
                ' Only the first matching row is used.
                If odsGroup.Tables(0).Rows(0).Item("IsNotesGroup") = True Then
                    bbgGroup.Text = CStr(odsGroup.Tables(0).Rows(0).Item("GroupName"))
                    bbgGroup.Key = "NOTGRP" & CStr(odsGroup.Tables(0).Rows(0).Item("MeID"))
                    'Add the new Group in the Office Bar.
                    frmMainForm.ButtonBar1.Groups.Add(bbgGroup)
                Else
                    bbgGroup.Text = CStr(odsGroup.Tables(0).Rows(0).Item("GroupName"))
                    bbgGroup.Key = "ADDGRP" & CStr(odsGroup.Tables(0).Rows(0).Item("MeID"))
                    'Add the new Group in the Office Bar.
                    frmMainForm.ButtonBar1.Groups.Add(bbgGroup)
                End If
            End If


        Catch Exp As Exception

            HandleException(Exp, True)

        Finally

            If Not (odsGroup Is Nothing) Then
                odsGroup.Dispose()
            End If

            If Not (odaGroup Is Nothing) Then
                odaGroup.Dispose()
            End If

        End Try

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        ' Opens the help file at gstrPath plus the provider's namespace, at the keyword index
        ' entry for creating a notes group.
        Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "creating a new notes group")


    End Sub

#End Region

End Class
