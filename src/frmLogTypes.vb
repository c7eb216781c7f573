' Maintains the list of activity log types stored in the ActivityLog_Types table. On load every
' Desc is read, in ascending order, into the list box, and picking an entry copies its text into
' the text box. Add inserts the trimmed text after checking that it is not empty and not already
' listed, and Delete removes the selected entry unless it is one of three protected defaults. The
' list box mirrors the table and is changed only after the matching database command has run, so
' the duplicate check depends on FillList having loaded it first.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Public Class frmLogTypes
    Inherits System.Windows.Forms.Form

    Private Sub frmLogTypes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is filled once per load, and the add and delete handlers update it in place
        ' rather than reloading it.
        Me.FillList()
    End Sub

    Private Sub frmLogTypes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires whenever the form regains focus, so the cursor always returns to the
        ' text box.
        txtDesc.Focus()
    End Sub

    Private Sub FillList()
        Dim RecordSet As OleDb.OleDbCommand
        Dim Connection As OleDb.OleDbConnection
        Dim Reader As OleDb.OleDbDataReader
        Dim strSQL As String 'SQL to Fill table
        Try
            'Set and open database/connection
            Connection = New OleDbConnection(gstrConString)
            Connection.Open()
            strSQL = "SELECT * " & _
                     "FROM ActivityLog_Types " & _
                     "ORDER BY [Desc] ASC"
            'Set the query
            RecordSet = New OleDbCommand(strSQL, Connection)
            Reader = RecordSet.ExecuteReader()
            Do While Reader.Read = True
                ' Appending an empty string turns a null Desc into an empty entry instead of
                ' failing the loop.
                lstTypes.Items.Add(Reader("Desc") & "")
            Loop
        Catch ex As Exception
            ' A failure stops the fill, and the list keeps whatever rows were already added.
            HandleException(ex, True)
        Finally
            ' The reader is closed before its connection, and each is checked for Nothing because
            ' the failure may have come before it was created.
            If Not Reader Is Nothing Then Reader.Close()
            If Not Connection Is Nothing Then
                If Connection.State = ConnectionState.Open Then
                    Connection.Close()
                End If
            End If
        End Try
    End Sub

    Private Sub lstTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTypes.SelectedIndexChanged
        ' The text of the selected item fills the box, so it is ready to delete or to edit into a
        ' new type.
        txtDesc.Text = lstTypes.Text
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim objCmd As OleDb.OleDbCommand
        Dim objConn As New OleDb.OleDbConnection(gstrConString)
        Dim strSQL As String

        ' The trimmed text is written back, so the duplicate check, the insert and the list all
        ' use the same value, e.g. "  Meeting " becomes "Meeting".
        txtDesc.Text = Trim(txtDesc.Text)
        If txtDesc.Text = "" Then
            MsgBox("Please type a description in the 'New Type' text box to " & _
            "add it to the list.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lstTypes.FindStringExact(txtDesc.Text) <> -1 Then
            MsgBox("The Type already exists. Please consider another description.", MsgBoxStyle.Information)
            Exit Sub
        Else
            Try 'Add type to database
                strSQL = "INSERT INTO [ActivityLog_Types] ([Desc])" & _
                    " VALUES " & _
                    "(?)"
                objConn.Open()
                objCmd = New OleDbCommand(strSQL, objConn)
                ' OleDb parameters are matched by position, so the name is ignored and the value
                ' fills the single "?".
                objCmd.Parameters.AddWithValue("@Desc", txtDesc.Text)
                objCmd.ExecuteNonQuery()
                ' An exception from the insert skips these lines, so the list only gains rows the
                ' database accepted.
                lstTypes.Items.Add(txtDesc.Text)
                txtDesc.Text = ""
            Catch ex As Exception
                HandleException(ex, True)
            Finally
                If Not objCmd Is Nothing Then objCmd.Dispose()
                If Not objConn Is Nothing Then
                    If objConn.State = ConnectionState.Open Then
                        objConn.Close()
                    End If
                End If
            End Try
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objCmd As OleDb.OleDbCommand
        Dim objConn As New OleDb.OleDbConnection(gstrConString)
        Dim strSQL As String
        'Check if an item is selected
        If lstTypes.SelectedIndex < 0 Then
            MsgBox("Please select an item from the list to delete it.", MsgBoxStyle.Information)
            Exit Sub
            'Allow these values to be compared in both upper and lowercase
        ElseIf UCase(lstTypes.Text) = "LOG" Then
            MsgBox("'Log' cannot be deleted. It is one of the default values for new log items.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf UCase(lstTypes.Text) = "PHONE CALL" Then
            MsgBox("'Phone Call' cannot be deleted. It is one of the default values for new log items.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf UCase(lstTypes.Text) = "EMAIL" Then
            MsgBox("'Email' cannot be deleted. It is one of the default values for new log items.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf MsgBox("Are you sure you want to delete the selected item?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        Else 'Delete Type from Database
            Try
                ' The match is on Desc, so every row with that text is removed, not only one.
                strSQL = "DELETE * FROM [ActivityLog_Types] WHERE [Desc] = ?"

                objConn.Open()
                objCmd = New OleDbCommand(strSQL, objConn)
                objCmd.Parameters.AddWithValue("@Desc", lstTypes.Text)
                ' The list entry is removed only after this command succeeds, keeping the list in
                ' step with the table.
                objCmd.ExecuteNonQuery()

                'Remove from list box
                lstTypes.Items.RemoveAt(lstTypes.SelectedIndex)
            Catch ex As Exception
                HandleException(ex, True)
            Finally
                If Not objCmd Is Nothing Then objCmd.Dispose()
                If Not objConn Is Nothing Then
                    If objConn.State = ConnectionState.Open Then
                        objConn.Close()
                        objConn.Dispose()
                    End If
                End If
            End Try
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help file path is gstrPath joined with the HelpProvider namespace, opened at the
        ' "log types" index keyword.
        Help.ShowHelp(Me, gstrPath & Me.HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "log types")
    End Sub
End Class
