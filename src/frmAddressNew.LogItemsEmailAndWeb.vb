' Handles activity-log items and the email and web buttons of the address form.
' FillGridFilterCombo puts a fixed "Show All" entry first, followed by each activity type's
' description in ascending order. AddNewLogItem opens the log screen modally and then refreshes
' the grid, using the combo's current text as the filter. The email button opens a mailto link
' and, depending on the settings, logs the email against the current record. The web button opens
' the typed address.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Security.Principal
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports DDIALLib
Imports Microsoft.Win32


Partial Public Class frmAddressNew
    Inherits System.Windows.Forms.Form


#Region "Log Items"

    Private Sub FillGridFilterCombo()

        ' Fill the combo box that allows the user to filter the log items
        ' displayed in the grid.

        Dim objCommand As System.Data.OleDb.OleDbCommand
        Dim objConnection As System.Data.OleDb.OleDbConnection
        Dim objDataReader As System.Data.OleDb.OleDbDataReader
        Dim strSQL As String

        ' This is added before the try block, so "Show All" stays in the combo even when the query
        ' fails.
        cboGridFilter.Items.Add("Show All")

        Try

            ' Create & open connection object
            objConnection = New System.Data.OleDb.OleDbConnection(gstrConString)
            objConnection.Open()

            strSQL = "SELECT * FROM ActivityLog_Types ORDER BY [Desc] ASC"

            objCommand = New System.Data.OleDb.OleDbCommand(strSQL, objConnection)
            objDataReader = objCommand.ExecuteReader()

            ' Loop through data reader
            While objDataReader.Read()
                ' Concatenating an empty string turns a database null into an empty entry instead
                ' of raising an error.
                cboGridFilter.Items.Add(objDataReader("Desc") & "")
            End While

            ' Index 0 is "Show All" because it was added before any row was read.
            cboGridFilter.SelectedIndex = 0

        Catch excError As Exception

            HandleException(excError, True)
        Finally
            If Not objDataReader Is Nothing Then
                objDataReader.Close()
            End If
            If Not objConnection Is Nothing Then
                If objConnection.State = ConnectionState.Open Then
                    objConnection.Close()
                    objConnection.Dispose()
                End If
            End If
        End Try

    End Sub

    Private Sub AddNewLogItem()

        ' Show new log screen and log new item

        Dim frmNew As New frmLog

        Try
            Cursor = Cursors.WaitCursor

            frmNew.ParentAddressForm = Me
            frmNew.ShowWhat = "Contact"
            frmNew.NewRecord = True
            ' ShowDialog blocks until the log screen closes, so the grid refresh below runs only
            ' after that.
            frmNew.ShowDialog()
            frmNew.Dispose()

            ' Show items in grid
            ShowLog(cboGridFilter.Text)

        Catch excError As Exception

            HandleException(excError, False)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Email & Web"

    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click

        If Trim(txtEmail.Text) <> "" Then
            OpenWithDesktop("mailto:" & txtEmail.Text)

            ' Log email
            '--------------------------------------------------------------------------
            If gobjSettings.LogEmails Then

                ' Determine if the user wishes to log this email
                If gobjSettings.AskIfLogPhoneCallsAndEmails Then
                    If MessageBox.Show("Would you like to log this email?", "Log Email", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        ' Answering No leaves the mail client open and skips only the logging.
                        Exit Sub
                    End If
                End If

                ' A False result from LogThisEmail only shows a warning, because the mailto link
                ' has already been opened.
                If Not LogThisEmail(True, lngRecordID, txtEmail.Text) Then
                    MessageBox.Show("The email could not be logged.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            Exit Sub
        End If

    End Sub

    Private Sub btnWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeb.Click

        If Trim(txtWeb.Text) <> "" And Trim(txtWeb.Text) <> "http://" Then
            OpenWithDesktop(txtWeb.Text)
            Exit Sub
        End If


    End Sub

#End Region


End Class
