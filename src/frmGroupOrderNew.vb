' Lets the user reorder the address and notes groups stored in the IntGroup table and save the new
' order. On load, ReadGroups copies the rows, sorted by PositionGroup, into the 1-based arrGroups
' array, and FillListView shows them, tagging each item with its array index and MeID. The up and
' down buttons swap an entry with its neighbour in the array, shift both positions by one, redraw
' the list and set blnChanged. While that flag is set, the cancel handler, also run from Closing,
' asks whether to save and then updates PositionGroup for every entry.
Option Strict On
Option Explicit On 

Imports System.Data.OleDb

Public Class frmGroupOrderNew

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Reference to the main form
    Private frmMainForm As frmMainNew
    'set the main form reference
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set
    End Property
    ''' <summary>
    ''' One row of IntGroup as held in memory; GroupPosition is the value written back to
    ''' PositionGroup when the order is saved.
    ''' </summary>
    Private Structure udtGroups
        Dim GroupName As String
        Dim GroupMeID As Integer
        Dim GroupPosition As Short
        Dim ArrayIndex As Short
        Dim IsNotesGroup As Boolean
    End Structure
    ''' <summary>
    ''' Used from index 1 upward, so index 0 is never filled and UBound equals the number of groups
    ''' loaded.
    ''' </summary>
    Dim arrGroups() As udtGroups
    ''' <summary>
    ''' Set by either move button and read by the cancel and Closing handlers to decide whether to
    ''' offer a save.
    ''' </summary>
    Private blnChanged As Boolean

    ''' <summary>
    ''' Grows arrGroups by one slot, keeping existing entries, and returns the new upper bound as
    ''' the next index to fill.
    ''' </summary>
    Public Function FindFreeIndex() As Short
        Dim sngSize As Short
        sngSize = CShort(UBound(arrGroups))
        
        ReDim Preserve arrGroups(sngSize + 1)
        ReDim Preserve arrGroups(sngSize + 1)
        
        FindFreeIndex = CShort(UBound(arrGroups))
        
    End Function
    ''' <summary>
    ''' Loads every IntGroup row into arrGroups in PositionGroup order, starting at index 1, and
    ''' relies on the Load handler having already sized the array to two slots.
    ''' </summary>
    Private Sub ReadGroups()

        Dim dtaGroups As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim i As Integer
        Dim sngCounter As Short
        Dim intLastRecord As Integer
        Dim strSQL As String

        Try

            strSQL = "SELECT * FROM [IntGroup] ORDER BY [PositionGroup]"

            dtaGroups = New OleDb.OleDbDataAdapter(strSQL, gstrConString)
            dtaGroups.Fill(ds)

            sngCounter = 1

            ' With no rows the array shrinks to a single unused slot, so UBound is 0 and
            ' FillListView adds nothing.
            If ds.Tables(0).Rows.Count = 0 Then
                ReDim arrGroups(0)
                Exit Sub
            Else
                intLastRecord = ds.Tables(0).Rows.Count - 1
                For i = 0 To intLastRecord
                    'Load the info from the recordset to the isemet array
                    arrGroups(sngCounter).ArrayIndex = sngCounter
                    arrGroups(sngCounter).GroupMeID = CInt(ds.Tables(0).Rows(i)("MeID"))
                    arrGroups(sngCounter).GroupName = CStr(ds.Tables(0).Rows(i)("GroupName"))
                    arrGroups(sngCounter).GroupPosition = CShort(ds.Tables(0).Rows(i)("PositionGroup"))
                    arrGroups(sngCounter).IsNotesGroup = CBool(ds.Tables(0).Rows(i)("IsNotesGroup"))
                    ' The array is grown only between rows, so three rows end with UBound 3 and no
                    ' empty trailing slot.
                    If i <> intLastRecord Then
                        sngCounter = FindFreeIndex
                    End If
                Next
            End If

        Catch x As Exception
            HandleException(x, True)
        Finally
            'Close the recordset
            ds.Dispose()
            dtaGroups.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the list from arrGroups, keeping list order equal to array order so the index in
    ''' each tag matches the item's position plus one.
    ''' </summary>
    Private Sub FillListView()
        Dim i As Short
        Dim lstItem As ListViewItem

        Try
            ' Clear removes the columns too, which is why they are added again on every refill.
            LView.Clear()
            'Setup the columns
            LView.Columns.Add("Group", 100, HorizontalAlignment.Left)
            LView.Columns.Add("Type", LView.Width() - 100 - 5, HorizontalAlignment.Left)

            'Add the items in the associations array to the listform
            For i = 1 To CShort(UBound(arrGroups))
                lstItem = New ListViewItem
                lstItem.Text = arrGroups(i).GroupName
                ' For example, the third entry with MeID 17 gets the tag "3X17"; the move handlers
                ' read back the part before the X.
                lstItem.Tag = CStr(i) & "X" & CStr(arrGroups(i).GroupMeID)
                If arrGroups(i).IsNotesGroup = True Then
                    lstItem.ImageIndex = 1
                    lstItem.SubItems.Add("Notes Group")
                Else
                    lstItem.ImageIndex = 0
                    lstItem.SubItems.Add("Addresses Group")
                End If
                'Display this item
                LView.Items.Add(lstItem)
            Next
        Catch ex As Exception
            HandleException(ex, True)
        End Try


    End Sub
    ''' <summary>
    ''' Swaps the selected group with the one below it; with nothing selected, SelectedItems(0)
    ''' throws and the error goes to HandleException.
    ''' </summary>
    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        Dim SeparaPos As Integer
        Dim GroupIDTAG As Integer
        Dim SubscriptionGroupID As Short
        Dim tmpGroup As udtGroups

        Try
            SeparaPos = InStr(CStr(LView.SelectedItems(0).Tag), "X")
            GroupIDTAG = LView.SelectedItems(0).Index
            SubscriptionGroupID = CShort(Strings.Left(CStr(LView.SelectedItems(0).Tag), SeparaPos - 1))
            ' Array indexes run from 1 to the item count, so an index equal to Items.Count is the
            ' bottom entry and cannot move down.
            If SubscriptionGroupID = LView.Items.Count Then
                Exit Sub
            End If
            'Keep a copy of the requested group
            tmpGroup = arrGroups(SubscriptionGroupID)
            'here write the new position =old position+1
            tmpGroup.GroupPosition = CShort(tmpGroup.GroupPosition + 1)
            'pick the next group and set its position =old-1
            arrGroups(SubscriptionGroupID) = arrGroups(SubscriptionGroupID + 1)
            ' For positions 4 and 5 at indexes 2 and 3, index 2 now holds the lower group with
            ' position 4 and index 3 receives the moved group with position 5.
            arrGroups(SubscriptionGroupID).GroupPosition = CShort(arrGroups(SubscriptionGroupID).GroupPosition - 1)
            'set the next group (tmpgroup)=the original group with new position value
            arrGroups(SubscriptionGroupID + 1) = tmpGroup
            'refill the listview
            FillListView()
            ' The moved group is now one row lower, so that row is reselected, letting repeated
            ' clicks keep moving the same group.
            LView.Items(GroupIDTAG + 1).Selected = True

            blnChanged = True
        Catch ex As Exception
            HandleException(ex, True)
        End Try


    End Sub

    ''' <summary>
    ''' Mirror of cmdDown_Click, swapping the selected group with the one above it.
    ''' </summary>
    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        Dim SeparaPos As Integer
        Dim GroupIDTAG As Integer
        Dim SubscriptionGroupID As Short
        Dim tmpGroup As udtGroups

        Try
            SeparaPos = InStr(CStr(LView.SelectedItems(0).Tag), "X")
            GroupIDTAG = LView.SelectedItems(0).Index
            SubscriptionGroupID = CShort(Strings.Left(CStr(LView.SelectedItems(0).Tag), SeparaPos - 1))
            ' Index 1 is the first entry in the array, so the top group cannot move up.
            If SubscriptionGroupID = 1 Then
                Exit Sub
            End If
            'Keep a copy of the requested group
            tmpGroup = arrGroups(SubscriptionGroupID)
            'here write the new position =old position-1
            tmpGroup.GroupPosition = CShort(tmpGroup.GroupPosition - 1)
            'pick the above group and set its position =old+1
            arrGroups(SubscriptionGroupID) = arrGroups(SubscriptionGroupID - 1)
            arrGroups(SubscriptionGroupID).GroupPosition = CShort(arrGroups(SubscriptionGroupID).GroupPosition + 1)
            'set the above group (tmpgroup)=the original group with new position value
            arrGroups(SubscriptionGroupID - 1) = tmpGroup
            'refill the listview
            FillListView()
            ' Reselects the moved group in its new row, one above the row selected before.
            LView.Items(GroupIDTAG - 1).Selected = True

            blnChanged = True
        Catch ex As Exception
            HandleException(ex, True)
        End Try

    End Sub


    ''' <summary>
    ''' Offers to save the new order; it is called both by the button and by the Closing handler.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim sngCounter As Short
        Dim strSQL As String
        Dim cmdGroups As OleDb.OleDbCommand
        Dim dtaGroups As OleDb.OleDbConnection
        Try

            sngCounter = CShort(UBound(arrGroups))

            If blnChanged = True Then
                ' Cleared before asking, so a later call from Closing does not ask again, whether
                ' or not the user chose to save.
                blnChanged = False
                strSQL = "Do you want to save the chnages?"
                If MsgBox(strSQL, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    dtaGroups = New OleDb.OleDbConnection(gstrConString)
                    dtaGroups.Open()
                    For sngCounter = 1 To CShort(UBound(arrGroups))
                        ' OleDb matches ? placeholders by position, so the parameters must be
                        ' added in the same order as they appear here.
                        strSQL = "UPDATE [IntGroup] SET [PositionGroup] = ? WHERE [MeID] = ?"
                        cmdGroups = New OleDb.OleDbCommand(strSQL, dtaGroups)
                        cmdGroups.Parameters.AddWithValue("@PositionGroup", arrGroups(sngCounter).GroupPosition)
                        cmdGroups.Parameters.AddWithValue("@MeID", arrGroups(sngCounter).GroupMeID)
                        cmdGroups.ExecuteNonQuery()
                        cmdGroups.Dispose()
                    Next sngCounter
                    Cursor.Current = Cursors.Default

                    MsgBox("Please restart FiLO XP for the changes to take effect.", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If Not cmdGroups Is Nothing Then
                cmdGroups.Dispose()
            End If
            If Not dtaGroups Is Nothing AndAlso dtaGroups.State = ConnectionState.Open Then
                dtaGroups.Close()
                dtaGroups.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The array is sized to two slots before ReadGroups so that index 1 exists for the first row.
    ''' </summary>
    Private Sub frmGroupOrderNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ReDim arrGroups(1)
        ReadGroups()
        FillListView()
        ' With no groups the move buttons would only raise errors, so they are disabled.
        If LView.Items.Count = 0 Then
            cmdUp.Enabled = False
            cmdDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Closing with unsaved moves runs the same save prompt as the cancel button.
    ''' </summary>
    Private Sub frmGroupOrderNew_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If blnChanged = True Then
            cmdCancel_Click(cmdCancel, New System.EventArgs)
        End If
    End Sub

    Private Sub frmGroupOrderNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the help file under gstrPath at the keyword index entry for ordering groups.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        System.Windows.Forms.Help.ShowHelp(Me, gstrPath & Me.HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "Ordering groups")

    End Sub
End Class
