''' <summary>
''' Modal text prompt. ShowInputBox sets the message and the window title, using default text for
''' either one when it is empty, and blocks until the dialog closes. Callers may fill txtInput
''' beforehand and read it afterwards. Cancel closes with DialogResult.Cancel, while OK closes with
''' DialogResult.OK only if the trimmed entry is not empty.
''' </summary>
Public Class frmInputBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub ShowInputBox(ByVal strMyText As String, ByVal strMessage As String)

        If strMessage <> "" Then
            lblMessage.Text = strMessage
        Else
            lblMessage.Text = "Please enter a value in the text box below."
        End If

        If strMyText <> "" Then
            Me.Text = strMyText
        Else
            Me.Text = "Input Value"
        End If

        Me.ShowDialog()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The trimmed text is written back into the box, so callers read the entry without
        ' surrounding spaces.
        txtInput.Text = Trim(txtInput.Text)

        If txtInput.Text = "" Then
            MessageBox.Show("Please enter a new name.", "FiLO XP", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

End Class
