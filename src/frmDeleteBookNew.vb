Option Explicit On 

Imports System.Data.OleDb

Public Class frmDeleteBookNew
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	Private frmMainForm As frmMainNew

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

#End Region

	Public WriteOnly Property FormMainInstance() As frmMainNew
		Set(ByVal Value As frmMainNew)
			frmMainForm = Value
		End Set
	End Property

	Private Sub frmDeleteBookNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Call FillCombos()

	End Sub

	Private Sub frmDeleteBookNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		If e.KeyCode = Keys.Escape Then
			Me.Close()

		End If

	End Sub

	Private Sub FillCombos()
		Dim adDeleteBook As OleDbDataAdapter
		Dim ds As New DataSet
		Dim drMine As DataRow
		Dim strSQLStmt As String
		Try

			' The inner join drops items with no matching group, and ItemName ordering keeps both
			' lists alphabetical.
			strSQLStmt = "SELECT IntGroupItem.MeID, " & _
					"IntGroupItem.ItemName, " & _
			  "IntGroup.IsnotesGroup, " & _
			  "IntGroupItem.GroupID " & _
		  "FROM IntGroup INNER JOIN IntGroupItem ON IntGroup.MeID = IntGroupItem.GroupID " & _
		  "ORDER BY IntGroupItem.ItemName"


			adDeleteBook = New OleDbDataAdapter(strSQLStmt, gstrConString)

			adDeleteBook.Fill(ds)
			If ds.Tables(0).Rows.Count > 0 Then
				For Each drMine In ds.Tables(0).Rows
					' Rows flagged as notes groups fill the notebook list; all others go to the
					' address book list.
					If drMine.Item("IsNotesGroup") = True Then
						' Each entry is the name, 100 spaces, then GroupID, "X" and MeID, so only
						' the name shows in the list while the ids stay in the text. For example,
						' "Work" in group 3 with MeID 17 becomes "Work", 100 spaces, "3X17".
						cboNotebook.Items.Add(drMine.Item("ItemName") & Space(100) & CStr(drMine.Item("GroupID")) & "X" & CStr(drMine.Item("MeID")))
					Else
						cboAddBook.Items.Add(drMine.Item("ItemName") & Space(100) & CStr(drMine.Item("GroupID")) & "X" & CStr(drMine.Item("MeID")))
					End If
				Next drMine

				If cboAddBook.Items.Count > 0 Then
					cboAddBook.SelectedIndex = 0
				End If

				If cboNotebook.Items.Count > 0 Then
					cboNotebook.SelectedIndex = 0
				End If
			End If

		Catch ex As Exception
			HandleException(ex, True)
		Finally
			If Not ds Is Nothing Then ds.Dispose()
			If Not adDeleteBook Is Nothing Then adDeleteBook.Dispose()

		End Try

	End Sub

	Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
		If TabControl1.SelectedTab.Name = "tabAddBook" Then
			If cboAddBook.Items.Count <= 0 Then
				cmdDelete.Enabled = False
			Else
				cmdDelete.Enabled = True
			End If

			cboAddBook.Focus()
		Else
			If cboNotebook.Items.Count <= 0 Then
				cmdDelete.Enabled = False
			Else
				cmdDelete.Enabled = True
			End If

			cboNotebook.Focus()
		End If
	End Sub

	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		Me.Close()

	End Sub

	Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
		Try
			' Tabs are matched by name, so renaming a tab page breaks both this check and the tab
			' click handler.
			If TabControl1.SelectedTab.Name = "tabAddBook" Then
				If cboAddBook.Items.Count = 0 Then
					MsgBox("There is no Address Book to delete.", 64)

					Exit Sub
				Else

					DeleteAddressBook()

				End If
			ElseIf TabControl1.SelectedTab.Name = "tabNotebook" Then
				If cboNotebook.Items.Count = 0 Then
					MsgBox("There is no Notebook to delete.", 64)

					Exit Sub
				Else
					DeleteNotebook()

				End If
			End If

		Catch ex As Exception
			HandleException(ex, True)
		End Try

	End Sub

	Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
		' The topic text must match a keyword in the help file's index.
		Call System.Windows.Forms.Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, _
		"Deleting an address book or notebook")

	End Sub

End Class
