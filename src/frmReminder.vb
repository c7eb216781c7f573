' Shows a window listing appointments whose reminders are due, one row per appointment, and lets
' the user snooze, dismiss, delete or open them. CreateReminder attaches the window to a schedule
' by subscribing to its change and removal events, then adds the first appointment; AddItem adds
' later ones. Two collections are kept in step: reminderAppointments and the list view rows, each
' row's Tag holding its appointment, which GetListViewItem searches by reference. Dismiss and
' delete write to the Organizer table over OleDb, keyed by the appointment's Owner, before the row
' is taken out. When the last row goes, the form closes and clears the organizer view's
' frmReminderProperty, so OrganizerViewRef must be set before then.
Option Strict On
Option Explicit On 

Public Class frmReminder

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Declarations "

    'Holds currently selected listviewitem
    Private selectedItem As System.Windows.Forms.ListViewItem

    'Store all of the appointmentitems that
    'are displayed in this form..
    Private reminderAppointments As New ArrayList

    ''' <summary>
    ''' Set through OrganizerViewRef. The paths that empty the list read it without a null check to
    ''' clear frmReminderProperty, btnDelete toggles its DeleteConfirmation, and btnOpen hands it to
    ''' the edit form.
    ''' </summary>
    Private viewOrganizerViewRef As OrganizerView

    ''' <summary>
    ''' Assigned in CreateReminder. It is needed later so FormClosed can detach the handlers and
    ''' btnDelete can take the appointment out of the schedule.
    ''' </summary>
    Private WithEvents LocalSchedule As Janus.Windows.Schedule.Schedule

#End Region

#Region " Methods "

    ''' <summary>
    ''' Write-only: the form keeps the reference but offers no getter.
    ''' </summary>
    Public WriteOnly Property OrganizerViewRef() As OrganizerView
        Set(ByVal Value As OrganizerView)
            viewOrganizerViewRef = Value
        End Set
    End Property

    ''' <summary>
    ''' The snooze combo is filled and its first entry selected, so GetDuration in btnSnooze_Click
    ''' always has a choice to read. The plural title is set only for two or more rows; with zero or
    ''' one row the title is left as it was.
    ''' </summary>
    Private Sub frmReminder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Populate combo box for snooze time
        PopulateReminderCombo(cboSnooze, False)
        cboSnooze.SelectedIndex = 0

        If lvwReminders.Items.Count > 1 Then
            Me.Text = "Reminders"
        End If
    End Sub

    ''' <summary>
    ''' Appointments not on this form are ignored; the others are handled by which property changed.
    ''' StartTime changes and every other kind fall through with no action, and any exception goes
    ''' to HandleException.
    ''' </summary>
    Private Sub LocalSchedule_AppointmentChanged(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentChangeEventArgs)
        Try
            If reminderAppointments.Contains(e.Appointment) Then
                Dim lvwItem As System.Windows.Forms.ListViewItem = Nothing
                Select Case e.PropertyChanged


                    Case Janus.Windows.Schedule.AppointmentChange.Text
                        'look for root listviewitem, 
                        'update the text in manner reminder listview item is updated
                        lvwItem = GetListViewItem(e.Appointment)
                        If Not lvwItem Is Nothing Then
                            lvwItem.Text = e.Appointment.Text
                            If lvwItem.Selected Then
                                ' Prefixing "" turns a Nothing text into an empty string.
                                Me.lblReminderText.Text = "" & e.Appointment.Text
                            End If
                        End If

                    Case Janus.Windows.Schedule.AppointmentChange.ReminderChanged
                        If Not e.Appointment.Reminder.Enabled Then
                            'remove from reminder combo
                            RemoveAppointment(e.Appointment)
                        End If

                    Case Janus.Windows.Schedule.AppointmentChange.StartTime

                    Case Janus.Windows.Schedule.AppointmentChange.RemindNow

                        ' The reminder time is compared with the clock. For example, with the
                        ' reminder at 10:15 and now at 10:00 it is not yet due, so the row is
                        ' removed; once due, the row stays and its date column is refreshed.
                        If e.Appointment.Reminder.GetReminderDateTime > DateTime.Now Then
                            'reminder is not due yet, remove it from the list
                            RemoveAppointment(e.Appointment)
                        Else
                            'look for root listview item, update the text
                            'in manner reminder listview item is updated

                            lvwItem = GetListViewItem(e.Appointment)

                            If Not lvwItem Is Nothing Then
                                Dim ts As TimeSpan = e.Appointment.StartTime.Subtract(DateTime.Now)
                                ' The same short date, two spaces, 12-hour time format (ending
                                ' like "2:05 PM") as in AddItem and ChangeAppointment, so
                                ' refreshed rows match new ones.
                                lvwItem.SubItems(1).Text = Format(e.Appointment.StartTime, "Short Date") & "  " & Format(e.Appointment.StartTime, "h:mm tt")

                                If lvwItem.Selected Then
                                    Me.lblDateTime.Text = e.Appointment.StartTime.ToString("f")
                                End If
                            End If

                        End If

                    Case Else

                End Select

            End If
        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the schedule, subscribes to its events, adds the first appointment and shows the form
    ''' non-modally, so the call returns at once. FormClosed removes the two handlers added here.
    ''' </summary>
    Public Sub CreateReminder(ByVal schedule As Janus.Windows.Schedule.Schedule, ByVal appointment As Janus.Windows.Schedule.ScheduleAppointment)
        LocalSchedule = schedule
        AddHandler schedule.AppointmentChanged, AddressOf LocalSchedule_AppointmentChanged
        AddHandler schedule.AppointmentRemoved, AddressOf LocalSchedule_AppointmentRemoved

        AddItem(appointment)

        Me.Show()

    End Sub

    ''' <summary>
    ''' Detaching stops a closed form from reacting to schedule events. The null check covers a form
    ''' closed before CreateReminder ran.
    ''' </summary>
    Private Sub frmReminder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not LocalSchedule Is Nothing Then
            RemoveHandler LocalSchedule.AppointmentChanged, AddressOf LocalSchedule_AppointmentChanged
            RemoveHandler LocalSchedule.AppointmentRemoved, AddressOf LocalSchedule_AppointmentRemoved
        End If
    End Sub

    ''' <summary>
    ''' Adds a row only for an appointment that is not already listed and has text. The row shows
    ''' the text and the start date, and its Tag holds the appointment. The appointment is then
    ''' recorded in reminderAppointments.
    ''' </summary>
    Public Sub AddItem(ByVal app As Janus.Windows.Schedule.ScheduleAppointment)

        'only add reminder if does not
        'already exist on form, and is not
        'a note
        If Not reminderAppointments.Contains(app) And Not app.Text = "" Then
            Try
                ' Appointments without an Owner are not added. Owner is the database key that
                ' dismiss and delete convert to an integer.
                If app.Owner Is Nothing Then
                    Exit Sub
                End If
            Catch ex As Exception
                HandleException(ex, True)
            End Try

            Dim lvwItem As New System.Windows.Forms.ListViewItem(app.Text)

            'time between now and when appointment is
            Dim ts As TimeSpan = app.StartTime.Subtract(DateTime.Now)

            Try
                'add appointment to list view
                lvwItem.Tag = app
                lvwItem.SubItems.Add(Format(app.StartTime, "Short Date") & "  " & Format(app.StartTime, "h:mm tt"))
                lvwReminders.Items.Add(lvwItem)
                reminderAppointments.Add(app)

                'select first item in list
                If lvwReminders.Items.Count > 0 Then
                    ' Selecting row 0 raises SelectedIndexChanged, which sets selectedItem, fills
                    ' the labels and enables the buttons.
                    lvwReminders.Items(0).Selected = True
                End If

            Catch ex As Exception
                HandleException(ex, True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Drops the appointment from the list and removes its row if one is found. ArrayList.Remove
    ''' does nothing for an item that is not present. If no rows remain, the form closes and the
    ''' organizer view's reference to it is cleared.
    ''' </summary>
    Private Sub RemoveAppointment(ByVal appointment As Janus.Windows.Schedule.ScheduleAppointment)

        'remove appointment
        reminderAppointments.Remove(appointment)

        'remove appointment related listviewitem
        Dim lvwItem As System.Windows.Forms.ListViewItem = GetListViewItem(appointment)

        If Not lvwItem Is Nothing Then
            lvwReminders.Items.Remove(lvwItem)
        End If

        'close form if listview empty
        If lvwReminders.Items.Count = 0 Then
            Me.Close()
            viewOrganizerViewRef.frmReminderProperty = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Keeps the form in step when the schedule itself removes an appointment.
    ''' </summary>
    Private Sub LocalSchedule_AppointmentRemoved(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs)
        'remove appointment when it is
        'removed from calendar view
        If reminderAppointments.Contains(e.Appointment) Then
            RemoveAppointment(e.Appointment)
        End If
    End Sub

    Private Sub btnDismiss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDismiss.Click

        'dismiss appointment for selected listviewitem
        If Not selectedItem Is Nothing Then
            ' DismissAppointment ends in RemoveAppointment, which may already have closed the form
            ' when this was the last row. The count check below repeats that close and clear;
            ' otherwise it reselects the first remaining row.
            DismissAppointment(CType(selectedItem.Tag, Janus.Windows.Schedule.ScheduleAppointment))

            If lvwReminders.Items.Count = 0 Then
                Me.Close()

                viewOrganizerViewRef.frmReminderProperty = Nothing

            Else
                lvwReminders.Items(0).Selected = True
            End If
            Exit Sub
        End If

        'always select item in listview
        lvwReminders.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' Each DismissAppointment call sets and resets the cursor itself, which is why the wait cursor
    ''' is set again at the end. After the loop the form is closed and the view's reference cleared
    ''' unconditionally.
    ''' </summary>
    Private Sub btnDismissAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDismissAll.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim item As System.Windows.Forms.ListViewItem
        Dim prevApp As Janus.Windows.Schedule.ScheduleAppointment
        ' A copy, since each dismissal takes its row out of the list.
        For Each item In New ArrayList(lvwReminders.Items)
            prevApp = CType(item.Tag, Janus.Windows.Schedule.ScheduleAppointment)

            DismissAppointment(CType(item.Tag, Janus.Windows.Schedule.ScheduleAppointment))


        Next

        Me.Close()

        viewOrganizerViewRef.frmReminderProperty = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes a placeholder reminder date to the Organizer row whose MeID is the appointment's
    ''' Owner, then disables the in-memory reminder, clears its image index and removes its row. If
    ''' any database step throws, the exception is handled, the in-memory state stays unchanged and
    ''' the row remains. Returns Nothing, which converts to False; callers ignore the result.
    ''' </summary>
    Private Function DismissAppointment(ByVal app As Janus.Windows.Schedule.ScheduleAppointment) As Boolean
        Dim cmd As OleDb.OleDbCommand
        'The connection object to the access database (use the same one as the Data.Mdb sets
        Dim conTemp As New OleDb.OleDbConnection(gstrConString)
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' The date is joined into the SQL text in quotes. MeID goes in as a parameter: OleDb
            ' fills ? placeholders by position, and the "@MeID" name plays no part in the
            ' matching.
            Dim strSql As String = "UPDATE Organizer SET ReminderDate = '" & CDate("January 1, 1900") & _
                    "' WHERE MeID = ?"

            'Open connection, set up database command giving it the 
            'select query and connection and then execute it  
            conTemp.Open()
            cmd = New OleDb.OleDbCommand(strSql, conTemp)
            ' Option Strict requires the explicit CInt. An Owner that cannot convert throws here
            ' and lands in the Catch before any update runs.
            cmd.Parameters.Add("@MeID", OleDb.OleDbType.Integer).Value = CInt(app.Owner)
            cmd.ExecuteNonQuery()

            ' The in-memory changes happen only after ExecuteNonQuery succeeds.
            app.Reminder.Enabled = False
            app.ImageIndex1 = -1
            RemoveAppointment(app)

        Catch Ex As Exception
            HandleException(Ex, True)
        Finally
            ' cmd is still Nothing if Open failed, hence the check. The connection is closed only
            ' when it actually opened.
            If Not cmd Is Nothing Then cmd.Dispose()
            If Not conTemp Is Nothing Then
                If conTemp.State = ConnectionState.Open Then
                    conTemp.Close()
                End If
            End If

            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Asks for confirmation, with No as the default button, then deletes the Organizer row by MeID
    ''' and removes the appointment from this form and from the schedule. DeleteConfirmation is
    ''' switched off for the whole Try and restored in Finally. That restore also runs when the user
    ''' answers No, because Exit Sub inside Try still runs Finally.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim cmd As OleDb.OleDbCommand
        ' Read before the Try. The button is enabled only while a row is selected, because
        ' SelectedIndexChanged disables it otherwise.
        Dim app As Janus.Windows.Schedule.ScheduleAppointment = CType(selectedItem.Tag, Janus.Windows.Schedule.ScheduleAppointment)

        'The connection object to the access database (use the same one as the Data.Mdb sets
        Dim conTemp As New OleDb.OleDbConnection(gstrConString)
        Try
            viewOrganizerViewRef.DeleteConfirmation = False
            Dim response As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Are you sure you want to permanently delete the selected appointment?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2)

            If response = MsgBoxResult.No Then
                Exit Sub
            End If

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim strSql As String = "DELETE * FROM Organizer WHERE MeID = ?"

            'Open connection, set up database command giving it the 
            'select query and connection and then execute it  
            conTemp.Open()
            cmd = New OleDb.OleDbCommand(strSql, conTemp)
            cmd.Parameters.Add("@MeID", OleDb.OleDbType.Integer).Value = CInt(app.Owner)
            cmd.ExecuteNonQuery()

            ' RemoveAppointment runs before the schedule removal. When the schedule then raises
            ' AppointmentRemoved, the appointment is no longer in reminderAppointments and the
            ' handler does nothing.
            RemoveAppointment(app)
            LocalSchedule.Appointments.Remove(app)


        Catch ex As Exception
            HandleException(ex, False)
        Finally
            If Not cmd Is Nothing Then cmd.Dispose()
            If Not conTemp Is Nothing Then
                If conTemp.State = ConnectionState.Open Then
                    conTemp.Close()
                End If
            End If

            Me.Cursor = System.Windows.Forms.Cursors.Default
            viewOrganizerViewRef.DeleteConfirmation = True
        End Try
    End Sub


    ''' <summary>
    ''' Snoozes the selected reminder for the interval chosen in the combo; a DBNull duration
    ''' disables the reminder instead. The row and the list entry are removed directly rather than
    ''' through RemoveAppointment, so the close-on-empty logic is repeated here.
    ''' </summary>
    Private Sub btnSnooze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSnooze.Click
        Try
            If Not selectedItem Is Nothing Then
                Dim app As Janus.Windows.Schedule.ScheduleAppointment = _
                    CType(selectedItem.Tag, Janus.Windows.Schedule.ScheduleAppointment)
                Dim objInterval As Object = GetDuration(cboSnooze, True)
                If objInterval IsNot System.DBNull.Value Then
                    Dim timeInterval As TimeSpan = CType(objInterval, TimeSpan)
                    app.Reminder.SnoozedInterval = timeInterval
                    app.Reminder.Snooze()
                Else
                    app.Reminder.Enabled = False
                End If

                'item to be snoozed should not be shown
                'in listview - but is shown in calendar
                'with number
                lvwReminders.Items.Remove(Me.selectedItem)
                ' Once removed, later change events for this appointment are ignored until AddItem
                ' lists it again.
                reminderAppointments.Remove(app)

                If lvwReminders.Items.Count = 0 Then
                    Me.Close()
                    viewOrganizerViewRef.frmReminderProperty = Nothing
                    Exit Sub
                End If
            End If

            'always select item in listview
            lvwReminders.Items(0).Selected = True

        Catch ex As Exception
            HandleException(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' The row passed in is updated as given, not looked up, so it must be the row for this
    ''' appointment. After the text and date are refreshed, the appointment is dropped if its
    ''' reminder is still in the future or has been disabled.
    ''' </summary>
    Public Sub ChangeAppointment(ByVal app As Janus.Windows.Schedule.ScheduleAppointment, _
   ByVal lvwItem As System.Windows.Forms.ListViewItem)

        If reminderAppointments.Contains(app) Then

            'time between now and when appointment is
            Dim ts As TimeSpan = app.StartTime.Subtract(DateTime.Now)

            Try
                lvwItem.Text = app.Text
                lvwItem.SubItems(1).Text = Format(app.StartTime, "Short Date") & "  " & Format(app.StartTime, "h:mm tt")

                'If the reminder is not due yet or has been switched off
                If app.Reminder.GetReminderDateTime > Now Or Not app.Reminder.Enabled Then

                    'remove appointment from list view and from arraylist
                    RemoveAppointment(app)
                End If
                'select first item in list
                If lvwReminders.Items.Count > 0 Then
                    lvwReminders.Items(0).Selected = True
                End If

            Catch ex As Exception
                HandleException(ex, True)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' A linear search comparing each Tag with the appointment by reference; it returns Nothing
    ''' when no row holds it.
    ''' </summary>
    Private Function GetListViewItem(ByVal app As Janus.Windows.Schedule.ScheduleAppointment) As System.Windows.Forms.ListViewItem
        Dim lvwItem As System.Windows.Forms.ListViewItem
        For Each lvwItem In lvwReminders.Items
            If lvwItem.Tag Is app Then
                Return lvwItem
            End If
        Next lvwItem
        Return Nothing
    End Function

    ''' <summary>
    ''' Keeps selectedItem, the two labels and the four buttons in line with the selection. With
    ''' nothing selected, the buttons are disabled and selectedItem is cleared.
    ''' </summary>
    Private Sub lvwReminders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwReminders.SelectedIndexChanged
        If lvwReminders.SelectedItems.Count > 0 Then

            selectedItem = lvwReminders.SelectedItems(0)
            Dim app As Janus.Windows.Schedule.ScheduleAppointment = CType(selectedItem.Tag, Janus.Windows.Schedule.ScheduleAppointment)

            Me.lblDateTime.Text = app.StartTime.ToString("f")
            ' Texts longer than 40 characters are cut to their first 45, trimmed, and given "...".
            ' For example, a 50-character text shows 45 characters plus "...". A 43-character text
            ' is shown whole, followed by "...".
            If app.Text.Length > 40 Then
                lblReminderText.Text = Trim(Mid(app.Text, 1, 45)) & "..."
            Else
                lblReminderText.Text = "" & app.Text
            End If


            Me.btnSnooze.Enabled = True
            Me.btnDismiss.Enabled = True
            Me.btnOpen.Enabled = True
            Me.btnDelete.Enabled = True

        Else
            selectedItem = Nothing
            Me.btnSnooze.Enabled = False
            Me.btnDismiss.Enabled = False
            Me.btnOpen.Enabled = False
            Me.btnDelete.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Does nothing without a selection. Otherwise it opens the edit form for the selected
    ''' appointment, passing the organizer view, the row and this form. The cursor is restored once
    ''' EditAppointment returns.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        If selectedItem Is Nothing Then
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim app As Janus.Windows.Schedule.ScheduleAppointment = CType(selectedItem.Tag, Janus.Windows.Schedule.ScheduleAppointment)

        Dim frm As New frmAppointment
        frm.TheOrganizerView = viewOrganizerViewRef
        frm.SelectedScheduleAppointment = app

        frm.EditAppointment(app, False, selectedItem, Me)

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help path is gstrPath joined to HelpProvider1's namespace, opened at the keyword
        ' index entry "reminders".
        System.Windows.Forms.Help.ShowHelp(Me, gstrPath + HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "reminders")
    End Sub

    ''' <summary>
    ''' Reuses the Open handler with placeholder arguments, which that handler never reads.
    ''' </summary>
    Private Sub lvwReminders_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwReminders.DoubleClick
        btnOpen_Click(New Object, New System.EventArgs)
    End Sub

#End Region


End Class
