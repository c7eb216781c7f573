''' <summary>
''' Lets the user set a new password, checking that two entries match and storing the trimmed,
''' upper-cased value as the Password row of the IntSetting table. The OK handler first reads that
''' row only to choose between INSERT and UPDATE, then runs the chosen statement on its own
''' connection. On success it also copies the value into gstrSysPassword. Escape closes the form,
''' and Help opens the help file's keyword index at Passwords.
''' </summary>
Public Class frmSetPasswordNew
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim dsData As New DataSet
        Dim adpData As OleDb.OleDbDataAdapter
        Dim oleConn As OleDb.OleDbConnection
        Dim oleComm As OleDb.OleDbCommand
        Dim strSQL As String

        Try
            ' Blank or whitespace-only input is rejected, and Exit Sub leaves the form open;
            ' Finally still runs but has nothing to clean up.
            If Trim(txtPassword_0.Text) = "" Then
                MsgBox("Please enter a valid password.", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf txtPassword_0.Text <> txtPassword_1.Text Then
                MsgBox("The passwords you typed do not match. Please type the new password in both text boxes.", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation)
                txtPassword_0.Text = ""
                txtPassword_1.Text = ""
                txtPassword_0.Focus()
                Exit Sub
            End If

            strSQL = "SELECT * FROM [IntSetting] WHERE [Name] = 'Password'"
            adpData = New OleDb.OleDbDataAdapter(strSQL, gstrConString)
            adpData.Fill(dsData)

            ' No row means no password has been stored yet, so the row is created; otherwise the
            ' existing value is overwritten.
            If dsData.Tables(0).Rows.Count = 0 Then
                strSQL = "INSERT INTO [IntSetting] ([Name], [Value]) VALUES ('Password', ?)"
            Else
                strSQL = "UPDATE [IntSetting] SET [Value] = ? WHERE [Name] = 'Password'"
            End If

            If Not dsData Is Nothing Then
                dsData.Dispose()
            End If
            If Not adpData Is Nothing Then
                adpData.Dispose()
            End If

            ' Establish a connection.
            oleConn = New OleDb.OleDbConnection(gstrConString)
            oleConn.Open()

            ' Now run the query and store the password in the settings table
            oleComm = New OleDb.OleDbCommand(strSQL, oleConn)
            ' OleDb binds parameters by position, so this single value fills the one ? placeholder
            ' and its name is not used.
            oleComm.Parameters.AddWithValue("@Value", UCase(Trim(txtPassword_0.Text)))
            oleComm.ExecuteNonQuery()

            ' This uses the same normalisation as the stored value, so the global copy matches the
            ' table.
            gstrSysPassword = UCase(Trim(txtPassword_0.Text))

            MsgBox("The password has been changed successfully.", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information)

        Catch ex As Exception
            HandleException(ex, True)

        Finally
            ' Cleanup.
            If Not oleComm Is Nothing Then
                oleComm.Dispose()
            End If

            If Not oleConn Is Nothing Then
                If oleConn.State = ConnectionState.Open Then
                    oleConn.Close()
                    oleConn.Dispose()
                End If
            End If
        End Try

        ' The form closes after success and after a handled exception, but not after a validation
        ' failure.
        Me.Close()
    End Sub

    Private Sub frmSetPasswordNew_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        System.Windows.Forms.Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, System.Windows.Forms.HelpNavigator.KeywordIndex, "Passwords")
    End Sub

End Class
