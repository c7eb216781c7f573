' Runs a dialog that adds or edits one appointment row in the Organizer table and keeps the
' matching schedule appointment in step. AddAppointment opens it modally for a new record, and
' EditAppointment opens it modelessly after ShowAppointment loads the row whose MeID is the
' appointment's Owner. SaveRecord writes the row with positional OleDb parameters and then updates
' or creates the schedule appointment. The date and time pickers share mDuration, so moving the
' start moves the end. The mblnChangedByUser, mblnFormLoaded and mstrState flags decide when a
' change counts as a user edit.
Imports System.Windows.Forms

Public Class frmAppointment
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Set only after InitializeComponent, so the picker ValueChanged handlers ignore the
        ' values the designer code assigns.
        mInitialized = True
        ' The combo handlers fire here but TextBoxChangeEvent ignores them, because mblnFormLoaded
        ' stays False until Load.
        SelectComboFirstItem()
        modMain.PopulateReminderCombo(cboReminder, True)
    End Sub

    Private mfrmHourSelector As New frmHourSelector
    Private mblnFrmHourSelectorIsLoaded As Boolean
    Private m_blnNewRecord As Boolean
    Private mlngRecordID As Object
    Private mblnChangedByUser As Boolean
    Private mstrState As String
    Private m_CalledFromScheduleView As Boolean
    Private m_lvwItem As System.Windows.Forms.ListViewItem
    Private m_frmReminder As frmReminder
    Private mblnFormLoaded As Boolean
    Private mInitialized As Boolean
    Private mTheOrganizerView As OrganizerView
    Private m_CurrentAppointment As Janus.Windows.Schedule.ScheduleAppointment
    ''' <summary>
    ''' Last valid span between start and end, 30 minutes by default; the picker handlers use it to
    ''' move the end when the start changes.
    ''' </summary>
    Private mDuration As TimeSpan = New TimeSpan(0, 30, 0)
    Private mNewStartDate As Date
    Private mNewEndDate As Date
    Private m_intMeID As Integer
    ''' <summary>
    ''' Holds "BeingAdded", "BeingEdited" or the empty string; TextBoxChangeEvent sets "BeingEdited"
    ''' on the first user change and SaveRecord clears it.
    ''' </summary>
    Public Property State() As String
        Get
            State = mstrState
        End Get
        Set(ByVal Value As String)
            mstrState = Value
        End Set
    End Property
    Public WriteOnly Property RecordID() As Integer
        Set(ByVal Value As Integer)
            mlngRecordID = Value
        End Set
    End Property
    Public WriteOnly Property SelectedScheduleAppointment() As Janus.Windows.Schedule.ScheduleAppointment
        Set(ByVal Value As Janus.Windows.Schedule.ScheduleAppointment)
            m_CurrentAppointment = Value
        End Set
    End Property
    Public WriteOnly Property TheOrganizerView() As OrganizerView
        Set(ByVal Value As OrganizerView)
            mTheOrganizerView = Value
        End Set
    End Property
    Private Sub frmAppointment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The second tab page is taken out of the tab control before the form is first shown.
        TabControl1.TabPages.Remove(TabPage2)
        ' From here on, TextBoxChangeEvent may treat changes as user edits.
        mblnFormLoaded = True
    End Sub

    Private Sub frmAppointment_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtSubject.Focus()
    End Sub

    Private Sub tbrMain_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbrMain.ButtonClick
        ' Dispatches on the button's Tag string, so each case must match the Tag set on a toolbar
        ' button.
        Select Case e.Button.Tag
            Case "Close"
                Close()
            Case "SaveClose"
                If NoErrors() Then
                    If SaveRecord() = False Then
                        MsgBox("The record could not be saved. Please try again.", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' The window stays open after a failed save, or when NoErrors rejects the input.
                    Me.Close()
                End If
            Case "Cut"
                ' OwnCutToClipboard acts only on txtNotes, so cutting from another text box does
                ' nothing.
                If TypeOf Me.ActiveControl Is TextBox Then
                    OwnCutToClipboard()
                    ' Raises the flag just for this call, so the cut counts as an edit, then
                    ' lowers it so later programmatic changes do not.
                    mblnChangedByUser = True
                    TextBoxChangeEvent()
                    mblnChangedByUser = False
                End If
            Case "Copy"
                If TypeOf Me.ActiveControl Is TextBox Then
                    OwnCopyToClipboard()
                End If
            Case "Paste"
                Dim ClipBoardData As IDataObject
                ClipBoardData = Clipboard.GetDataObject
                ' Pastes only when the clipboard holds text; unlike Cut and Copy, this pastes into
                ' whichever text box is active.
                If ClipBoardData.GetDataPresent(DataFormats.Text) Then
                    If TypeOf Me.ActiveControl Is TextBox Then
                        DirectCast(Me.ActiveControl, TextBox).Paste()
                        mblnChangedByUser = True
                        TextBoxChangeEvent()
                        mblnChangedByUser = False
                    End If
                End If
            Case "Undo"
                Dim strControl As String
                strControl = Me.ActiveControl.Name
                If strControl = "txtNotes" Then
                    txtNotes.Undo()
                End If
            Case "Up"
                OwnbtnPreviousClick()
            Case "Down"
                OwnbtnNextClick()
            Case "Help"
                Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "appointments window")
        End Select
    End Sub
    Private Sub OwnbtnNextClick()
        ' The range runs from this appointment's start onward, and index 1 is taken, so the entry
        ' at index 0 is passed over; with fewer than two results the form stays on the current
        ' appointment.
        Dim dr As New Janus.Windows.Schedule.DateRange(GetCompleteStartDate, CDate("January 1, 2099"))
        Dim strClauseWHERE As String = String.Empty
        Dim apps() As Janus.Windows.Schedule.ScheduleAppointment
        Try
            apps = mTheOrganizerView.Schedule.GetAppointmentsFromRange(dr)
            If apps.Length > 1 Then
                SelectedScheduleAppointment = apps(1)
                ' Reloads this same form with the chosen appointment through EditAppointment.
                EditAppointment(apps(1), True, Nothing, Nothing)
            End If

        Catch ex As Exception
            HandleException(ex, False)
        End Try
    End Sub
    Private Sub OwnbtnPreviousClick()
        ' The range ends at this appointment's start and the second-to-last entry is taken, so the
        ' last entry is passed over. For example, with four results index 2 is shown; with one or
        ' none nothing changes.
        Dim dr As New Janus.Windows.Schedule.DateRange(CDate("January 1, 1900"), GetCompleteStartDate)
        Dim strClauseWHERE As String = String.Empty
        Dim apps() As Janus.Windows.Schedule.ScheduleAppointment
        Try
            apps = mTheOrganizerView.Schedule.GetAppointmentsFromRange(dr)
            If apps.Length - 1 > 0 Then
                SelectedScheduleAppointment = apps(apps.Length - 2)
                EditAppointment(apps(apps.Length - 2), True, Nothing, Nothing)
            End If

        Catch ex As Exception
            HandleException(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' TheOrganizerView must be set first, because the picker handlers fired here call
    ''' SetWarningText, which reads its schedule.
    ''' </summary>
    Public Sub AddAppointment(ByVal startDate As Date, ByVal endDate As Date)
        ' The start is set before the end. Setting the start makes its handlers move the end by
        ' mDuration, and the two end assignments after it then replace that with the requested
        ' end.
        calStartDate.Value = startDate
        calStartTime.Value = startDate
        calEndDate.Value = endDate
        calEndTime.Value = endDate
        m_blnNewRecord = True
        Me.Cursor = Cursors.Default
        ' Modal, so the caller waits until this dialog closes.
        ShowDialog()
    End Sub
    ''' <summary>
    ''' When the call comes from elsewhere than the schedule view, the list item and reminder form
    ''' are kept so that SaveRecord can pass the edited appointment back to that reminder form.
    ''' </summary>
    Public Sub EditAppointment(ByVal app As Janus.Windows.Schedule.ScheduleAppointment, ByVal CalledFrmScheduleView As Boolean, ByVal lvwItem As System.Windows.Forms.ListViewItem, ByVal FormReminder As frmReminder)
        If CalledFrmScheduleView = True Then
            m_CalledFromScheduleView = True
        Else
            m_CalledFromScheduleView = False
            m_lvwItem = lvwItem
            m_frmReminder = FormReminder
        End If
        m_CurrentAppointment = app
        m_blnNewRecord = False
        ' The appointment's Owner holds the Organizer MeID. SaveRecord sets it that way for new
        ' appointments.
        ShowAppointment(CInt(app.Owner))
        Me.Show()
    End Sub
    Private Sub ShowAppointment(ByVal MeId As Integer)
        Dim con As New OleDb.OleDbConnection(gstrConString)
        Dim cmd As OleDb.OleDbCommand
        Dim rdr As OleDb.OleDbDataReader
        Dim ts As TimeSpan
        Dim d, f As Date
        ' Keeps the current loaded flag so the Finally block can restore it, even when loading
        ' fails.
        Dim blnFormLoaded As Boolean = mblnFormLoaded
        Try
            Dim strSQL As String
            ' The loaded values are not edits, so the change handlers ignore them, as during Load.
            mblnFormLoaded = False
            m_intMeID = MeId
            ' Reads every row with this MeID. If more than one row matched, the last row's values
            ' would stay in the controls.
            strSQL = "SELECT * FROM Organizer WHERE MeID = " & MeId
            con.Open()
            cmd = New OleDb.OleDbCommand(strSQL, con)
            rdr = cmd.ExecuteReader
            While rdr.Read
                txtSubject.Text = rdr("Subject")
                If IsDBNull(rdr("StartDate")) = False Then
                    f = rdr("StartDate")
                    calStartDate.Value = f
                    calStartTime.Value = f
                End If
                If IsDBNull(rdr("EndDate")) = False Then
                    d = rdr("EndDate")
                    calEndDate.Value = d
                    calEndTime.Value = d
                End If
                If IsDBNull(rdr("HighPriority")) = False Then
                    ' A true HighPriority value selects index 1 and false selects index 0, the
                    ' reverse of the mapping SaveRecord uses when writing.
                    cboPriority.SelectedIndex = IIf(CBool(rdr("HighPriority")), 1, 0)
                End If
                If IsDBNull(rdr("Status")) = False Then cboStatus.SelectedIndex = CInt(rdr("Status"))
                cboOwner.SelectedIndex = 0
                cboCreatedBy.SelectedIndex = 0
                ' The sentinel date is what SaveRecord stores when no reminder is chosen, so it
                ' means the same as a null: no reminder.
                If IsDBNull(rdr("ReminderDate")) OrElse rdr("ReminderDate") = CDate("January 1, 1900") Then
                    cboReminder.SelectedIndex = 0
                Else
                    ' Turns the stored reminder date back into a lead time before the start. For
                    ' example, a start of 10:00 and a reminder date of 9:45 give 0 days, 0 hours,
                    ' 15 minutes and 0 seconds, so the combo value searched for is "0, 0, 15, 0".
                    ts = f.Subtract(rdr("ReminderDate"))
                    cboReminder.Tag = ts
                    cboReminder.SelectedValue = CStr(ts.Days) & ", " & CStr(ts.Hours) & ", " & CStr(ts.Minutes) & ", " & CStr(ts.Seconds)
                End If
                ' Appending the empty string turns a null Notes value into empty text.
                txtNotes.Text = rdr("Notes") & ""
            End While
            Me.Text = txtSubject.Text & " - Appointment"
        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
            If rdr IsNot Nothing Then rdr.Close()
            If Not con Is Nothing Then
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
            End If
            ' Restoring the flag here makes later control changes count as user edits again if
            ' they did before the load.
            mblnFormLoaded = blnFormLoaded
        End Try
    End Sub
    Private Function SaveRecord() As Boolean
        Dim con As New OleDb.OleDbConnection(gstrConString)
        Dim cmd As OleDb.OleDbCommand
        Dim rdr As OleDb.OleDbDataReader

        Try
            Dim strSQL As String
            Dim ts As TimeSpan
            Dim objReminderInterval As Object
            Dim app As Janus.Windows.Schedule.ScheduleAppointment
            SaveRecord = False
            ' GetDuration returns either DBNull or a TimeSpan lead time, and the next steps turn
            ' that into an absolute reminder date. For example, a start of 10:00 and a lead time
            ' of 15 minutes store 9:45.
            objReminderInterval = GetDuration(cboReminder, False)
            If objReminderInterval IsNot DBNull.Value Then
                ts = CType(objReminderInterval, TimeSpan)
                objReminderInterval = GetCompleteStartDate.Subtract(ts)
            End If
            If IsDBNull(objReminderInterval) Then
                ' With no reminder, the sentinel date is stored in place of a null, and
                ' ShowAppointment reads it back as no reminder.
                objReminderInterval = CDate("January 1, 1900")
            End If
            If m_blnNewRecord = True Then
                strSQL = "INSERT INTO Organizer (OwnerID, CreatedBy, StartDate, EndDate, Subject, ReminderDate, HighPriority, Status, Notes) " & _
                    "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Else
                strSQL = "UPDATE Organizer SET StartDate = ?, EndDate = ?, ReminderDate = ?, HighPriority = ?, Status = ?, Notes = ?, Subject = ? WHERE MeID = ?"
            End If
            con.Open()
            cmd = New OleDb.OleDbCommand(strSQL, con)
            ' OleDb binds the ? placeholders by position and not by name, so each Add must follow
            ' its statement's column order. The INSERT and UPDATE orders differ.
            If m_blnNewRecord = True Then
                cmd.Parameters.Add("OwnerID", OleDb.OleDbType.Integer).Value = gintUserID
                cmd.Parameters.Add("CreatedBy", OleDb.OleDbType.Integer).Value = gintUserID
                cmd.Parameters.Add("StartDate", OleDb.OleDbType.Date).Value = GetCompleteStartDate()
                cmd.Parameters.Add("EndDate", OleDb.OleDbType.Date).Value = GetCompleteEndDate()
                cmd.Parameters.Add("Subject", OleDb.OleDbType.VarWChar).Value = Trim(txtSubject.Text)
                cmd.Parameters.Add("ReminderDate", OleDb.OleDbType.Date).Value = objReminderInterval
                ' Index 0 saves as not high priority; any other index saves as high priority.
                cmd.Parameters.Add("HighPriority", OleDb.OleDbType.Boolean).Value = IIf(cboPriority.SelectedIndex = 0, False, True)
                cmd.Parameters.Add("Status", OleDb.OleDbType.Integer).Value = cboStatus.SelectedIndex
                cmd.Parameters.Add("Notes", OleDb.OleDbType.LongVarWChar).Value = Trim(txtNotes.Text)
            Else
                cmd.Parameters.Add("StartDate", OleDb.OleDbType.Date).Value = GetCompleteStartDate()
                cmd.Parameters.Add("EndDate", OleDb.OleDbType.Date).Value = GetCompleteEndDate()
                cmd.Parameters.Add("ReminderDate", OleDb.OleDbType.Date).Value = objReminderInterval
                cmd.Parameters.Add("HighPriority", OleDb.OleDbType.Boolean).Value = IIf(cboPriority.SelectedIndex = 0, False, True)
                cmd.Parameters.Add("Status", OleDb.OleDbType.Integer).Value = cboStatus.SelectedIndex
                cmd.Parameters.Add("Notes", OleDb.OleDbType.LongVarWChar).Value = Trim(txtNotes.Text)
                cmd.Parameters.Add("Subject", OleDb.OleDbType.VarWChar).Value = Trim(txtSubject.Text)
                cmd.Parameters.Add("MeID", OleDb.OleDbType.Integer).Value = m_intMeID
            End If
            cmd.ExecuteNonQuery()
            If m_blnNewRecord = True Then
                If cmd IsNot Nothing Then cmd.Dispose()
                ' The new row's MeID is read back as the largest MeID in the table, and it becomes
                ' the new schedule appointment's Owner.
                strSQL = "SELECT Max(MeID) FROM Organizer"
                cmd = New OleDb.OleDbCommand(strSQL, con)
                rdr = cmd.ExecuteReader
                While rdr.Read
                    m_intMeID = CInt(rdr.GetValue(0))
                End While
            End If
            If m_blnNewRecord = False Then
                With m_CurrentAppointment
                    If objReminderInterval Is DBNull.Value OrElse objReminderInterval = CDate("January 1, 1900") Then
                        .Reminder.Enabled = False
                        .ImageIndex1 = -1
                    Else
                        .Reminder.Enabled = True
                        .ImageIndex1 = 0
                        ' ts is the lead time chosen in the combo, so the edited appointment's
                        ' reminder fires that long before its new start.
                        .Reminder.ReminderInterval = ts
                    End If
                    .Text = Trim(txtSubject.Text)
                    .StartTime = GetCompleteStartDate()
                    .EndTime = GetCompleteEndDate()
                End With
                If Not m_CalledFromScheduleView Then
                    ' Only the non-schedule-view path stored a reminder form, so only that path
                    ' passes the edited appointment back to it.
                    m_frmReminder.ChangeAppointment(m_CurrentAppointment, m_lvwItem)
                End If
            Else
                app = New Janus.Windows.Schedule.ScheduleAppointment(GetCompleteStartDate, GetCompleteEndDate, Trim(txtSubject.Text))
                With app
                    .Text = Trim(txtSubject.Text)
                    .StartTime = GetCompleteStartDate()
                    .EndTime = GetCompleteEndDate()
                    .Owner = m_intMeID
                    If objReminderInterval Is DBNull.Value OrElse objReminderInterval = CDate("January 1, 1900") Then
                        .Reminder.Enabled = False
                        .ImageIndex1 = -1
                    Else
                        .Reminder.Enabled = True
                        .ImageIndex1 = 0
                        ' Start minus the stored reminder date gives back the lead time. For
                        ' example, 10:00 minus 9:45 is 15 minutes.
                        .Reminder.ReminderInterval = .StartTime.Subtract(objReminderInterval)
                    End If
                End With
                ' A new appointment shows in the schedule only after it has been saved to the
                ' database.
                mTheOrganizerView.Schedule.Appointments.Add(app)
            End If
            mstrState = ""
            ' Reached only when every step above succeeded; after an exception the result stays
            ' False.
            SaveRecord = True
        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
            If rdr IsNot Nothing Then rdr.Close()
            If Not con Is Nothing Then
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
            End If
        End Try
    End Function
    Private Function NoErrors() As Boolean
        ' Writes the trimmed subject back to the box, so the saved subject and the one shown are
        ' the same.
        txtSubject.Text = Trim(txtSubject.Text)
        If Trim(txtSubject.Text) = "" Then
            MsgBox("Please type a subject for this appointment.", MsgBoxStyle.Information)
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub OwnCutToClipboard()
        Dim strControl As String
        strControl = Me.ActiveControl.Name
        If strControl = "txtNotes" Then
            txtNotes.Cut()
            Exit Sub
        End If
    End Sub
    Private Sub OwnCopyToClipboard()
        Dim strControl As String
        strControl = Me.ActiveControl.Name
        If strControl = "txtNotes" Then
            txtNotes.Copy()
            Exit Sub
        End If
    End Sub
    Private Sub TextBoxChangeEvent()
        ' Ignores a change that the user did not make, a form already in the adding or editing
        ' state, and any change before Load or during ShowAppointment. Only the first user edit
        ' gets past this check.
        If mblnChangedByUser = False Or mstrState = "BeingAdded" Or State = "BeingEdited" Or mblnFormLoaded = False Then
            'The TextChangeEvent ocurred by itself or already went thru it
            Exit Sub
        Else
            ' Two toolbar buttons are disabled once the record is being edited.
            mstrState = "BeingEdited"
            With tbrMain
                .Buttons(9).Enabled = False
                .Buttons(10).Enabled = False
            End With
            mblnChangedByUser = False
        End If
    End Sub
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNotes.KeyPress
        'Monitors when the key was pressed in the control
        mblnChangedByUser = True
    End Sub
    Private Sub txtBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNotes.KeyUp
        'Monitor when the DELETE key was pressed in the control
        If (e.KeyCode = Keys.Delete) Then
            mblnChangedByUser = True
            TextBoxChangeEvent()
            mblnChangedByUser = False
        End If
    End Sub
    Private Sub txtBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtNotes.MouseDown
        'Monitors when a right mouse click is on the control (to use the menu to paste)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            mblnChangedByUser = True
        End If
    End Sub
    Private Sub txtBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged
        ' Consumes the flag that KeyPress or a right click raised, so only text changes the user
        ' made count as edits.
        If mblnChangedByUser = True Then
            TextBoxChangeEvent()
            mblnChangedByUser = False
        End If
    End Sub
    ''' <summary>
    ''' Unlike the text box path, this treats every selection change as a user edit;
    ''' TextBoxChangeEvent then filters by state and by the loaded flag.
    ''' </summary>
    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPriority.SelectedIndexChanged, cboStatus.SelectedIndexChanged, cboOwner.SelectedIndexChanged, cboCreatedBy.SelectedIndexChanged, cboDayOfWeek.SelectedIndexChanged
        mblnChangedByUser = True
        TextBoxChangeEvent()
    End Sub
    Private Sub btnStartTime_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnStartTime.Click, btnEndTime.Click
        With mfrmHourSelector
            .FrmParentForm = Me
            .Owner = Me
            .Left = Me.Left + TabControl1.Left + calStartTime.Left + 7
            ' One handler serves both buttons. The sender's name picks which time picker the hour
            ' selector fills, and the end picker's selector opens a fixed distance lower.
            If sender.name = "btnEndTime" Then
                .Top = Me.Top + 162 + 32
                .TargetControl = calEndTime
            Else
                .Top = Me.Top + 162
                .TargetControl = calStartTime
            End If
            .Height = 240
            .Show()
            .BringToFront()
            .Focus()
            mblnFrmHourSelectorIsLoaded = True
        End With
    End Sub
    Private Sub SelectComboFirstItem()
        cboPriority.SelectedIndex = 0
        cboStatus.SelectedIndex = 0
        cboDayOfWeek.SelectedIndex = 0
        cboOwner.SelectedIndex = 0
        cboCreatedBy.SelectedIndex = 0
    End Sub
    Private Sub chkRecurring_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRecurring.CheckedChanged
        Dim blnTrue As Boolean = True
        If chkRecurring.Checked = blnTrue Then
            optDaily.Enabled = True
            optWeekly.Enabled = True
            optMonthly.Enabled = True
            optQuarterly.Enabled = True
            optYearly.Enabled = True
            If optWeekly.Checked = blnTrue Then cboDayOfWeek.Enabled = True
        Else
            optDaily.Enabled = False
            optWeekly.Enabled = False
            optMonthly.Enabled = False
            optQuarterly.Enabled = False
            optYearly.Enabled = False
            cboDayOfWeek.Enabled = False
        End If
    End Sub
    Private Sub optWeekly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optWeekly.CheckedChanged
        Dim blnTrue As Boolean = True
        If optWeekly.Checked = blnTrue Then
            cboDayOfWeek.Enabled = True
        Else
            cboDayOfWeek.Enabled = False
        End If
    End Sub
    Private Sub calEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calEndDate.ValueChanged
        If mInitialized = False Then Exit Sub
        ' When the new end is before the start, a warning is shown and the end date is reset to
        ' the end time picker's date. Otherwise the time picker takes the combined end and the
        ' duration is recomputed.
        If GetCompleteEndDate.CompareTo(GetCompleteStartDate) < 0 Then
            MessageBox.Show(Me, "The end date you entered ocurrs before the start date", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            calEndDate.Value = calEndTime.Value.Date
        Else
            calEndTime.Value = GetCompleteEndDate()
            mDuration = GetCompleteEndDate.Subtract(GetCompleteStartDate)
        End If
    End Sub
    ''' <summary>
    ''' Takes the date part from the date picker and the time of day from the time picker. For
    ''' example, date picker day D at any time and time picker at 14:30 give day D at 14:30.
    ''' </summary>
    Private Function GetCompleteStartDate() As Date
        Dim dtmAllDates As Date
        dtmAllDates = calStartDate.Value.Date
        dtmAllDates = dtmAllDates.Add(calStartTime.Value.TimeOfDay)
        Return dtmAllDates
    End Function
    Private Function GetCompleteEndDate() As Date
        Dim dtmAllDates As Date
        dtmAllDates = calEndDate.Value.Date
        dtmAllDates = dtmAllDates.Add(calEndTime.Value.TimeOfDay)
        Return dtmAllDates
    End Function
    Private Sub calEndTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calEndTime.ValueChanged
        If mInitialized = False Then Exit Sub
        Dim dtmEndDateTime, dtmStartDateTime As Date
        dtmStartDateTime = GetCompleteStartDate()
        dtmEndDateTime = GetCompleteEndDate()
        ' An end before the start is replaced by start plus the last valid duration. For example,
        ' a start of 9:00 with a duration of 30 minutes puts the end back at 9:30.
        If dtmEndDateTime.CompareTo(dtmStartDateTime) < 0 Then
            calEndTime.Value = dtmStartDateTime.Add(mDuration)
            calEndDate.Value = dtmStartDateTime.Add(mDuration)
        Else
            mDuration = dtmEndDateTime.Subtract(dtmStartDateTime)
        End If
        SetWarningText()
    End Sub
    Private Sub calStartDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calStartDate.ValueChanged
        If mInitialized = False Then Exit Sub
        ' Moves the end date so the span stays the same. Setting calEndDate then runs its own
        ' handler, which checks the order again.
        calEndDate.Value = GetCompleteStartDate.Add(mDuration)
    End Sub
    Private Sub calStartTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calStartTime.ValueChanged
        If mInitialized = False Then Exit Sub
        Dim DtmStartDateTime As Date
        DtmStartDateTime = GetCompleteStartDate()
        ' Keeps the duration when the start time moves. For example, with a span of 30 minutes,
        ' moving the start from 9:00 to 10:00 moves the end to 10:30.
        calEndTime.Value = DtmStartDateTime.Add(mDuration)
        SetWarningText()
    End Sub

    Private Sub SetWarningText()
        Dim dr As New Janus.Windows.Schedule.DateRange(GetCompleteStartDate, GetCompleteEndDate)
        Dim apps() As Janus.Windows.Schedule.ScheduleAppointment
        Dim strWarningText As String = String.Empty
        ' A start in the past is flagged without checking for conflicts.
        If dr.Start < Now Then
            strWarningText = "This appointment occurs in the past."
        Else
            apps = mTheOrganizerView.Schedule.GetAppointmentsFromRange(dr)
            ' An edited appointment is already in the schedule and lies inside its own range, so
            ' it takes two results to show a conflict. A new record is not in the schedule yet, so
            ' one result is enough.
            If apps.Length > 1 Then
                strWarningText = "Conflicts with another appointment."
            ElseIf apps.Length = 1 And m_blnNewRecord = True Then
                strWarningText = "Conflicts whit another appointment."
            Else
                ' Clears any earlier warning when there is no conflict.
                Me.ErrorProvider1.SetError(btnStartTime, "")
            End If
        End If
        If strWarningText.Equals(String.Empty) = False Then ErrorProvider1.SetError(btnStartTime, strWarningText)
    End Sub

End Class
