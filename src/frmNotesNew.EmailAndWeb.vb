' Handles the email and web buttons of the notes form by handing the address to OpenWithDesktop.
' An email can then be logged, depending on two settings.
Option Strict Off
Option Explicit On

Partial Public Class frmNotesNew
    Inherits System.Windows.Forms.Form

    'Log Item variables

    Private Sub btnEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        If Trim(txtEmail.Text) <> "" Then
            OpenWithDesktop("mailto:" & txtEmail.Text)
            'Check if the user wants to log Phone Calls and Emails
            If gobjSettings.LogEmails Then
                ' When asking is enabled, answering No skips only the logging; the mail client has
                ' already been opened.
                If gobjSettings.AskIfLogPhoneCallsAndEmails Then
                    If MessageBox.Show("Would you like to log this email?", "Log Email", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
                ' The log call receives the record ID and address.
                If LogThisEmail(False, lngRecordID, txtEmail.Text) = False Then
                    MessageBox.Show("The call could not be logged.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub btnWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWeb.Click
        If (Trim(txtWeb.Text) <> "") And (Trim(txtWeb.Text) <> "http://") Then
            OpenWithDesktop(txtWeb.Text)
        End If
    End Sub

End Class
