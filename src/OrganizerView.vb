Option Explicit On

Imports Janus.Windows.Schedule
Imports System.Data.OleDb
Imports System.Windows.Forms

''' <summary>
''' Calendar panel bound to the signed-in user's Organizer rows. Each add, edit or delete in the
''' Schedule control is written straight to the database through CommitChanges.
''' </summary>
Public Class OrganizerView
Inherits System.Windows.Forms.UserControl

#Region " Variable declarations "

    '''''''''''''''''''''''''''''
    ' Variables and properties
    '''''''''''''''''''''''''''''

    ' Instance of frmMain (MDI)
    Private mfrmMainForm As frmMainNew

    ' Object variables used for adding new items to database
    Private m_objConn As New OleDbConnection(gstrConString)

    ' Used to determine whether or not to show edit form
    Private mblnReminderFormIsLoaded As Boolean
    ''' <summary>
    ''' Gates database writes, caption updates and add tracking. It is False until Load finishes and
    ''' is cleared briefly in CommitChanges while a new ID is assigned.
    ''' </summary>
    Private mblnViewIsLoaded As Boolean

    ' Whether or not to display delete confirmation messagebox
    Private mblnDeleteConfirmation As Boolean = True

    ' Whether or not new appointment is being added to the database
    Private m_blnAddingApp As Boolean = False

    ' selected appointment before showing form
    Private mSchAppRightClicked As ScheduleAppointment

#End Region

    Private WithEvents mReminderForm As frmReminder ' Frmreminderreturnvalue to read in/out values

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Both the caption update and print preview use this reference.
    ''' </summary>
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            mfrmMainForm = Value
        End Set
    End Property

    Public Property frmReminderProperty() As frmReminder
        Get
            Return mReminderForm
        End Get
        Set(ByVal Value As frmReminder)

            ' Assigning the same form does nothing. Assigning any other value, including Nothing,
            ' disposes the form held so far before replacing it.
            If mReminderForm Is Value Then
            Else
                If mReminderForm Is Nothing = False Then
                    mReminderForm.Dispose()
                End If
                mReminderForm = Value
            End If
        End Set
    End Property

    Public Property DeleteConfirmation() As Boolean
        Get
            Return mblnDeleteConfirmation
        End Get
        Set(ByVal Value As Boolean)
            mblnDeleteConfirmation = Value
        End Set
    End Property

    Public ReadOnly Property ScheduleDataSet() As DataSet

        Get

        End Get

    End Property

    Private Sub OrganizerView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Schedule.ContextMenu = CM_Organizer

        Schedule.ImageList = imgLstOrganizer

        ' Get data
        LoadScheduleData()

        ' Get settings
        GetSettings(False)

        ' Set last. Handlers that check this flag ignore the events raised while data and settings
        ' are being applied, so loading writes nothing back to the database.
        mblnViewIsLoaded = True

    End Sub

    Public Sub GetSettings(ByVal blnWaitUntilProgramRestarts As Boolean)

        ' Load the start and end times for the view
        Schedule.WorkStartTime = CDate("12/12/2000 " & gobjSettings.DayStartTime).TimeOfDay
        Schedule.WorkEndTime = CDate("12/12/2000 " & gobjSettings.DayEndTime).TimeOfDay

        'Load appointment interval in view
        Dim sngAppointmentInterval As Short = gobjSettings.AppointmentInterval
        ' Settings 0 to 4 are the Options combo's indexes: 5, 10, 15, 30 and 60 minute slots. Any
        ' other value leaves the current interval unchanged.
        Select Case sngAppointmentInterval
            Case CDbl("0") : Schedule.Interval = Interval.Minutes5
            Case CDbl("1") : Schedule.Interval = Interval.Minutes10
            Case CDbl("2") : Schedule.Interval = Interval.Minutes15
            Case CDbl("3") : Schedule.Interval = Interval.Minutes30
            Case CDbl("4") : Schedule.Interval = Interval.Minutes60
        End Select

        Schedule.ShowTimeAsClocks = gobjSettings.ShowTimeAsClocks
        Schedule.CompressWeekEnds = gobjSettings.CompressWeekendDays

        ' Load first day of week in calendar
        Calendar.FirstDayOfWeek = CType(gobjSettings.FirstDayOfWeek, CalendarDayOfWeek)

        ' Load work week
        Dim newWorkWeekField As ScheduleDayOfWeek = (0)

        ' WorkWeekDays holds one character per day from Monday to Sunday, and "1" marks a working
        ' day, so "1111100" gives Monday to Friday. A string shorter than seven characters makes
        ' Chars throw.
        With gobjSettings
            If .WorkWeekDays.Chars(0) = "1" Then newWorkWeekField = (newWorkWeekField Or ScheduleDayOfWeek.Monday)
            If .WorkWeekDays.Chars(1) = "1" Then newWorkWeekField = (newWorkWeekField Or ScheduleDayOfWeek.Tuesday)
            If .WorkWeekDays.Chars(2) = "1" Then newWorkWeekField = (newWorkWeekField Or ScheduleDayOfWeek.Wednesday)
            If .WorkWeekDays.Chars(3) = "1" Then newWorkWeekField = (newWorkWeekField Or ScheduleDayOfWeek.Thursday)
            If .WorkWeekDays.Chars(4) = "1" Then newWorkWeekField = (newWorkWeekField Or ScheduleDayOfWeek.Friday)
            If .WorkWeekDays.Chars(5) = "1" Then newWorkWeekField = (newWorkWeekField Or ScheduleDayOfWeek.Saturday)
            If .WorkWeekDays.Chars(6) = "1" Then newWorkWeekField = (newWorkWeekField Or ScheduleDayOfWeek.Sunday)
        End With

        Schedule.WorkWeek = newWorkWeekField

        ' Load passes False, so the startup view is applied there. With True the view the user has
        ' now is left as it is.
        If blnWaitUntilProgramRestarts = False Then
            Schedule.View = CType(gobjSettings.StartUpOrganizerView, ScheduleView)
        End If

        ' Printing covers the work hours, so this must follow the WorkStartTime and WorkEndTime
        ' assignments above.
        SchedulePrintDocument1.StartTime = Schedule.WorkStartTime
        SchedulePrintDocument1.EndTime = Schedule.WorkEndTime

    End Sub

    Private Sub LoadScheduleData()
        ' *********************************************************************
        ' *
        ' *  SUB NAME:       LoadScheduleData()
        ' *
        ' *  PARAMETERS:     
        ' *	Name          Value/Ref   Type         Description
        ' *  Nil
        ' *
        ' *  DESCRIPTION:    Fill dataset with all appointments created for
        ' *                  current user
        ' *
        ' *  RETURNS:        Nothing
        ' *
        ' *********************************************************************

        Dim objAdapter As OleDbDataAdapter
        Dim dtsScheduleData As New DataSet
        Dim strSQL As String

        Try

            ' Only rows owned by the signed-in user are loaded. The adapter is given the
            ' connection string, so it uses its own connection rather than m_objConn.
            strSQL = "SELECT MeID, OwnerID, StartDate, Subject, EndDate, ReminderDate, HighPriority, Status, CreatedBy, [Notes] FROM " & _
            "Organizer WHERE OwnerID = " & gintUserID

            ' Typed dataset not used for sake of simplicity in usage, architecture of non-typed data used instead
            objAdapter = New OleDbDataAdapter(strSQL, gstrConString)

            ' Fill DataSet
            objAdapter.Fill(dtsScheduleData, "Organizer")

            ' Set schedule control settings
            With Schedule
                .DataSource = dtsScheduleData
                .DataMember = "Organizer"
                .StartTimeMember = "StartDate"
                .EndTimeMember = "EndDate"
                .TextMember = "Subject"
                ' Owner is bound to the primary key, not to OwnerID. CommitChanges uses app.Owner
                ' as MeID in its UPDATE and DELETE.
                .OwnerMember = "MeID"
                ' The view opens on today's date rather than the date set in the designer.
                .Date = Today
            End With


        Catch objException As Exception

            ' Handle exception
            HandleException(objException, True)

        End Try

    End Sub

    ''' <summary>
    ''' Runs for each appointment read from a bound row. A failure is reported and only that
    ''' appointment's reminder setup is skipped.
    ''' </summary>
    Private Sub Schedule_AppointmentRead(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles Schedule.AppointmentRead
        Try
            ' Show image when the appointment has a reminder
            If Not IsDBNull(e.Appointment.DataRow("ReminderDate")) Then
                ' A ReminderDate of 1 January 1900 is treated like NULL, so the appointment gets
                ' no reminder and no icon.
                If e.Appointment.DataRow("ReminderDate") <> CDate("January 1, 1900") Then
                    e.Appointment.Reminder.Enabled = True
                    ' The reminder fires this long before the start. For example, StartDate 10:00
                    ' with ReminderDate 09:45 gives an interval of 15 minutes.
                    e.Appointment.Reminder.ReminderInterval = e.Appointment.DataRow.Item("StartDate").subtract(e.Appointment.DataRow.Item("ReminderDate"))
                    ' Image 0 of imgLstOrganizer marks appointments that have a reminder.
                    e.Appointment.ImageIndex1 = 0
                End If
            End If
        Catch objException As Exception

            ' Handle exceptions
            HandleException(objException, True)

        End Try
    End Sub
    Private Sub Schedule_Reminder(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles Schedule.Reminder
        ' Appointments with empty text raise no reminder window.
        If e.Appointment.Text = "" Then Exit Sub
        Try
            ' The first due reminder creates the reminder form. Later ones are added to the same
            ' form while it exists.
            If frmReminderProperty Is Nothing Then
                frmReminderProperty = New frmReminder
                frmReminderProperty.CreateReminder(Schedule, e.Appointment)
                frmReminderProperty.OrganizerViewRef = Me
                frmReminderProperty.BringToFront()
                frmReminderProperty.Focus()
            Else
                frmReminderProperty.AddItem(e.Appointment)
            End If
        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub

    Private Sub Schedule_AppointmentChanged(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentChangeEventArgs) Handles Schedule.AppointmentChanged

        ' Appointments with empty text are not saved. m_blnAddingApp stays set in that case, so
        ' the first later change that has text is still inserted as an ADD.
        If e.Appointment.Text = "" Then Exit Sub

        ' A change right after AddingAppointment is inserted; any other change updates the
        ' existing row.
        If m_blnAddingApp = True Then

            CommitChanges("ADD", e.Appointment)

        Else

            CommitChanges("EDIT", e.Appointment)

        End If

    End Sub

    Private Sub Schedule_RemovingAppointment(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentCancelEventArgs) Handles Schedule.RemovingAppointment

        ' With DeleteConfirmation off, removals go ahead without asking.
        If (mblnDeleteConfirmation) Then

            ' DefaultButton2 makes No the default answer. Cancelling keeps the appointment in the
            ' schedule.
            If MsgBox("Are you sure you want to permanently delete the selected appointment(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, Nothing) = vbNo Then
                e.Cancel = True
            End If

        End If

    End Sub

    Private Sub Schedule_AppointmentRemoved(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles Schedule.AppointmentRemoved

        ' The row is found by app.Owner, which holds its MeID.
        CommitChanges("DELETE", e.Appointment)

    End Sub

    Private Sub Schedule_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Schedule.DoubleClick

        AddNewAppointment()

    End Sub

    Private Sub AddNewAppointment()

        Me.Cursor = Cursors.WaitCursor

        Dim frmNewAppointmentForm As New frmAppointment

        With frmNewAppointmentForm

            ' Pass reference to the organizer view instance
            .TheOrganizerView = Me

            ' Add new appointment to form
            .AddAppointment(Schedule.SelectedDays.Start, Schedule.SelectedDays.End)

        End With

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Schedule_AppointmentDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles Schedule.AppointmentDoubleClick

        OpenAppointment()

    End Sub

    Private Sub OpenAppointment()

        If Schedule.SelectedAppointments.Count > 0 Then

            Me.Cursor = Cursors.WaitCursor

            ' Appointments opened from the view are existing rows, so their next change is
            ' committed as an EDIT.
            m_blnAddingApp = False

            ' If multiple appointments selected, open all
            For Each schedAppSelectedApp As ScheduleAppointment In Schedule.SelectedAppointments

                ' Each selected appointment gets its own edit form.
                Dim appForm As New frmAppointment

                appForm.TheOrganizerView = Me

                ' Pass appointment object to the window
                appForm.SelectedScheduleAppointment = schedAppSelectedApp

                ' For each item selected add item to form
                appForm.EditAppointment(schedAppSelectedApp, True, Nothing, Nothing)

            Next

            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub Schedule_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Schedule.KeyUp

        ' Make sure user pressed delete key
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then

            Dim schAppointment As ScheduleAppointment

            ' Counting down from the last index keeps the lower indexes valid if removing an
            ' appointment also drops it from SelectedAppointments.
            For intApp As Integer = Schedule.SelectedAppointments.Count - 1 To 0 Step -1

                schAppointment = Schedule.SelectedAppointments(intApp)
                Schedule.Appointments.Remove(schAppointment)

            Next

        End If

    End Sub

    Private Sub Schedule_AddingAppointment(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AddAppointmentEventArgs) Handles Schedule.AddingAppointment

        ' Flag that app is about to get added
        If mblnViewIsLoaded = False Then Exit Sub

        ' Copied appointments are refused, so a copy is never inserted. Before the view is loaded
        ' this handler returns early and leaves the add flag alone.
        If e.AddAction = Janus.Windows.Schedule.AddAction.Copy Then

            e.Cancel = True
            Exit Sub

        End If

        ' Marks the next AppointmentChanged as an ADD; CommitChanges clears the flag.
        m_blnAddingApp = True

    End Sub

    Private Sub ExpBar_ItemClick(ByVal sender As Object, ByVal e As Janus.Windows.ExplorerBar.ItemEventArgs) Handles ExpBar.ItemClick

        Select Case e.Item.Key
            Case "Day"

                Schedule.View = ScheduleView.Day

            Case "WorkWeek"

                Schedule.View = ScheduleView.WorkWeek

            Case "Week"

                Schedule.View = ScheduleView.Week

            Case "Month"

                Schedule.View = ScheduleView.Month

            Case "Today"

                Schedule.Date = Date.Today

            Case "Open"

                OpenAppointment()

            Case "New"

                AddNewAppointment()

            Case "Delete"

                Dim schAppointment As ScheduleAppointment

                ' Same backward removal as the Delete key handler.
                For intApp As Integer = Schedule.SelectedAppointments.Count - 1 To 0 Step -1

                    schAppointment = Schedule.SelectedAppointments(intApp)
                    Schedule.Appointments.Remove(schAppointment)

                Next

            Case "Preview"

                Dim frmPrintPreview As New frmPrintPreview()

                Try

                    ' Pass instance of main form to print preview form so that prin preview
                    'can set the form to <none> once loaded
                    frmPrintPreview.FormMainInstance = mfrmMainForm

                    ' The preview shows SchedulePrintDocument1, whose time range GetSettings sets
                    ' to the work hours.
                    frmPrintPreview.Show(SchedulePrintDocument1)

                Catch objException As Exception

                    HandleException(objException, True)

                End Try

            Case "Print"

                Try

                    SchedulePrintDocument1.Print()

                Catch objException As Exception

                    HandleException(objException, True)

                End Try

        End Select

    End Sub

    Private Sub Calendar_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calendar.SelectionChanged

        ' Before Load finishes the caption is left alone. After that, mfrmMainForm must have been
        ' set through FormMainInstance.
        If mblnViewIsLoaded = True Then
            ' Update form text
            mfrmMainForm.lblCaption.Text = " " & Format(Calendar.CurrentDate, "Long Date") & " - Organizer"
            mfrmMainForm.Text = mfrmMainForm.lblCaption.Text
        End If

    End Sub

#Region "CONTEXT MENU EVENT PROCESSING PROCS"

    Private Sub CM_Org_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM_Org_New.Click

        AddNewAppointment()

    End Sub

    Private Sub CM_Org_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM_Org_Open.Click

        ' mSchAppRightClicked is Nothing when the right click was not on an appointment, and then
        ' Open does nothing. Selecting it first makes OpenAppointment include it with the rest of
        ' the selection.
        If Not mSchAppRightClicked Is Nothing Then
            mSchAppRightClicked.Selected = True
            OpenAppointment()
        End If

    End Sub

    Private Sub CM_Org_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM_Org_Delete.Click

        Dim schAppointment As ScheduleAppointment

        ' Same backward removal as the Delete key handler.
        For intApp As Integer = Schedule.SelectedAppointments.Count - 1 To 0 Step -1

            schAppointment = Schedule.SelectedAppointments(intApp)
            Schedule.Appointments.Remove(schAppointment)

        Next

    End Sub

    Private Sub CM_Org_View_Day_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM_Org_View_Day.Click

        Schedule.View = ScheduleView.Day

    End Sub

    Private Sub CM_Org_View_Week_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM_Org_View_Week.Click

        Schedule.View = ScheduleView.Week

    End Sub

    Private Sub CM_Org_View_WWeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM_Org_View_WWeek.Click

        Schedule.View = ScheduleView.WorkWeek

    End Sub

    Private Sub CM_Org_View_Month_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM_Org_View_Month.Click

        Schedule.View = ScheduleView.Month

    End Sub

    Private Sub CM_Org_PrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM_Org_PrintPreview.Click

        Dim frmPrintPreview As New frmPrintPreview()

        Try

            ' Pass instance of main form to print preview form so that prin preview
            'can set the form to <none> once loaded
            frmPrintPreview.FormMainInstance = mfrmMainForm

            frmPrintPreview.Show(SchedulePrintDocument1)

        Catch objException As Exception

            HandleException(objException, True)

        End Try

    End Sub

    Private Sub CM_Org_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM_Org_Print.Click

        Try

            SchedulePrintDocument1.Print()

        Catch objException As Exception

            HandleException(objException, True)

        End Try

    End Sub

#End Region

    Private Sub Schedule_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Schedule.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' Captured on right mouse down so the context menu's Open acts on the appointment
            ' under the pointer.
            mSchAppRightClicked = Schedule.GetAppointmentAt(e.X, e.Y)
        End If

    End Sub

    Private Function CommitChanges(ByVal strAction As String, ByVal app As Janus.Windows.Schedule.ScheduleAppointment) As Boolean
        ' *********************************************************************
        ' *
        ' *  FUNCTION NAME:  CommitChanges(strAction)
        ' *
        ' *  PARAMETERS:     
        ' *	Name          Value/Ref   Type         Description
        ' *  strAction     Value       String       A text string specifying the adatabase action the function must 
        ' *                                         commit 
        ' *
        ' *  DESCRIPTION:    This function is used to accept changes from Appointment Scheduler
        ' *                  or any source and commit them to the database.
        ' *
        ' *  RETURNS:        True on success;False on failure
        ' *
        ' *********************************************************************

        Dim oleCmd As OleDbCommand
        Dim ret As Boolean
        Dim strSQL As String
        Dim myReader As OleDbDataReader

        ' Try Catch block added to catch and handle exceptions
        Try

            ' Nothing is written while mblnViewIsLoaded is False. That covers the initial load and
            ' the moment below when the new ID is written into app.Owner, which can raise
            ' AppointmentChanged again. In that case the function returns False.
            If mblnViewIsLoaded = False Then Exit Function

            ' The add flag covers only the first commit after AddingAppointment. Clearing it here
            ' makes every later change to the same appointment an EDIT.
            m_blnAddingApp = False

            If strAction = "ADD" Then

                strSQL = "INSERT INTO Organizer (OwnerID, CreatedBy, StartDate, EndDate, Subject) VALUES (?, ?, ?, ?, ?)"


            ElseIf strAction = "EDIT" Then

                strSQL = "UPDATE Organizer SET StartDate = ?" & _
                ", EndDate = ?, Subject = ?" & _
                " WHERE MeID = ?"

            ElseIf strAction = "DELETE" Then

                strSQL = "DELETE * FROM Organizer WHERE MeID = ?"

            End If

            ' Open connection to the database
            m_objConn.Open()

            ' Create new OleDb command
            oleCmd = New OleDbCommand(strSQL, m_objConn)

            ' Pass the values as parameters
            If strAction = "ADD" Then

                ' OLE DB binds "?" placeholders by position, not by name, so these Add calls must
                ' follow the column order in the SQL above.
                oleCmd.Parameters.AddWithValue("OwnerID", gintUserID)
                oleCmd.Parameters.AddWithValue("CreatedBy", gintUserID)
                oleCmd.Parameters.Add("StartDate", OleDbType.Date).Value = app.StartTime
                oleCmd.Parameters.Add("EndDate", OleDbType.Date).Value = app.EndTime
                oleCmd.Parameters.AddWithValue("Subject", app.Text)

            ElseIf strAction = "EDIT" Then

                oleCmd.Parameters.Add("StartDate", OleDbType.Date).Value = app.StartTime
                oleCmd.Parameters.Add("EndDate", OleDbType.Date).Value = app.EndTime
                oleCmd.Parameters.AddWithValue("Subject", app.Text)
                ' app.Owner holds the row's MeID because OwnerMember is bound to MeID in
                ' LoadScheduleData. A new appointment gets its ID only in the ADD branch below.
                oleCmd.Parameters.AddWithValue("MeID", app.Owner)

            ElseIf strAction = "DELETE" Then

                oleCmd.Parameters.AddWithValue("MeID", app.Owner)

            End If

            ' Execute the non-query Update, Insert or Delete
            oleCmd.ExecuteNonQuery()

            If strAction = "ADD" Then

                ' The INSERT command is disposed and replaced by the ID query, which runs on the
                ' connection still open from the insert.
                If (Not oleCmd Is Nothing) Then

                    oleCmd.Dispose()

                    ' The new row's MeID is read back as the identity generated by the INSERT, on the
                    ' same open connection that ran it. Writing it into app.Owner is what
                    ' lets later EDIT and DELETE calls find this row.
                    strSQL = "SELECT @@IDENTITY"

                    ' Create new OleDb command
                    oleCmd = New OleDbCommand(strSQL, m_objConn)

                    myReader = oleCmd.ExecuteReader()

                    Do While myReader.Read()

                        ' Set this to false so that changes committed to database with ID caught 
                        '(Schedule.AppoinmentChanged > CommitChanges()) event does not trigger again
                        mblnViewIsLoaded = False

                        ' Return new record ID back to the appointment (This sets the app.Owner to the new record's ID)
                        app.Owner = myReader.GetValue(0)

                        ' Set this to true again now that the value has been assigned
                        mblnViewIsLoaded = True

                        Exit Do

                    Loop

                End If

            End If

            ' True only when every step finished. An exception is reported through HandleException
            ' and the function returns False.
            ret = True

        Catch objException As Exception

            ' Handle the exception
            HandleException(objException, True)

        Finally

            If (Not oleCmd Is Nothing) Then
                ' Close the command object
                oleCmd.Dispose()
            End If

            If Not myReader Is Nothing Then
                myReader.Close()
            End If

            ' Close database
            If Not m_objConn Is Nothing Then
                ' The connection is opened once per call and closed here whatever happened, so the
                ' next call finds it closed.
                If m_objConn.State = ConnectionState.Open Then
                    m_objConn.Close()
                End If
            End If

        End Try

        ' Return result
        Return ret

    End Function

    ''' <summary>
    ''' Returns True at once for an unchanged row, and False only when an exception is handled.
    ''' </summary>
    Public Function UpdateAppointment(ByVal dataRow As DataRowView) As Boolean

        ' *********************************************************************
        ' *
        ' *  FUNCTION NAME:  UpdateAppointment()
        ' *
        ' *  PARAMETERS:     
        ' *  Name          Value/Ref   Type         Description
        ' *  dataRow       Value       DataRowView  DataRowView to be checked
        ' *
        ' *  DESCRIPTION:    Check the row state of an appointment row
        ' *
        ' *  RETURNS:        True on success;False on failure
        ' *
        ' *********************************************************************

        Dim rowArray() As DataRow

        Try

            ' If the row state is unchanged then exit function
            If dataRow.Row.RowState = DataRowState.Unchanged Then Return True
            rowArray = New DataRow() {dataRow.Row}

            Select Case dataRow.Row.RowState

                Case DataRowState.Deleted

            End Select

            Return True

        Catch objException As Exception

            HandleException(objException, True)

            Return False

        End Try

    End Function

    Private Sub CreateSelectParameters(ByVal intOwnerID As Integer)
        ' *********************************************************************
        ' *
        ' *  SUB NAME:       CreateSelectParameters()
        ' *
        ' *  PARAMETERS:     
        ' *  Name          Value/Ref   Type     Description
        ' *  intOwnerID	  Value       Integer  Select command parameter
        ' *
        ' *  DESCRIPTION:    Initialise the OwnerID select command parameter and append
        ' *                  the select query.
        ' *
        ' *  RETURNS:        Nothing
        ' *
        ' *********************************************************************

        Dim objSelectOwnerParam As New OleDbParameter("SelectOwnerID", OleDbType.Integer, 0, ParameterDirection.Input, False, 10, 0, _
                                                     "OwnerID", DataRowVersion.Original, intOwnerID)
        Dim selectCommand As New OleDbCommand("SELECT MeID, OwnerID, StartDate, Subject, EndDate, ReminderDate, HighPriority, Status, CreatedBy, [Notes] FROM Organizer WHERE OwnerID = @SelectOwnerID", m_objConn)

        selectCommand.Parameters.Add(objSelectOwnerParam)

    End Sub

    Private Sub CreateInsertParameters()
        ' *********************************************************************
        ' *
        ' *  SUB NAME:       CreateInsertParameters()
        ' *
        ' *  PARAMETERS:     
        ' *  Name          Value/Ref   Type     Description
        ' *  Nil
        ' *
        ' *  DESCRIPTION:    Initialise the OwnerID insert command parameter and append
        ' *                  the insert query.
        ' *
        ' *  RETURNS:        Nothing
        ' *
        ' *********************************************************************

        Dim objInsertOwnerIDParam As New OleDbParameter("InsertOwnerID", OleDbType.Integer, 0, ParameterDirection.Input, False, 10, 0, _
                                                         "OwnerID", DataRowVersion.Current, "")
        Dim objInsertCreatedByParam As New OleDbParameter("InsertCreatedByID", OleDbType.Integer, 0, ParameterDirection.Input, False, 10, 0, _
                                                          "CreatedBy", DataRowVersion.Current, "")
        Dim objInsertStartDateParam As New OleDbParameter("InsertStartDate", OleDbType.DBTimeStamp, 0, ParameterDirection.Input, False, 10, 0, _
                                                            "StartDate", DataRowVersion.Proposed, "")
        Dim objInsertEndDateParam As New OleDbParameter("InsertEndDate", OleDbType.DBTimeStamp, 0, ParameterDirection.Input, False, 10, 0, _
                                                            "EndDate", DataRowVersion.Proposed, "")
        Dim objInsertSubjectParam As New OleDbParameter("InsertSubject", OleDbType.VarWChar, 255, ParameterDirection.Input, False, 0, 0, _
                                                        "Subject", DataRowVersion.Proposed, "")
        Dim objInsertHighPriorityParam As New OleDbParameter("InsertHighPriority", OleDbType.Boolean, 2, ParameterDirection.Input, False, 0, 0, _
                                                             "HighPriority", DataRowVersion.Current, False)
        Dim objInsertStatusParam As New OleDbParameter("InsertStatus", OleDbType.SmallInt, 0, ParameterDirection.Input, False, 10, 0, _
                                                            "Status", DataRowVersion.Current, 0)
        Dim objInsertReminderDateParam As New OleDbParameter("InsertReminderDate", OleDbType.DBTimeStamp, 0, ParameterDirection.Input, True, 10, 0, _
                                                        "ReminderDate", DataRowVersion.Current, "")
        Dim objInsertNotesParam As New OleDbParameter("InsertNotes", OleDbType.VarWChar, 0, ParameterDirection.Input, False, 0, 0, _
                                                    "Notes", DataRowVersion.Current, "")

        ' Create new OleDbCommand object
        Dim newInsertCommand As New OleDbCommand("INSERT INTO Organizer (OwnerID, CreatedBy, StartDate, EndDate, Subject, HighPriority, Status, ReminderDate, [Notes]) " & _
        "VALUES (@InsertOwnerID, @InsertCreatedBy, @InsertStartDate, @InsertEndDate, @InsertSubject, @InsertHighPriority, @InsertStatus, @InsertReminderDate, @InsertNotes)", m_objConn)

        ' Adding OleDbParameters to Command object
        With newInsertCommand
            ' OLE DB binds by position, so parameters are added in the order of the placeholders
            ' in the SQL.
            .Parameters.Add(objInsertOwnerIDParam)
            .Parameters.Add(objInsertCreatedByParam)
            .Parameters.Add(objInsertStartDateParam)
            .Parameters.Add(objInsertEndDateParam)
            .Parameters.Add(objInsertSubjectParam)
            .Parameters.Add(objInsertHighPriorityParam)
            .Parameters.Add(objInsertStatusParam)
            .Parameters.Add(objInsertReminderDateParam)
            .Parameters.Add(objInsertNotesParam)
        End With

    End Sub

    Private Sub CreateUpdateParameters(ByVal intOwnerID As Integer)
        ' *********************************************************************
        ' *
        ' *  SUB NAME:       CreateUpdateParameters()
        ' *
        ' *  PARAMETERS:     
        ' *	Name          Value/Ref   Type         Description
        ' *  intOwnerID	  Value       Integer      Update command parameter
        ' *
        ' *  DESCRIPTION:    Initialise the OwnerID update command parameter and append
        ' *                  the update query.
        ' *
        ' *  RETURNS:        Nothing
        ' *
        ' *********************************************************************

        Dim objUpdateStartDateParam As New OleDbParameter("UpdateStartDate", OleDbType.DBTimeStamp, 0, ParameterDirection.Input, True, 10, 0, _
                                                            "StartDate", DataRowVersion.Current, "")
        Dim objUpdateEndDateParam As New OleDbParameter("UpdateEndDate", OleDbType.DBTimeStamp, 0, ParameterDirection.Input, True, 10, 0, _
                                                            "EndDate", DataRowVersion.Current, "")
        Dim objUpdateReminderDateParam As New OleDbParameter("UpdateReminderDate", OleDbType.DBTimeStamp, 0, ParameterDirection.Input, True, 10, 0, _
                                                        "ReminderDate", DataRowVersion.Current, "")
        Dim objUpdateSubjectParam As New OleDbParameter("UpdateSubject", OleDbType.VarWChar, 255, ParameterDirection.Input, False, 0, 0, _
                                                        "Subject", DataRowVersion.Current, "")
        Dim objUpdateOriginalMeIDParam As New OleDbParameter("UpdateOriginalMeID", OleDbType.Integer, 0, ParameterDirection.Input, False, 10, 0, _
                                                             "MeID", DataRowVersion.Original, "")

        Dim objUpdateStatusParam As New OleDbParameter("UpdateStatus", OleDbType.SmallInt, 0, ParameterDirection.Input, False, 10, 0, _
                                                            "Status", DataRowVersion.Current, "")
        Dim objUpdateHighPriorityParam As New OleDbParameter("UpdateHighPriority", OleDbType.Boolean, 2, ParameterDirection.Input, False, 0, 0, _
                                                           "HighPriority", DataRowVersion.Current, "")
        Dim objUpdateNotesParam As New OleDbParameter("UpdateNotes", OleDbType.VarWChar, 0, ParameterDirection.Input, False, 0, 0, _
                                                "Notes", DataRowVersion.Current, "")
        ' Create new OleDbCommand object
        Dim newUpdateCommand As New OleDbCommand("UPDATE Organizer SET StartDate = @UpdateStartDate, EndDate = @UpdateEndDate, Subject = @UpdateSubject, HighPriority = @UpdateHighPriority, Status = @Status, ReminderDate = @ReminderDate, [Notes] = @UpdateNotes " & _
        "WHERE MeID = @UpdateOriginalMeID", m_objConn)

        ' Add Parameters to Update command
        With newUpdateCommand
            ' Added in the order of the SET list followed by the WHERE key, since OLE DB binds by
            ' position.
            .Parameters.Add(objUpdateStartDateParam)
            .Parameters.Add(objUpdateEndDateParam)
            .Parameters.Add(objUpdateSubjectParam)
            .Parameters.Add(objUpdateHighPriorityParam)
            .Parameters.Add(objUpdateStatusParam)
            .Parameters.Add(objUpdateReminderDateParam)
            .Parameters.Add(objUpdateNotesParam)
            .Parameters.Add(objUpdateOriginalMeIDParam)
        End With

    End Sub

    Private Sub CreateDeleteParameters()
        ' *********************************************************************
        ' *
        ' *  SUB NAME:       CreateDeleteParameters()
        ' *
        ' *  PARAMETERS:     
        ' *	Name          Value/Ref   Type         Description
        ' *  Nil
        ' *
        ' *  DESCRIPTION:    Initialise the MeID delete command parameter and append
        ' *                  the delete query.
        ' *
        ' *  RETURNS:        Nothing
        ' *
        ' *********************************************************************

        Dim objDeleteOriginalMeIDParam As New OleDbParameter("DeleteOriginalMeID", OleDbType.Integer, 0, ParameterDirection.Input, _
                                                            False, 10, 0, "MeID", DataRowVersion.Original, "")

        ' Create new OleDbCommand object
        Dim newDeleteCommand As New OleDbCommand("DELETE * FROM Organizer WHERE MeID = @DeleteOriginalMeID", m_objConn)


        ' Add parameters to Delete command
        newDeleteCommand.Parameters.Add(objDeleteOriginalMeIDParam)

    End Sub

    ''' <summary>
    ''' For inserts the owner and creator are always set to the signed-in user, whatever the row
    ''' holds. The lookups use the names given in CreateInsertParameters, so renaming a parameter
    ''' there breaks this.
    ''' </summary>
    Private Sub OnRowUpdating(ByVal objSender As Object, ByVal objArgs As OleDbRowUpdatingEventArgs)
        ' *********************************************************************
        ' *
        ' *  SUB NAME:       OnRowUpdating()
        ' *
        ' *  PARAMETERS:     
        ' *	Name          Value/Ref   Type                        Description
        ' *  objSender     Value       Object                      The DataAdapter
        ' *  objArgs       Value       OleDbRowUpdatingEventArgs   OleDb provider specific event arguments.
        ' *
        ' *  DESCRIPTION:    This procedure handles DataAdapter.OnRowUpdating events and assigns
        ' *                  the owner and creator IDs when the StatementType is 'Insert'.
        ' *
        ' *  RETURNS:        Nothing
        ' *
        ' *********************************************************************

        Select Case System.Enum.GetName(objArgs.StatementType.GetType(), objArgs.StatementType)

            ' StatementType is matched by its enum name, so these strings must equal the member
            ' names.
            Case "Select"

                '--- Nothing to do

            Case "Insert"

                '--- Assign the OwnerID
                objArgs.Command.Parameters("InsertOwnerID").Value = gintUserID

                '--- Assign the CreatedBy ID
                objArgs.Command.Parameters("InsertCreatedByID").Value = gintUserID

            Case "Update"

                '--- Nothing to do

            Case "Delete"

                '--- Nothing to do

        End Select

    End Sub


    Private Sub OrganizerView_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        ' Each visibility change alternates the right margin between 6 and 5; any other starting
        ' value becomes 6.
        If Me.ExpBar.RightMargin = 6 Then
            Me.ExpBar.RightMargin = 5
        Else
            Me.ExpBar.RightMargin = 6

        End If

    End Sub

End Class
