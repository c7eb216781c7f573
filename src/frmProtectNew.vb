''' <summary>
''' Dialog that switches the password-protected flag of one IntGroupItem row on or off. The row is
''' picked from the main form's LIElementPassword key, so FormMainInstance must be set before the
''' form loads. On load the row's Protected value is stored, and the labels and options are set so
''' that only the opposite state is offered. The click handler checks the typed password, writes the
''' inverted flag back, flips the list item's Y/N tag to match, and closes the form.
''' </summary>
Public Class frmProtectNew
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Declaration Section"

    ''' <summary>
    ''' Set by Load and negated by cmdProtect_Click, so the click depends on Load having run; it
    ''' stays False when no row is found.
    ''' </summary>
    Dim mblnCurrentPasswordSetting As Boolean               'current protected status of the item
    Dim frmMainForm As frmMainNew                    'form reference
#End Region

#Region "Properties"
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set
    End Property
#End Region

#Region "Control Event Handlers"
    Private Sub frmProtectNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'PURPOSE: This prodedure displays the protected status of the item

        Dim dd As OleDb.OleDbDataAdapter
        Dim rsData As New DataSet
        Dim rowCurrent As DataRow
        Dim strSQL As String

        Try
            ' Mid$ takes the key text from the fifth character onward as the item id; for example,
            ' a key "ABCD42" gives MeID 42. Non-numeric text makes CInt throw, which the Catch
            ' handles.
            strSQL = "SELECT * FROM [IntGroupItem] " & _
                     "WHERE [MeID] = " & CInt(Mid$(frmMainForm.LIElementPassword.Key, 5))

            dd = New OleDb.OleDbDataAdapter(strSQL, gstrConString)
            dd.Fill(rsData)

            ' When no item matches, the status label and options keep their designer defaults.
            If rsData.Tables(0).Rows.Count = 0 Then Exit Sub
            rowCurrent = rsData.Tables(0).Rows(0)

            ' The value is cached here because the UPDATE and the success message both need the
            ' state from before the change.
            mblnCurrentPasswordSetting = rowCurrent.Item("Protected") 'gets the current protected status

            Option1_0.Text = "Protect " & rowCurrent.Item("ItemName")
            Option1_1.Text = "Un-protect " & rowCurrent.Item("ItemName")

            'disables either protection or un-protection deping on the current item status
            If rowCurrent.Item("Protected") = False Then
                lblStatus.Text = "'" & rowCurrent.Item("ItemName") & "' is currently not password protected."
                cmdProtect.Text = "&Protect"
                Option1_0.Checked = True
                Option1_1.Checked = False
                Option1_0.Enabled = True
                Option1_1.Enabled = False
            Else
                lblStatus.Text = "'" & rowCurrent.Item("ItemName") & "' is currently password protected."
                cmdProtect.Text = "&Un-protect"
                Option1_0.Checked = False
                Option1_1.Checked = True
                Option1_0.Enabled = False
                Option1_1.Enabled = True
            End If

        Catch Excp As Exception
            HandleException(Excp, True)

        Finally
            If Not rsData Is Nothing Then rsData.Dispose()
            If Not dd Is Nothing Then dd.Dispose()

        End Try
    End Sub
    Private Sub cmdProtect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProtect.Click
        'PURPOSE: This procedure updates the protected status valued depending if the correct password was
        'entered.

        'Arguments: None
        'Returns: None

        Dim comCommand As OleDb.OleDbCommand
        Dim strSQL As String
        Dim coDataLink As OleDb.OleDbConnection

        Try
            'check if the password is correct
            If gstrSysPassword <> UCase(Trim(txtPassword.Text)) Then
                ' Only the typed text is trimmed and upper-cased, so gstrSysPassword must already
                ' be upper case for a match. Style 48 shows a warning icon.
                MsgBox("The password is invalid. Please try again.", 48)
                Exit Sub
            End If

            ' The negated Boolean becomes the text True or False in the SQL; for example, a
            ' current value of False gives SET [Protected] = True.
            strSQL = "UPDATE [IntGroupItem] " & _
                     "SET [Protected] = " & (mblnCurrentPasswordSetting = False) & " " & _
                     "WHERE [MeID] = " & CInt(Mid$(frmMainForm.LIElementPassword.Key, 5))

            'connect to the database
            coDataLink = New OleDb.OleDbConnection(gstrConString)
            coDataLink.Open()

            comCommand = New OleDb.OleDbCommand(strSQL, coDataLink)
            ' After the update succeeds, the Tag is toggled below, and any value other than "Y"
            ' becomes "Y".
            comCommand.ExecuteNonQuery()

            'checks the current status and changes it
            If frmMainForm.LIElementPassword.Tag = "Y" Then
                frmMainForm.LIElementPassword.Tag = "N"
            Else
                frmMainForm.LIElementPassword.Tag = "Y"
            End If

            ' The message is based on the old setting, so True reports "Un-protected". Style 64
            ' shows an information icon.
            MsgBox("The item has been successfully " & IIf(mblnCurrentPasswordSetting = True, "Un-protected", "Protected") & ".", 64)
        Catch Excp As System.Exception
            HandleException(Excp, True)
        Finally
            If Not comCommand Is Nothing Then comCommand.Dispose()

            If Not coDataLink Is Nothing Then
                ' The connection is closed and disposed only if it actually opened.
                If coDataLink.State = ConnectionState.Open Then
                    coDataLink.Close()
                    coDataLink.Dispose()
                End If
            End If

            ' The form closes here in Finally, which runs after success, after an exception, and
            ' after a wrong password, because Exit Sub still runs this block.
            Me.Close()
        End Try
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help file path is gstrPath joined to the provider's namespace, and it opens at this
        ' keyword in the index.
        Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "protecting address books and notebooks")
    End Sub
    Private Sub frmProtectNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frmProtectNew_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Focus goes to the password box each time the form is activated, so typing starts there.
        txtPassword.Focus()
    End Sub
#End Region

End Class
