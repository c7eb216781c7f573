' Lets the user delete an address book or a notebook. On load, every group item is read together
' with its group and placed in one of two combos according to the group's notes flag. Each entry
' hides its ids after the name as "GroupID X MeID". The Delete button routes the selected tab's
' combo to DeleteBook. DeleteBook removes the rows from three tables over one connection and then
' updates the main form's button bar and grid, so FormMainInstance must be set before any delete.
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

	''' <summary>
	''' DeleteBook dereferences this main form without a null check, so the caller must assign it
	''' before the user can delete.
	''' </summary>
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
					' Rows from notes groups feed the notebook tab, and all other rows feed the
					' address book tab.
					If drMine.Item("IsNotesGroup") = True Then
						' The 100 spaces push the ids out of the visible width. For "Work" in
						' group 3 with MeID 17, the text is "Work", 100 spaces, then "3X17".
						' DeleteBook later reads the ids from the last 20 characters.
						cboNotebook.Items.Add(drMine.Item("ItemName") & Space(100) & CStr(drMine.Item("GroupID")) & "X" & CStr(drMine.Item("MeID")))
					Else
						cboAddBook.Items.Add(drMine.Item("ItemName") & Space(100) & CStr(drMine.Item("GroupID")) & "X" & CStr(drMine.Item("MeID")))
					End If
				Next drMine

				' Preselecting the first entry gives DeleteBook a non-empty combo text to parse.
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

	''' <summary>
	''' Delete is enabled only while the visible tab's combo has entries.
	''' </summary>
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
			' A tab with any other name leaves the click doing nothing.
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

	Private Sub DeleteAddressBook()
		DeleteBook(cboAddBook, "Addresses", "ADD", "address book")
	End Sub

	Private Sub DeleteNotebook()
		DeleteBook(cboNotebook, "References", "NOT", "notebook")
	End Sub

	''' <summary>
	''' Deletes the book chosen in the combo, with its records and extra-field definitions, and
	''' removes its item from the main window's button bar.
	''' </summary>
	Private Sub DeleteBook(ByVal cboBook As ComboBox, ByVal strTable As String, ByVal strPrefix As String, ByVal strKind As String)
		Dim conData As New OleDbConnection(gstrConString)
		Dim cmdData As OleDbCommand
		' For the example "Work…3X17", the last 20 characters trim to "3X17", which gives
		' strGroupID "3" and intMeID 17. Combined ids longer than 20 characters would break this
		' parse.
		Dim strIDs As String = Trim(Strings.Right(cboBook.Text, 20))
		Dim strGroupID As String = Strings.Left(strIDs, InStr(strIDs, "X") - 1)
		Dim intMeID As Integer = CInt(Mid(strIDs, InStr(strIDs, "X") + 1))
		Dim strSQL As String
		Dim grpBook As Janus.Windows.ButtonBar.ButtonBarGroup

		' Dropping the 20 id characters and trimming leaves the name. DefaultButton2 makes No the
		' default answer.
		If MsgBox("Are you sure you want to permanently delete the " & strKind & " '" & Trim(Strings.Left(cboBook.Text, Len(cboBook.Text) - 20)) & "' and everything in it?", _
		  MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub

		Try
			conData.Open()
			' The book's records go first, then its extra-field definitions, then the item itself.
			' Every statement binds intMeID because OleDb matches "?" by position, not by
			' parameter name.
			For Each strSQL In New String() {"DELETE * FROM [" & strTable & "] WHERE [IntGroupID] = ?", _
			  "DELETE * FROM [ExtraFieldMetaData] WHERE [IntGroupItemID] = ?", _
			  "DELETE * FROM [IntGroupItem] WHERE [MeID] = ?"}
				cmdData = New OleDbCommand(strSQL, conData)
				cmdData.Parameters.AddWithValue("MeID", intMeID)
				cmdData.ExecuteNonQuery()
				cmdData.Dispose()
			Next

			' Button bar keys are prefix + "GRP" + group id for the group and prefix + "-" + MeID
			' for its item. These are the same strings used to test the caption tag below.
			grpBook = frmMainForm.ButtonBar1.Groups(strPrefix & "GRP" & strGroupID)
			grpBook.Items.Remove(grpBook.Items(strPrefix & "-" & intMeID))
			' The grid must not go on showing the deleted book: the first book of its group opens, or
			' the grid is emptied when the group has none left.
			If Trim(frmMainForm.lblCaption.Tag) = strPrefix & "-" & intMeID Then
				If grpBook.Items.Count > 0 Then
					frmMainForm.ButtonBar1.SelectedItem = grpBook.Items(0)
					frmMainForm.OwnButtonBarItemClickEventHandler(grpBook.Items(0), True)
				Else
					frmMainForm.GridEX1.SetDataBinding(New DataTable, "")
					frmMainForm.lblCaption.Text = ""
					frmMainForm.Text = ""
				End If
			End If

			' This removes the deleted entry, then reselects the first remaining one or disables
			' Delete when the combo is empty.
			cboBook.Items.Remove(cboBook.SelectedItem)
			If cboBook.Items.Count > 0 Then
				cboBook.SelectedIndex = 0
			Else
				cmdDelete.Enabled = False
			End If
		Catch ex As Exception
			HandleException(ex, True)
		Finally
			' Close runs only if Open succeeded, and disposal always follows.
			If conData.State = ConnectionState.Open Then conData.Close()
			conData.Dispose()
		End Try
	End Sub

	Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
		' The help file path is the application path joined to the provider's namespace, opened at
		' a keyword in the index.
		Call System.Windows.Forms.Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, _
		"Deleting an address book or notebook")

	End Sub

End Class
