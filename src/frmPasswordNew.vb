''' <summary>
''' Asks for the system password. LoginSucceeded shows the dialog modally and returns True only when
''' the entered text matched.
''' </summary>
Public Class frmPasswordNew
    Dim blnLoginSucceeded As Boolean
    Dim blnCancel As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub


    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        VerifyPassword()
    End Sub

    ' *****************************************************************************
    ' Routine      : VerifyPassword
    ' Descrption   : This routine Executes the password verification by comparing
    '                it with the password that is currently stored in the main form
    ' Parameters   : N.A
    ' Returns      : One
    '                True - If password verification succeeds
    '*****************************************************************************
    Private Function VerifyPassword() As Boolean
        Try
            Const C_GOOD_PASSWORD As Boolean = True
            VerifyPassword = False


            If blnCancel = True Then
                'Just quit if cancel was hitted
                Exit Function
            ElseIf UCase(Trim(txtPassword.Text)) = gstrSysPassword Then
                blnLoginSucceeded = C_GOOD_PASSWORD
                VerifyPassword = True
                ' Setting the result ends ShowDialog while keeping the instance, so
                ' LoginSucceeded can still read the flag.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MsgBox("Invalid Password, please try again!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                txtPassword.Focus()
                ' Home then Shift+End selects the whole entry so the next attempt overwrites it.
                System.Windows.Forms.SendKeys.Send("{Home}+{End}")
            End If
        Catch excep As Exception
            ' Errors are reported here and not rethrown, so the function then returns False.
            HandleException(excep, False)
        End Try
    End Function

    ' *****************************************************************************
    ' Routine      : LoginSucceeded
    ' Descrption   : This routine Executes the formal validation of the password by
    '                displayting the password dialog.
    ' Parameters   : N.A
    ' Returns      : One
    '                True - If the password validation succeeds
    '*****************************************************************************
    Public Function LoginSucceeded() As Boolean
        Const C_GOOD_PASSWORD As Boolean = True
        Try
            '   loginsucceeded is examined only for a True value because frmLogin
            blnLoginSucceeded = False
            Me.ShowDialog()
            ' DialogResult is set to OK only after a match. Escape or closing the window leaves
            ' the result False.
            If blnLoginSucceeded = True Then LoginSucceeded = True : Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch excep As Exception
            HandleException(excep, False)
        End Try
    End Function

    ' *****************************************************************************
    ' Routine      : frmPasswordNew_KeyUp
    ' Descrption   : This routine transfers the focus to the OK button or
    '                to the Cancel button upon hitting the appropriate key
    ' Parameters   : KeyPress event arguments. Specifically, we are intersted in the
    '                number of immediate keys pressed
    ' Returns      : N.A
    '*****************************************************************************
    Private Sub frmPasswordNew_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            ' * TEST IF THERE IS A KEY PRESSED AT KEY UP TIME
            If KeyCode = System.Windows.Forms.Keys.Escape Then
                ' Closing here never sets the success flag, so LoginSucceeded returns False.
                Me.Close()
            ElseIf KeyCode = System.Windows.Forms.Keys.Enter Then
                ' Enter runs the same check as the OK button; the handler ignores both arguments.
                cmdOK_Click(New Object, New System.EventArgs)
            End If
        Catch excep As Exception
            HandleException(excep, False)
        End Try
    End Sub

    ' *****************************************************************************
    ' Routine      : btnHelp_Click
    ' Descrption   : This routine displays the appropriate HTML help file
    ' Parameters   : N.A
    ' Returns      : N.A
    '*****************************************************************************
    Private Sub btnHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHelp.Click
        System.Windows.Forms.Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, System.Windows.Forms.HelpNavigator.KeywordIndex, "Passwords")
    End Sub

End Class
