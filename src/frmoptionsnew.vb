' Lets the user view and edit the application options held in the shared gobjSettings object, and
' also serves as a prompt for the data file location. On load, GetSettings copies each setting
' into its control. On Save, the form either writes everything back through SaveSettings, which
' persists and then re-reads the settings, or, in data-path mode, sets only DataPath.
' mstrDatabasePath holds the path as loaded, upper-cased, so Save can spot a change; a change
' needs a restart, and accepting it raises the CloseProgram flag for the caller to read.
' GetDataPathFromUser switches the form into data-path mode, strips most tab pages and shows the
' form modally.
Imports System.IO

Public Class frmOptionsNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Snapshot of the data path taken at load, trimmed and upper-cased, so cmdSave can compare it
    ''' with the edited text regardless of case or surrounding spaces.
    ''' </summary>
    Dim mstrDatabasePath As String
    ''' <summary>
    ''' Becomes True only when the user accepts the restart prompt after changing the data path;
    ''' callers read it through CloseProgram after the dialog returns.
    ''' </summary>
    Dim mblnCloseProgram As Boolean
    Private mstrSoundFilePath As String
    ''' <summary>
    ''' Data-path mode flag. When True, Load skips filling the controls and cmdSave stores only
    ''' DataPath.
    ''' </summary>
    Private mblnGetDataPath_Critical As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property GetDataPath_Critical() As Boolean
        Get
            Return mblnGetDataPath_Critical
        End Get
        Set(ByVal Value As Boolean)
            mblnGetDataPath_Critical = Value
        End Set
    End Property

    Public Property CloseProgram() As Boolean
        Get
            Return mblnCloseProgram
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' In data-path mode the settings are not loaded, so every control keeps its designer default
    ''' and mstrDatabasePath stays unset.
    ''' </summary>
    Private Sub frmOptionsNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Label2.Text = "Data file location.  It should normally be the folder where FiLO XP is installed."

            'Get the settings
            If mblnGetDataPath_Critical = False Then
                Call GetSettings()
                mstrDatabasePath = UCase(Trim(txtPath.Text))
            End If

            ' The "ask from within" box is only usable while the startup password option is on;
            ' chkAskPassword_CheckedChanged keeps the same rule after load.
            If chkAskPassword.Checked = True Then
                chkAskPasswordFromWithin.Enabled = True
            Else
                chkAskPasswordFromWithin.Enabled = False
            End If

        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub

    Private Sub frmOptionsNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a .dat file, or any file, that must already exist. The chosen name is
    ''' written into txtPath.
    ''' </summary>
    Private Sub cmdDotBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDotBrowse.Click
        Dim sFile As String, dlgOpenFile As OpenFileDialog, lngDialogResult As Integer

        Try

            dlgOpenFile = New OpenFileDialog

            OpenFileDialog1.FileName = ""
            dlgOpenFile.Filter = " Data Files (*.dat)|*.dat| All Files (*.*)|*.*"
            dlgOpenFile.FileName = ""
            dlgOpenFile.DefaultExt = ".dat"
            dlgOpenFile.CheckFileExists = True
            dlgOpenFile.CheckPathExists = True

            lngDialogResult = dlgOpenFile.ShowDialog()

            If lngDialogResult = DialogResult.OK Then
                sFile = dlgOpenFile.FileName
            End If

            If sFile <> "" Then
                ' The leading space is harmless because every reader of txtPath trims it first.
                txtPath.Text = " " & sFile
            End If
        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim blnGetDataPathFromUser As Boolean

        Try

            blnGetDataPathFromUser = True

            ' blnGetDataPathFromUser is always True, so this branch runs exactly when the form is
            ' in data-path mode.
            If mblnGetDataPath_Critical = blnGetDataPathFromUser Then
                'Trying to save database path
                If Trim(txtPath.Text) <> "" Then
                    ' Only the in-memory setting is set here; SaveSettings is not called, so the
                    ' other options are not written.
                    gobjSettings.DataPath = Trim(txtPath.Text)
                Else
                    gobjSettings.DataPath = ""
                End If
            Else
                ' Example: a path loaded as "c:\filo\data.dat" and edited to " C:\FILO\DATA.DAT"
                ' compares equal after UCase and Trim, so the settings are saved without any
                ' restart prompt.
                If mstrDatabasePath <> UCase(Trim(txtPath.Text)) Then
                    ' On Cancel nothing is saved, yet the code below still closes the form with
                    ' DialogResult.OK.
                    If MsgBox("Database location has been changed. To allow new settings to take effect, you must restart FiLO XP." & vbCrLf & vbCrLf & "Press OK to close FiLO XP now, or Cancel to discard  the changes you have made.", MsgBoxStyle.OKCancel + MsgBoxStyle.Information) <> MsgBoxResult.Cancel Then
                        Call SaveSettings()
                        mblnCloseProgram = True
                    End If
                Else
                    Call SaveSettings()
                End If
            End If
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts only the digits 0 to 9, Backspace and comma. Any other key is swallowed by setting
    ''' Handled. For example, "a" (code 97) lies above "9" (code 57) and is not Backspace or comma,
    ''' so it is blocked.
    ''' </summary>
    Private Sub txtAlternateNetworkPrefix_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlternateNetworkPrefix.KeyPress
        Dim iKeyCode As Short = Asc(e.KeyChar)

        If (iKeyCode < Asc(CStr(0)) Or iKeyCode > Asc(CType(9, String))) And iKeyCode <> System.Windows.Forms.Keys.Back And iKeyCode <> Asc(",") Then
            iKeyCode = 0
        End If

        If iKeyCode = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtAltNetName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAltNetName.TextChanged

    End Sub

    Private Sub txtAlternateNetworkPrefix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlternateNetworkPrefix.TextChanged

    End Sub



    ''' <summary>
    ''' Copies each gobjSettings value into its control. If any assignment throws, the handler stops
    ''' the copy, and the controls after that point keep their defaults.
    ''' </summary>
    Private Sub GetSettings()
        Try

            With gobjSettings
                txtDialingPrefix.Text = .DialingPrefix
                txtWithholdingPrefix.Text = .WithholdingPrefix
                txtAlternateNetworkPrefix.Text = .AlternateNetworkPrefix
                txtAltNetName.Text = .AlternateNetworkName
                optWindowsDialer.Checked = .UseWindowsDialer
                txtCountry.Text = .NativeCountry

                ' LogPhoneCalls is stored as the text "True" or "False". Any other value leaves
                ' the checkbox in its designer state.
                If .LogPhoneCalls = "True" Then
                    chkCallLoggging.Checked = True
                End If

                chkEmailLogging.Checked = .LogEmails
                chkAskBeforeLogging.Checked = .AskIfLogPhoneCallsAndEmails


                txtPath.Text = .DataPath
                txtCompanyName.Text = .RegisteredCompany
                txtUserName.Text = .RegisteredUser
                chkAskPassword.Checked = .AskPasswordAtStartUp
                chkAskPasswordFromWithin.Checked = .AskPasswordFromWithin

                ' WorkWeekDays is a 7-character mask from Monday to Sunday, where "1" means a work
                ' day. A shorter string makes Chars throw, which ends the copy.
                chkMon.Checked = IIf(.WorkWeekDays.Chars(0) = "1", True, False)
                chkTue.Checked = IIf(.WorkWeekDays.Chars(1) = "1", True, False)
                chkWed.Checked = IIf(.WorkWeekDays.Chars(2) = "1", True, False)
                chkThu.Checked = IIf(.WorkWeekDays.Chars(3) = "1", True, False)
                chkFri.Checked = IIf(.WorkWeekDays.Chars(4) = "1", True, False)
                chkSat.Checked = IIf(.WorkWeekDays.Chars(5) = "1", True, False)
                chkSun.Checked = IIf(.WorkWeekDays.Chars(6) = "1", True, False)

                cboFirstWeekDay.SelectedIndex = .FirstDayOfWeek

                ' The stored value holds only a time such as "9:00 AM", so it is joined to a fixed
                ' date to build a DateTime for the picker. The date part is ignored.
                jccStartTime.Value = CDate("12/12/2000 " & .DayStartTime)
                jccEndTime.Value = CDate("12/12/2000 " & .DayEndTime)
                cboAppointmentInterval.SelectedIndex = .AppointmentInterval

                chkCompressWeekendDays.Checked = .CompressWeekendDays
                chkShowClocks.Checked = .ShowTimeAsClocks

                chkShowOrganizerAtStartup.Checked = .ShowOrganizerAtStartup
                cboOrganizerView.SelectedIndex = .StartUpOrganizerView

            End With
        Catch ex As Exception
            HandleException(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every control back into gobjSettings, then calls its SaveSettings and ReadSettings so
    ''' the stored values are persisted and reloaded before the form closes.
    ''' </summary>
    Private Sub SaveSettings()
        Dim strLastCheckedWorkWeekDay As String

        Try

            With gobjSettings
                If Trim(txtDialingPrefix.Text) <> "" Then
                    .DialingPrefix = Trim(txtDialingPrefix.Text)
                Else
                    .DialingPrefix = ""
                End If

                If Trim(txtAlternateNetworkPrefix.Text) <> "" Then
                    .AlternateNetworkPrefix = Trim(txtAlternateNetworkPrefix.Text)
                Else
                    .AlternateNetworkPrefix = ""
                End If

                If Trim(txtWithholdingPrefix.Text) <> "" Then
                    .WithholdingPrefix = Trim(txtWithholdingPrefix.Text)
                Else
                    .WithholdingPrefix = ""
                End If

                If Trim(txtAltNetName.Text) <> "" Then
                    .AlternateNetworkName = Trim(txtAltNetName.Text)
                Else
                    .AlternateNetworkName = ""
                End If

                .UseWindowsDialer = IIf(optWindowsDialer.Checked = True, True, False)

                If Trim(txtPath.Text) <> "" Then
                    .DataPath = Trim(txtPath.Text)
                Else
                    .DataPath = ""
                End If

                If chkCallLoggging.CheckState = 1 Then
                    .LogPhoneCalls = "True"
                Else
                    .LogPhoneCalls = "False"
                End If

                .AskIfLogPhoneCallsAndEmails = chkAskBeforeLogging.Checked

                .LogEmails = chkEmailLogging.Checked

                .WithholdingPrefix = Trim(txtWithholdingPrefix.Text)

                .RegisteredUser = Trim(txtUserName.Text)
                .RegisteredCompany = Trim(txtCompanyName.Text)
                ' The global copy of the user name is updated as well, so other code that reads
                ' gstrRegisteredUser sees the new name.
                gstrRegisteredUser = Trim(txtUserName.Text)

                .AskPasswordAtStartUp = chkAskPassword.Checked
                .AskPasswordFromWithin = chkAskPasswordFromWithin.Checked

                ' Builds the Monday-to-Sunday mask that GetSettings reads. For example, Monday to
                ' Friday checked gives "1111100".
                strLastCheckedWorkWeekDay = ""
                strLastCheckedWorkWeekDay &= IIf(chkMon.Checked = True, "1", "0")
                strLastCheckedWorkWeekDay &= IIf(chkTue.Checked = True, "1", "0")
                strLastCheckedWorkWeekDay &= IIf(chkWed.Checked = True, "1", "0")
                strLastCheckedWorkWeekDay &= IIf(chkThu.Checked = True, "1", "0")
                strLastCheckedWorkWeekDay &= IIf(chkFri.Checked = True, "1", "0")
                strLastCheckedWorkWeekDay &= IIf(chkSat.Checked = True, "1", "0")
                strLastCheckedWorkWeekDay &= IIf(chkSun.Checked = True, "1", "0")

                ' At least one work day must remain, so a mask with no days checked is saved as
                ' Monday only.
                If strLastCheckedWorkWeekDay = "0000000" Then
                    strLastCheckedWorkWeekDay = "1000000"
                End If

                .WorkWeekDays = strLastCheckedWorkWeekDay

                .FirstDayOfWeek = cboFirstWeekDay.SelectedIndex
                ' Saved in the "h:mm tt" format, for example "9:00 AM", which GetSettings parses
                ' back by adding its fixed date.
                .DayStartTime = Format(jccStartTime.Value, "h:mm tt")
                .DayEndTime = Format(jccEndTime.Value, "h:mm tt")
                .AppointmentInterval = cboAppointmentInterval.SelectedIndex

                .CompressWeekendDays = chkCompressWeekendDays.Checked
                .ShowTimeAsClocks = chkShowClocks.Checked

                .ShowOrganizerAtStartup = chkShowOrganizerAtStartup.Checked
                .StartUpOrganizerView = cboOrganizerView.SelectedIndex

                .NativeCountry = Trim(txtCountry.Text)

                .SaveSettings()
                .ReadSettings()
            End With

            Me.Close()
        Catch ex As Exception
            HandleException(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Puts the form into data-path mode, shows it modally and returns True only if Dir finds the
    ''' DataPath set during the dialog. Returns False when Dir finds nothing or an exception is
    ''' handled.
    ''' </summary>
    Public Function GetDataPathFromUser() As Boolean
        Try

            GetDataPathFromUser = False

            mblnGetDataPath_Critical = True
            ' Pages are disposed from the highest index down, so each removal leaves the lower
            ' indices still pointing at the intended pages. Only the page at original index 3,
            ' plus any beyond index 4, remains.
            With Me.TabMain
                .TabPages.Item(4).Dispose()
                .TabPages.Item(2).Dispose()
                .TabPages.Item(1).Dispose()
                .TabPages.Item(0).Dispose()
            End With
            Me.ShowDialog()

            If Dir(gobjSettings.DataPath) <> "" Then
                GetDataPathFromUser = True
            End If
        Catch ex As Exception
            HandleException(ex, False)
        End Try

    End Function


    ''' <summary>
    ''' When no system password exists, ticking the box is undone and a message is shown. Setting
    ''' Checked to False raises this event again, and that nested call disables
    ''' chkAskPasswordFromWithin before the outer call exits.
    ''' </summary>
    Private Sub chkAskPassword_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAskPassword.CheckedChanged
        Dim blnTrue As Boolean 'dependent on the check value before it got checked

        blnTrue = True

        With chkAskPassword
            If .Checked = blnTrue And gstrSysPassword = "" Then
                .Checked = False
                MsgBox("Please create a password before you check this check box. " & vbCrLf & vbCrLf & "Select 'Set Password' on the 'Tools|Advanced Tools' menu to create a new password.", MsgBoxStyle.Information)
                Exit Sub
            End If
        End With
        If chkAskPassword.Checked = True Then
            chkAskPasswordFromWithin.Enabled = True
        Else
            chkAskPasswordFromWithin.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same no-password rule to the second checkbox. Unchecking it raises this event
    ''' again, but the nested call does nothing further.
    ''' </summary>
    Private Sub chkAskPasswordWithinFilo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAskPasswordFromWithin.CheckedChanged
        Dim blnTrue As Boolean 'dependent on the check value before it got checked

        blnTrue = True

        With chkAskPasswordFromWithin
            If .Checked = blnTrue And gstrSysPassword = "" Then
                .Checked = False
                MsgBox("Please create a password before you check this check box. " & vbCrLf & vbCrLf & "Select 'Set Password' on the 'Tools|Advanced Tools' menu to create a new password.", MsgBoxStyle.Information)
                Exit Sub
            End If
        End With
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    ''' <summary>
    ''' Opens the help file, found under gstrPath, at the keyword-index entry for the selected tab.
    ''' A tab whose name is not listed opens no help.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim strCurrentPage As String
        strCurrentPage = Me.TabMain.SelectedTab.Name
        If strCurrentPage = "tabDialing" Then
            Help.ShowHelp(Me, gstrPath & Me.HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "dialing out")
        ElseIf strCurrentPage = "tabDataFile" Then
            Help.ShowHelp(Me, gstrPath & Me.HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "data file location")
        ElseIf strCurrentPage = "tabUserInfo" Then
            Help.ShowHelp(Me, gstrPath & Me.HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "user information")
        ElseIf strCurrentPage = "tabSecurity" Then
            Help.ShowHelp(Me, gstrPath & Me.HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "security")
        ElseIf strCurrentPage = "tabOrganizer" Then
            Help.ShowHelp(Me, gstrPath & Me.HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "organizer")
        End If
    End Sub
End Class
