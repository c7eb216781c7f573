''' <summary>
''' Shows a modal registration dialog, checks an entered registration number against one computed
''' from the user name, and on a match saves both to the settings database. RegisterProgram shows
''' the form and reports success through blnSuccess, which cmdUnlock_Click sets only after
''' UpdateDatabase succeeds. GetUnlockKey splits the name and passes it to GetSerial, then formats
''' the number it returns as the expected key. Callers set HasNotExpiredYet and FormMainInstance
''' before calling RegisterProgram, because Load reads the first and a successful unlock uses the
''' second.
''' </summary>
Public Class frmRegisterNew
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub

    ''' <summary>
    ''' Kept so that a successful unlock can remove the main form's Register menu item; if it is
    ''' never set, that removal fails inside its empty Catch and the menu stays.
    ''' </summary>
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set

    End Property

#End Region

    ''' <summary>
    ''' Set only after the database update succeeds, and read by RegisterProgram once the dialog has
    ''' closed.
    ''' </summary>
    Dim blnSuccess As Boolean
    Private blnHasNotExpiredYet As Boolean
    Dim frmMainForm As frmMainNew

    ''' <summary>
    ''' Read in Load to choose between the compact registration layout and the expired-trial layout,
    ''' so it must be set before the form is shown.
    ''' </summary>
    Property HasNotExpiredYet() As Boolean
        Get
            Return blnHasNotExpiredYet
        End Get
        Set(ByVal Value As Boolean)
            blnHasNotExpiredYet = Value
        End Set
    End Property

    Private Sub cmdUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnlock.Click
        Try
            Dim strKey As String

            Dim strName As String
            Dim bln As Boolean
            bln = True

            Dim strUnlock As String
            strUnlock = "The registeration number you have entered is not correct. Please try again, entering it in the exact format as given by Example Software."

            ' strName actually holds the trimmed registration number; anything shorter than 11
            ' characters cannot match the NNNN-NN-NNN shape that GetUnlockKey produces.
            strName = Trim(txtUnlockKey.Text)

            If Len(strName) = 0 Then
                MsgBox("Please enter the registeration number.", MsgBoxStyle.Information)
                txtUnlockKey.Text = ""
                txtUnlockKey.Focus()
                Exit Sub
            End If
            If Len(strName) < 11 Then
                MsgBox(strUnlock, MsgBoxStyle.Information)
                txtUnlockKey.Text = ""
                txtUnlockKey.Focus()
                Exit Sub
            End If

            ' GetUnlockKey returns an empty string, after showing its own message, when the name
            ' is blank or one character long, so the comparison below then fails and the mismatch
            ' message follows.
            strKey = GetUnlockKey(txtUserName.Text)

            If strKey <> Trim(txtUnlockKey.Text) Then
                MsgBox(strUnlock, MsgBoxStyle.Information)
                txtUnlockKey.Text = ""
                txtUnlockKey.Focus()
            Else
                ' bln is always True here, so this only tests whether UpdateDatabase reported
                ' success.
                If UpdateDatabase() = bln Then
                    MsgBox("Congratulations!" & vbCrLf & vbCrLf & _
                            "The program has been registered successfully.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    ' Globals and settings change only after both database rows are written, so a
                    ' failed save leaves the in-memory registration state as it was.
                    gstrSerialNo = strKey
                    gstrRegisteredUser = Trim(txtUserName.Text)
                    gobjSettings.RegisteredUser = gstrRegisteredUser
                    blnSuccess = True
                    Try
                        frmMainForm.MM_Help.MenuItems.Remove(frmMainForm.mnuRegister)
                    Catch
                    End Try
                End If

                ' Runs whether or not the save succeeded; RegisterProgram then returns True only
                ' if blnSuccess was set above.
                Close()
            End If
        Catch objExp As Exception
            HandleException(objExp, True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0, the Integer default, when validation fails or an exception is handled. It
    ''' averages the sines of the first name's character codes and the cosines of the surname's,
    ''' rounds each to ten decimals and takes absolute values, adds them to the scaled product id
    ''' and rounds the sum to eight decimals before turning it into an integer.
    ''' </summary>
    Function GetSerial(ByRef gs_firstname As String, ByRef gs_surname As String, ByRef gs_productid As Integer) As Integer
        Dim ai_firstname As Double
        Dim ai_surname As Double
        Dim i_ctr As Integer
        Dim ad_mainno As Double
        Dim as_division As Double
        Dim ai_serialno As Integer
        Try
            ' Ids below 1,000,000,000 are rejected, so a valid id has ten digits.
            If Int(gs_productid) <> gs_productid Or gs_productid < 1000000000 Or gs_productid > 2147483648.0 Then
                Exit Function
            End If
            If gs_firstname = "" Then
                Exit Function
            End If
            If gs_surname = "" Then
                Exit Function
            End If
            For i_ctr = 1 To Len(gs_firstname)
                ai_firstname = Math.Sin(Asc(Mid(gs_firstname, i_ctr, 1))) + ai_firstname
            Next
            ai_firstname = CDbl(Format(ai_firstname / Len(gs_firstname), "0.0000000000"))
            If ai_firstname < 0 Then
                ai_firstname = ai_firstname * -1
            End If
            For i_ctr = 1 To Len(gs_surname)
                ai_surname = Math.Cos(Asc(Mid(gs_surname, i_ctr, 1))) + ai_surname
            Next
            ai_surname = CDbl(Format(ai_surname / Len(gs_surname), "0.0000000000"))
            If ai_surname < 0 Then
                ai_surname = ai_surname * -1
            End If
            ' Divides the id by ten to the power of one less than the length of its formatted
            ' text; a ten-character text gives division by 10^9, which leaves one digit before the
            ' decimal point.
            ad_mainno = gs_productid / (10 ^ (Len(Format(gs_productid, "")) - 1))
            as_division = CDbl(Format(ad_mainno + ai_surname + ai_firstname, "0.00000000"))
            ai_serialno = CInt(as_division * (10 ^ Len(as_division)))
            Return ai_serialno
        Catch objExp As Exception
            HandleException(objExp, True)
        End Try

    End Function
    ''' <summary>
    ''' Fills the name box from the saved settings before the user can edit it.
    ''' </summary>
    Private Sub frmRegisterNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Register FiLO XP"

        Dim c_intDiffInSize As Short = 70

        Dim strMessage As String

        txtUserName.Text = gobjSettings.RegisteredUser
        lnkWeb.Text = "www.examplesoftware.example"
        If HasNotExpiredYet Then
            strMessage = "Please enter the Registration Number to register the program. You can obtain your registeration number by purchasing FiLO XP at our Web site:"
            lblHeading.Text = "Register FiLO XP"

            ' In the not-expired layout, the form shrinks by 70 pixels and the input controls and
            ' buttons move up by the same amount, so their spacing is kept.
            Me.Height -= c_intDiffInSize

            txtUserName.Top -= c_intDiffInSize
            txtUnlockKey.Top -= c_intDiffInSize
            lblYourName.Top -= c_intDiffInSize
            lblRegNo.Top -= c_intDiffInSize

            cmdUnlock.Top -= c_intDiffInSize
            cmdCancel.Top -= c_intDiffInSize
            btnHelp.Top = cmdCancel.Top

            ' Net upward move of 20 pixels, leaving the link below the shortened message.
            lnkWeb.Top = lnkWeb.Top - c_intDiffInSize + 50

            Image1.Visible = False
            Label3.Visible = False

            Label1.Text = strMessage
        Else
            strMessage = "This 60-day evaluation version of FiLO XP has expired. Please contact Example Software (www.examplesoftware.example) to purchase FiLO XP, or for assistance." & vbCrLf & vbCrLf & "You can purchase FiLO XP now by visiting our Web site:"
            Dim strMessagePart2 As String = "Once purchased, you will be given the registration number which you can enter in the 'Registration Number' box below to register the program." & vbCrLf & vbCrLf & "If you have already received the registration number, please enter it in the 'Registration Number' box below and press the 'Register' button."

            Label1.Text = strMessage
            Label3.Text = strMessagePart2

        End If

    End Sub
    ''' <summary>
    ''' Resets the cursor so that a caller's wait cursor is not left over the dialog. Without
    ''' blnSuccess the function ends without a Return and yields False.
    ''' </summary>
    Public Function RegisterProgram() As Boolean
        Dim blnOK As Boolean = True
        Cursor.Current = Cursors.Default
        Me.ShowDialog()
        If blnSuccess = blnOK Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' Uses the trimmed name's first character as the first name and the rest as the surname,
    ''' together with a fixed product id. A positive serial is shown as its first four digits, the
    ''' next two and the last three, so 123456789 becomes "1234-56-789".
    ''' </summary>
    Private Function GetUnlockKey(ByRef strName As String) As String
        Try
            Dim key_serialno As Integer
            Dim s_serialno As String
            Dim ai_firstname As String
            Dim ai_surname As String
            Dim ai_productid As Integer
            GetUnlockKey = ""
            s_serialno = Trim(strName)
            If Len(s_serialno) = 0 Then
                MsgBox("Please enter the firm's name.", MsgBoxStyle.Information)
                Exit Function
            End If
            If Len(s_serialno) < 2 Then
                MsgBox("The firm's name is too short.", MsgBoxStyle.Information)
                Exit Function
            End If
            ' For example, "Acme" gives "A" and "cme".
            ai_firstname = Strings.Left(s_serialno, 1)
            ai_surname = Mid(s_serialno, 2)
            ai_productid = 1679080077
            key_serialno = GetSerial(ai_firstname, ai_surname, ai_productid)
            If key_serialno > 0 Then
                s_serialno = CStr(key_serialno)
                s_serialno = Strings.Left(s_serialno, 4) & "-" & Mid(s_serialno, 5, 2) & "-" & Strings.Right(s_serialno, 3)
                GetUnlockKey = s_serialno
            End If
        Catch objExp As Exception
            HandleException(objExp, True)
        End Try
    End Function

    ''' <summary>
    ''' Replaces two IntSetting rows over one connection by deleting and then inserting each. The
    ''' key goes into Extra of the RegisteredVersion row and the name into Value of the UserName
    ''' row. Returns True only if all four statements run; an exception returns False.
    ''' </summary>
    Private Function UpdateDatabase() As Boolean
        Dim cmdTemp As System.Data.OleDb.OleDbCommand
        Dim conTemp As System.Data.OleDb.OleDbConnection
        Try
            Dim strSQL As String
            UpdateDatabase = False


            strSQL = "DELETE * FROM [IntSetting] WHERE [Name] = 'RegisteredVersion'"

            conTemp = New System.Data.OleDb.OleDbConnection(gstrConString)

            conTemp.Open()
            cmdTemp = New System.Data.OleDb.OleDbCommand(strSQL, conTemp)
            cmdTemp.ExecuteNonQuery()
            cmdTemp.Dispose()

            strSQL = "INSERT INTO [IntSetting] ([Name], [Value],[Extra])" & _
                        " VALUES ('RegisteredVersion', 'YES', ?);"



            cmdTemp = New System.Data.OleDb.OleDbCommand(strSQL, conTemp)
            ' OleDb binds "?" placeholders by position, so the order of the added parameters
            ' matters and their names do not.
            cmdTemp.Parameters.AddWithValue("@Extra", Trim(txtUnlockKey.Text))
            cmdTemp.ExecuteNonQuery()
            cmdTemp.Dispose()

            '*** now update the registeration user name
            strSQL = "DELETE * FROM [IntSetting] WHERE [Name] = 'UserName'"

            cmdTemp = New System.Data.OleDb.OleDbCommand(strSQL, conTemp)
            cmdTemp.ExecuteNonQuery()
            cmdTemp.Dispose()

            strSQL = "INSERT INTO [IntSetting] ([Name], [Value], [Extra], [Extra1]) VALUES ('UserName', ?, '', '')"

            cmdTemp = New System.Data.OleDb.OleDbCommand(strSQL, conTemp)
            cmdTemp.Parameters.AddWithValue("@Value", Trim(txtUserName.Text))
            cmdTemp.ExecuteNonQuery()
            cmdTemp.Dispose()

            UpdateDatabase = True
            Exit Function
        Catch objExp As Exception
            HandleException(objExp, False)
        Finally
            ' Also runs after Exit Function, disposing the last command and closing the connection
            ' if it is still open.
            If Not cmdTemp Is Nothing Then cmdTemp.Dispose()
            If Not conTemp Is Nothing AndAlso conTemp.State = ConnectionState.Open Then
                conTemp.Close()
                conTemp.Dispose()
            End If
        End Try
    End Function

    Private Sub frmRegisterNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        'close the form with "Escape" button
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub lnkWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkWeb.Click
        ' Opens whatever text Load placed in the link.
        OpenWithDesktop(lnkWeb.Text)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file under the application path at the "Registering" keyword in its
        ' index.
        System.Windows.Forms.Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "Registering")
    End Sub
End Class
