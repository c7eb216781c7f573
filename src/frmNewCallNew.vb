' A dialog that dials a phone number and can log the call when it closes. The number is chosen or
' typed in a combo box and may get a withholding prefix, an alternate-network prefix or both. It
' is dialed through either the Windows dialer or a DDialCtl, as the shared gobjSettings decides.
' The caller sets DialWhat, DialWho, IsContact and MeID, then calls ShowForm to show the form
' modally. Every dial button and menu item goes through DialNumber, which sets a flag. The Closing
' handler reads that flag to decide whether to ask about the call and write a log row through
' LogThisPhoneCall.
Imports VB = Microsoft.VisualBasic
Imports DDIALLib

Public Class frmNewCallNew
    Inherits System.Windows.Forms.Form

#Region "Private Variables"
    Private mstrDialWhat As String
    Private mstrDialWho As String
    Private mblnIsContact As Boolean
    ''' <summary>
    ''' Written as the ParentID of the log row; IsContact picks which activity log table receives
    ''' it.
    ''' </summary>
    Private mIntMeID As Integer
    ''' <summary>
    ''' Set once DialNumber gets past its empty-number check, even if the dial then fails, and never
    ''' cleared, so any dial attempt makes closing offer to log.
    ''' </summary>
    Private mblnDialled As Boolean
#End Region

#Region " Public Interface "

    Public Property DialWhat() As String
        Get
            Return mstrDialWhat
        End Get
        Set(ByVal Value As String)
            mstrDialWhat = Value
        End Set
    End Property

    Public Property DialWho() As String
        Get
            Return mstrDialWho
        End Get
        Set(ByVal Value As String)
            mstrDialWho = Value
        End Set
    End Property

    Public Property IsContact() As Boolean
        Get
            Return mblnIsContact
        End Get
        Set(ByVal Value As Boolean)
            mblnIsContact = Value
        End Set
    End Property

    Public Property MeID() As Integer
        Get
            Return mIntMeID
        End Get
        Set(ByVal Value As Integer)
            mIntMeID = Value
        End Set
    End Property

#End Region

#Region "Form Events"

    Private Sub frmNewCallNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Logs only when a dial was attempted and LogPhoneCalls is on. Answering No or a failed insert
    ''' never sets e.Cancel, so the form still closes.
    ''' </summary>
    Private Sub frmNewCallNew_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If mblnDialled Then
            If gobjSettings.LogPhoneCalls Then
                If gobjSettings.AskIfLogPhoneCallsAndEmails Then
                    If MessageBox.Show("Would you like to log this telephone call?", "Log Phone Call", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If

                If Not LogThisPhoneCall() Then
                    MessageBox.Show("The call could not be logged.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

#End Region

#Region "Public Methods"

    Public Sub ShowForm()
        Try
            ' VB string comparison treats Nothing as "", so an unset DialWhat selects the first
            ' list entry if there is one. Otherwise the text is placed in the combo even when it
            ' is not a list item.
            If mstrDialWhat = "" Then
                If cmbNumber.Items.Count > 0 Then cmbNumber.SelectedIndex = 0
            Else
                cmbNumber.Text = mstrDialWhat
            End If

            ShowDialog()

        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub

    Private Sub cmdProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdProperties.Click

        ' Created before the blank check, so it exists even when only the message is shown; the
        ' Finally block drops the reference.
        Dim lobjDDial As New DDialCtl
        Try
            If Trim(cmbNumber.Text) = "" Then
                MsgBox("Please enter a telephone number first.", MsgBoxStyle.Information)
            Else
                lobjDDial.DialPropertiesNumber(cmbNumber.Text)
            End If

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If Not lobjDDial Is Nothing Then lobjDDial = Nothing
        End Try
    End Sub

    Private Sub cmdDial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDial.Click
        ' The extra parentheses pass a temporary copy, so the ByRef trim inside DialNumber cannot
        ' write back into the combo's Text property.
        DialNumber((cmbNumber.Text))

    End Sub

    Private Sub cmdOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdOptions.Click

        '*** I suppose we could build this menu when the form loads but I think
        '*** it's better to build it now in case the Network name has been changed
        '*** since the form was first loaded.
        If VB.Trim(gobjSettings.AlternateNetworkPrefix) = "" Then
            ' A blank alternate prefix hides both alternate-network items. The items are rebuilt
            ' on each click, so a network name changed in settings shows up without reopening the
            ' form.
            mnuAltNet.Visible = False
            mnuWithholdAltNet.Visible = False
        Else
            If mnuAltNet.Visible = False Then
                mnuAltNet.Visible = True
                mnuWithholdAltNet.Visible = True
            End If

            Dim lstrName As String
            If gobjSettings.AlternateNetworkName = "" Then
                lstrName = "alternative network"
            Else
                lstrName = gobjSettings.AlternateNetworkName
            End If
            mnuAltNet.Text = "Dial through " & lstrName
            mnuWithholdAltNet.Text = "Withhold number and dial through " & lstrName
        End If
    End Sub

    Private Sub cmdOptions_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles cmdOptions.MouseUp

        Dim lptPosition As New Point
        lptPosition.X = 1
        lptPosition.Y = 22
        ' Shows the menu at offset (1, 22) from the button's top-left corner, placing it just
        ' under the top edge of the button.
        ContextMenu1.Show(Me.cmdOptions, lptPosition)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "dialing")
    End Sub

    ''' <summary>
    ''' Only one variant applies, checked in the order WithHold, AltNet, WithHoldAltNet. For
    ''' example, with DialingPrefix "9" and no flags, number "0123" becomes "9,  0123". With no
    ''' DialingPrefix it becomes " 0123". The leading spaces are passed on as built.
    ''' </summary>
    Private Sub DialNumber(ByRef strNumber As String, Optional ByRef WithHold As Boolean = False, _
                    Optional ByRef AltNet As Boolean = False, Optional ByRef WithHoldAltNet As Boolean = False)
        ' Appending "" turns Nothing into an empty string before trimming. Because the parameter
        ' is ByRef, the trimmed value goes back to the caller's argument.
        strNumber = VB.Trim(strNumber & "")
        If strNumber = "" Then
            MsgBox("There is no number to dial.", MsgBoxStyle.Exclamation)
        Else
            Dim strPrefix As String
            Dim strDialingThis As String
            Dim lobjDDial As DDialCtl
            Try
                ' Set before any dialing so that a dial which throws or fails still counts as an
                ' attempt when the form closes.
                mblnDialled = True

                strPrefix = ""
                With gobjSettings
                    If .DialingPrefix <> "" Then
                        strPrefix = .DialingPrefix & ", "
                    End If

                    If WithHold = True Then
                        strDialingThis = strPrefix & " " & .WithholdingPrefix & " " & strNumber
                    ElseIf AltNet = True Then
                        strDialingThis = strPrefix & " " & .AlternateNetworkPrefix & ", " & strNumber
                    ElseIf WithHoldAltNet = True Then
                        strDialingThis = strPrefix & " " & .WithholdingPrefix & " " & _
                            gobjSettings.AlternateNetworkPrefix & ", " & strNumber
                    Else
                        strDialingThis = strPrefix & " " & strNumber
                    End If

                    If .UseWindowsDialer Then
                        ' DialWho is passed as the name of the party being called. A False return
                        ' only shows a message and suggests the other dialer.
                        If Not TAPIMakePhoneCall(strDialingThis, Me.mstrDialWho, "") Then
                            MessageBox.Show("Unable to dial the telephone number using Windows' dialer. Please try using FiLO XP's dialer.", _
                                "Dial Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    Else
                        '*** We just set us to call dial properties and let them decide.
                        lobjDDial = New DDialCtl
                        ' The form's window handle goes to the control as a 32-bit integer,
                        ' together with the full prefixed string and the name.
                        lobjDDial.Dial(Me.Handle.ToInt32, strDialingThis, mstrDialWho)
                    End If
                End With

            Catch ex As Exception
                HandleException(ex, True)
            Finally
                If Not lobjDDial Is Nothing Then lobjDDial = Nothing
            End Try
        End If
    End Sub

    Private Sub mnuAltNet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAltNet.Click
        ' Each menu handler passes a copy of the combo text and sets exactly one of the three
        ' optional flags.
        DialNumber((cmbNumber.Text), False, True)
    End Sub

    Private Sub mnuWithhold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWithhold.Click
        DialNumber((cmbNumber.Text), True)
    End Sub

    Private Sub mnuWithholdAltNet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWithholdAltNet.Click
        DialNumber((cmbNumber.Text), , , True)
    End Sub

    Private Function LogThisPhoneCall() As Boolean
        Dim lstrSQL As String
        Dim lcmCommand As OleDb.OleDbCommand
        Dim lcnConnection As New OleDb.OleDbConnection(gstrConString)
        Dim lblnSuccessful As Boolean

        Try
            ' Contacts log to ActivityLog_Addresses and everything else to ActivityLog_References,
            ' both with the same four columns.
            If mblnIsContact Then
                lstrSQL = "INSERT INTO [ActivityLog_Addresses] ("
            Else
                lstrSQL = "INSERT INTO [ActivityLog_References] ("
            End If
            lstrSQL = lstrSQL & "[ParentID], [Type], [DateTime], [Description]"
            lstrSQL = lstrSQL & ") VALUES ("
            ' MeID and Today are joined into the SQL text as literals; converting Today to a
            ' string uses the current culture's date format. The description uses the positional ?
            ' placeholder, filled by the single OleDb parameter added below.
            lstrSQL = lstrSQL & mIntMeID & ", 'Phone Call', '" & Today & _
                "', ?"
            lstrSQL = lstrSQL & ")"

            lcnConnection.Open()
            lcmCommand = New OleDb.OleDbCommand(lstrSQL, lcnConnection)
            ' OleDb binds parameters by position, so the name "@Description" is not matched
            ' against the SQL. The logged text is "Telephoned on " plus the combo text, which is
            ' not trimmed.
            lcmCommand.Parameters.AddWithValue("@Description", "Telephoned on " & cmbNumber.Text)
            lcmCommand.ExecuteNonQuery()
            lblnSuccessful = True

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If Not lcmCommand Is Nothing Then lcmCommand.Dispose()
            If Not lcnConnection Is Nothing AndAlso lcnConnection.State = ConnectionState.Open Then
                lcnConnection.Close()
                lcnConnection.Dispose()
            End If
        End Try

        ' Stays False if any step threw. The exception has already been passed to HandleException,
        ' so the Closing handler only adds its own short message.
        LogThisPhoneCall = lblnSuccessful
    End Function

#End Region
End Class
