''' <summary>
''' Deletes rows from the IntGroup table, with groups flagged IsNotesGroup and the rest on separate
''' tabs, each with its own combo. Load fills both combos and then runs the tab handler so Delete is
''' enabled only when the open tab's combo has entries. Each combo item carries its group ID after a
''' run of spaces, which the delete handler slices back out. FormMainInstance must be set first,
''' because deleting reads and updates the main form's ButtonBar1.
''' </summary>
Public Class frmDeleteGroupNew
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Stays Nothing until FormMainInstance is set, and cmdDelete_Click dereferences it.
    ''' </summary>
    Dim frmMainForm As frmMainNew

    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set
    End Property

    Private Sub frmDeleteGroupNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillCombos()
        ' Sets the Delete button for the first tab shown, since the handler otherwise runs only on
        ' tab clicks or changes.
        TabControl1_Click(Me, System.EventArgs.Empty)
    End Sub

    Private Sub FillCombos()

        Dim dcmdGroups              As OleDb.OleDbDataAdapter
        Dim dsGroups                As New DataSet
        Dim dr                      As DataRow
        Dim strSQL                  As String

        Try
            strSQL = "SELECT [IntGroup].[MeID], [IntGroup].[GroupName], [IntGroup].[IsnotesGroup] " & _
            "FROM [IntGroup] " & _
            "ORDER BY [IntGroup].[GroupName]"

            dcmdGroups = New OleDb.OleDbDataAdapter(strSQL, gstrConString)
            dcmdGroups.Fill(dsGroups)

            If dsGroups.Tables(0).Rows.Count > 0 Then
                For Each dr In dsGroups.Tables(0).Rows
                    If dr("IsNotesGroup") = True Then
                        ' Items are the name, 100 spaces, then MeID; cmdDelete_Click reads the ID
                        ' from the last 20 characters, which works while an ID has at most 20
                        ' digits.
                        cboNotesGroup.Items.Add(dr("GroupName") & Space(100) & CStr(dr.Item("MeID")))
                    Else
                        cboAddGroup.Items.Add(dr("GroupName") & Space(100) & CStr(dr.Item("MeID")))
                    End If
                Next
                If cboAddGroup.Items.Count > 0 Then
                    cboAddGroup.SelectedIndex = 0
                End If
                If cboNotesGroup.Items.Count > 0 Then
                    cboNotesGroup.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If Not dsGroups Is Nothing Then
                dsGroups.Dispose()
            End If
            If Not dcmdGroups Is Nothing Then
                dcmdGroups.Dispose()
            End If
        End Try
    End Sub

    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click, TabControl1.SelectedIndexChanged
        ' Tabs are matched by control name, so renaming a tab page leaves the button state
        ' untouched.
        If TabControl1.SelectedTab.Name = "tabAddGroup" Then
            If cboAddGroup.Items.Count <= 0 Then
                Me.cmdDelete.Enabled = False
            Else
                Me.cmdDelete.Enabled = True
            End If
        ElseIf TabControl1.SelectedTab.Name = "tabNoteGroup" Then
            If cboNotesGroup.Items.Count <= 0 Then
                Me.cmdDelete.Enabled = False
            Else
                Me.cmdDelete.Enabled = True
            End If
        End If

    End Sub

    Private Sub frmDeleteGroupNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the group chosen on the open tab. A group that still holds books is kept, so no book
    ''' is lost with it.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim cboGroup As ComboBox = cboAddGroup
        Dim strKey As String = "ADDGRP"
        Dim intMeID As Integer
        Dim strName As String
        Dim conData As New OleDb.OleDbConnection(gstrConString)
        Dim cmdData As OleDb.OleDbCommand

        ' The prefix plus the ID forms the ButtonBar1 group key, for example NOTGRP7 on the notes
        ' tab.
        If TabControl1.SelectedTab Is tabNoteGroup Then
            cboGroup = cboNotesGroup
            strKey = "NOTGRP"
        End If
        If cboGroup.SelectedIndex < 0 Then Exit Sub
        ' For "Fiction" plus 100 spaces plus "42", the last 20 characters are 18 spaces and "42",
        ' giving 42, and the first length minus 20 characters trim to "Fiction".
        intMeID = CInt(Trim(Strings.Right(cboGroup.Text, 20)))
        strName = Trim(Strings.Left(cboGroup.Text, Len(cboGroup.Text) - 20))

        Try
            ' Whether the group still holds books is judged from the main form's bar, not from the
            ' database.
            If frmMainForm.ButtonBar1.Groups(strKey & intMeID).Items.Count > 0 Then
                MsgBox("The group '" & strName & "' still holds books. Please delete them or move them to another group first.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If MsgBox("Are you sure you want to delete the group '" & strName & "'?", _
              MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub

            conData.Open()
            ' OleDb binds ? parameters by position, so the parameter name only labels it.
            cmdData = New OleDb.OleDbCommand("DELETE * FROM [IntGroup] WHERE [MeID] = ?", conData)
            cmdData.Parameters.AddWithValue("MeID", intMeID)
            cmdData.ExecuteNonQuery()
            cmdData.Dispose()

            ' The row is deleted before the bar and combo change, so a failed delete leaves both
            ' still showing the group.
            frmMainForm.ButtonBar1.Groups.Remove(frmMainForm.ButtonBar1.Groups(strKey & intMeID))
            cboGroup.Items.Remove(cboGroup.SelectedItem)
            If cboGroup.Items.Count > 0 Then
                cboGroup.SelectedIndex = 0
            Else
                cmdDelete.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex, True)
        Finally
            ' Also runs on the early Exit Sub returns, before the connection was ever opened.
            If conData.State = ConnectionState.Open Then conData.Close()
            conData.Dispose()
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file under gstrPath at the keyword index entry for deleting groups.
        System.Windows.Forms.Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, System.Windows.Forms.HelpNavigator.KeywordIndex, "Deleting groups")
    End Sub


End Class
