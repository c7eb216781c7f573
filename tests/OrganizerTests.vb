Imports System.Reflection
Imports Janus.Windows.Schedule

''' <summary>
''' The organizer as a user reaches it from the main window: its views, appointments, printing,
''' reminders and the Options that shape it.
''' </summary>
Public Class OrganizerTests

    ''' <summary>Shows the organizer through the View menu and returns it.</summary>
    Private Function ShowOrganizer(ByVal frmMain As frmMainNew) As OrganizerView
        ' The menu item toggles the organizer, so this shows it only when it is hidden at the time
        ' of the call; DoEvents lets the panel take the view before it is looked up.
        frmMain.mnuShowHideOrganizer.PerformClick()
        Application.DoEvents()
        ' Single throws when the panel holds no OrganizerView or more than one, so a failed toggle
        ' stops the test here rather than later.
        Return frmMain.pnlRightGridAbcContainer.Controls.OfType(Of OrganizerView)().Single()
    End Function

    ''' <summary>Adds an appointment row for the signed-in user; reminder is Nothing for none.</summary>
    Private Sub AddRow(ByVal subject As String, ByVal start As Date, Optional ByVal reminder As Object = Nothing)
        ' A missing reminder is stored as midnight on 1900-01-01, the same value a Dismiss later
        ' writes back. The dismiss tests compare against it.
        If reminder Is Nothing Then reminder = #1/1/1900#
        ' Every row gets a 30-minute length, normal priority and status 0. A 9:00 start therefore
        ' ends at 9:30, which later tests rely on when they move times.
        Query("INSERT INTO Organizer (OwnerID, CreatedBy, StartDate, EndDate, Subject, ReminderDate, HighPriority, Status) VALUES (?, ?, ?, ?, ?, ?, 0, 0)",
              gintUserID, gintUserID, Stamp(start), Stamp(start.AddMinutes(30)), subject, Stamp(CDate(reminder)))
    End Sub

    Private Function Stamp(ByVal d As Date) As String
        ' The rows are written as text in this form, and a later query compares ReminderDate
        ' against the string '1900-01-01 00:00:00'.
        Return d.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>Clicks the side bar item with this key, as a mouse click on it does.</summary>
    Private Sub SideBar(ByVal view As OrganizerView, ByVal key As String)
        ' The explorer bar's non-public Boxes method is called through reflection. It yields each
        ' drawn item with its rectangle, so the click can hit real screen coordinates.
        Dim boxes As IEnumerable = CType(view.ExpBar.GetType().GetMethod("Boxes", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(view.ExpBar, Nothing), IEnumerable)
        For Each box As KeyValuePair(Of Drawing.Rectangle, Object) In boxes
            If TypeOf box.Value Is Janus.Windows.ExplorerBar.ExplorerBarItem AndAlso CType(box.Value, Janus.Windows.ExplorerBar.ExplorerBarItem).Key = key Then
                ' The click lands 30 pixels right of and 5 pixels below the item's top-left
                ' corner, inside its box. It is raised as OnMouseUp, the event the bar acts on.
                Raise(view.ExpBar, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, box.Key.X + 30, box.Key.Y + 5, 0))
                Exit Sub
            End If
        Next
        ' An unknown key fails the test with that key as the message, rather than silently
        ' clicking nothing.
        Throw New ArgumentException(key)
    End Sub

    ''' <summary>Clicks the tool bar button with this tag; posted, as a click is.</summary>
    Private Sub ToolBarClick(ByVal bar As ToolBar, ByVal tag As String)
        ' BeginInvoke queues the click and returns at once. The click runs the next time messages
        ' are pumped, for example inside WaitFor.
        bar.BeginInvoke(New MethodInvoker(Sub() ClickButton(bar, tag)))
    End Sub

    ''' <summary>Lets events run until the condition holds, for up to the given seconds.</summary>
    Private Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        ' Polls every 50 ms while pumping messages, so posted clicks and timers can run between
        ' checks.
        Do Until condition() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' The condition is checked once more after the loop, so a state reached right at the limit
        ' still counts as success.
        Return condition()
    End Function

    Private Function OpenForm(Of T As Form)() As T
        ' Gives the last visible form of type T in Application.OpenForms, or Nothing when none is
        ' shown. Hidden and closed-but-listed forms are skipped.
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>Types a subject into the new appointment window and saves it.</summary>
    Private Function SaveNew(ByVal subject As String) As Func(Of Form, Boolean)
        ' The handler declines any form other than the appointment window by returning False. For
        ' that window it fills the subject and posts Save and Close.
        Return Function(f)
                   If Not TypeOf f Is frmAppointment Then Return False
                   CType(f, frmAppointment).txtSubject.Text = subject
                   ToolBarClick(CType(f, frmAppointment).tbrMain, "SaveClose")
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub OrganizerShowsTheUsersAppointmentsInEachView()
        NewDatabase()
        AddRow("Mine", Today.AddHours(10))
        ' The second row is inserted directly under another owner (gintUserID + 1), so only "Mine"
        ' may reach the schedule below.
        Query("INSERT INTO Organizer (OwnerID, CreatedBy, StartDate, EndDate, Subject) VALUES (?, ?, ?, ?, 'Theirs')",
              gintUserID + 1, gintUserID + 1, Stamp(Today.AddHours(11)), Stamp(Today.AddHours(12)))
        Dim frmMain As frmMainNew = ShowMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)
        Assert.True(view.Visible)
        Assert.Equal(New String() {"Mine"}, view.Schedule.Appointments.Cast(Of ScheduleAppointment)().Select(Function(a) a.Text).ToArray())
        ' The caption carries the selected day in long date form, followed by " - Organizer".
        Assert.Contains(Format(Today, "Long Date") & " - Organizer", frmMain.lblCaption.Text)

        SideBar(view, "Week")
        Assert.Equal(ScheduleView.Week, view.Schedule.View)
        ' A week spans seven days, so its last selected day falls six days after its first.
        Assert.Equal(6, (view.Calendar.SelectionEnd - view.Calendar.SelectionStart).Days)
        SideBar(view, "WorkWeek")
        Assert.Equal(ScheduleView.WorkWeek, view.Schedule.View)
        ' The work week is checked by its first and last days, Monday through Friday.
        Assert.Equal(DayOfWeek.Monday, view.Calendar.SelectionStart.DayOfWeek)
        Assert.Equal(DayOfWeek.Friday, view.Calendar.SelectionEnd.DayOfWeek)
        SideBar(view, "Month")
        Assert.Equal(ScheduleView.Month, view.Schedule.View)
        SideBar(view, "Day")
        Assert.Equal(ScheduleView.Day, view.Schedule.View)

        ' Another day picked in the calendar, then Today brings the schedule back.
        view.Calendar.SetDate(Today.AddDays(9))
        ' Picking a day in the calendar alone must update the caption. No side bar click is
        ' involved.
        Assert.Contains(Format(Today.AddDays(9), "Long Date"), frmMain.lblCaption.Text)
        SideBar(view, "Today")
        ' Today has to reset both the schedule date and the calendar selection, which were moved 9
        ' days ahead.
        Assert.Equal(Today, view.Schedule.Date)
        Assert.Equal(Today, view.Calendar.SelectionStart)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub AddAppointmentFromSlotSideBarAndContextMenu()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)

        ' A double click on the first slot of the day.
        MouseDownOn(view.Schedule, MouseButtons.Left, 100, 25)
        Dim slot As DateRange = view.Schedule.SelectedDays
        ' The same slot is then opened by a double click, so the new appointment should take that
        ' slot's start and end.
        Answering(SaveNew("By slot"), Sub() Raise(view.Schedule, "OnDoubleClick", EventArgs.Empty))
        Answering(SaveNew("By side bar"), Sub() SideBar(view, "New"))
        Answering(SaveNew("By menu"), Sub() view.CM_Org_New.PerformClick())

        ' Ordering by MeID gives insertion order, so the subjects should follow the three ways of
        ' adding, in the order used.
        Dim rows As DataTable = Query("SELECT Subject, StartDate, EndDate, OwnerID FROM Organizer ORDER BY MeID")
        Assert.Equal(New String() {"By slot", "By side bar", "By menu"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Subject"))).ToArray())
        Assert.Equal(slot.Start, CDate(rows.Rows(0)("StartDate")))
        Assert.Equal(slot.End, CDate(rows.Rows(0)("EndDate")))
        Assert.Equal(gintUserID, CInt(rows.Rows(0)("OwnerID")))
        ' All three saved appointments appear in the schedule without a reload.
        Assert.Equal(3, view.Schedule.Appointments.Count)

        ' Typed in place on a free slot, it is saved as its own row, which a delete then finds.
        MouseDownOn(view.Schedule, MouseButtons.Left, 100, 300)
        Raise(view.Schedule, "OnKeyPress", New KeyPressEventArgs("L"c))
        Dim editor As TextBox = view.Schedule.Controls.OfType(Of TextBox)().Single()
        editor.Text = "Lunch"
        ' Enter commits the typed subject. The dialog this raises is answered OK, and DoEvents
        ' lets the save finish before the row count is read.
        Answering(Function(f) Press(f, "OK"), Sub()
                                                  Raise(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                                  Application.DoEvents()
                                              End Sub)
        Assert.Equal(1, Query("SELECT * FROM Organizer WHERE Subject = 'Lunch'").Rows.Count)
        ' The in-place appointment is still selected, so the side bar Delete, once confirmed,
        ' removes that row.
        Answering(Function(f) Press(f, "Yes"), Sub() SideBar(view, "Delete"))
        Assert.Equal(0, Query("SELECT * FROM Organizer WHERE Subject = 'Lunch'").Rows.Count)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub OpenAndEditAppointmentWithTheHourSelector()
        NewDatabase()
        AddRow("Dentist", Today.AddHours(9))
        AddRow("Surgery", Today.AddDays(1).AddHours(10))
        ' Surgery gets high priority and a note, so stepping between the two appointments can show
        ' that these fields change with each one.
        Query("UPDATE Organizer SET HighPriority = 1, Notes = 'Fast' WHERE Subject = 'Surgery'")
        Dim frmMain As frmMainNew = ShowMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)

        ' A double click on the appointment, which fills the first row of the day.
        MouseDownOn(view.Schedule, MouseButtons.Left, 100, 25)
        Raise(view.Schedule, "OnDoubleClick", EventArgs.Empty)
        Dim frm As frmAppointment = OpenForm(Of frmAppointment)()
        Assert.Equal("Dentist", frm.txtSubject.Text)

        ' Down and Up show each appointment's own priority and notes, which are not edits.
        ToolBarClick(frm.tbrMain, "Down")
        Assert.True(WaitFor(Function() frm.txtSubject.Text = "Surgery", 5))
        ' Priority index 1 and the note "Fast" belong to Surgery. Dentist shows index 0 and an
        ' empty note.
        Assert.Equal({"1", "Fast"}, {CStr(frm.cboPriority.SelectedIndex), frm.txtNotes.Text})
        ToolBarClick(frm.tbrMain, "Up")
        Assert.True(WaitFor(Function() frm.txtSubject.Text = "Dentist", 5))
        Assert.Equal({"0", ""}, {CStr(frm.cboPriority.SelectedIndex), frm.txtNotes.Text})
        ' Moving without typing leaves the window unedited, so Down stays enabled.
        Assert.True(frm.tbrMain.Buttons.Cast(Of ToolBarButton)().First(Function(b) CStr(b.Tag) = "Down").Enabled)

        ' A reminder set on a saved appointment is the one its schedule item keeps.
        ToolBarClick(frm.tbrMain, "Down")
        Assert.True(WaitFor(Function() frm.txtSubject.Text = "Surgery", 5))
        ' Surgery starts tomorrow at 10:00, and the expected reminder is 9:30. Reminder index 6 is
        ' thus taken as half an hour before the start.
        frm.cboReminder.SelectedIndex = 6
        ToolBarClick(frm.tbrMain, "SaveClose")
        Assert.True(WaitFor(Function() frm.IsDisposed, 5))
        ' Appointments(1) is Surgery, the later of the two rows in the schedule.
        Assert.Equal(Today.AddDays(1).AddHours(9.5), view.Schedule.Appointments(1).Reminder.GetReminderDateTime())

        MouseDownOn(view.Schedule, MouseButtons.Left, 100, 25)
        Raise(view.Schedule, "OnDoubleClick", EventArgs.Empty)
        frm = OpenForm(Of frmAppointment)()
        Assert.Equal("Dentist", frm.txtSubject.Text)

        ' A typed note marks the appointment edited, so moving to another one is held back.
        Raise(frm.txtNotes, "OnKeyPress", New KeyPressEventArgs("x"c))
        frm.txtNotes.Text = "x"
        ' A key press in the notes marks the window edited, which disables Down until the edit is
        ' saved or closed.
        Assert.False(frm.tbrMain.Buttons.Cast(Of ToolBarButton)().First(Function(b) CStr(b.Tag) = "Down").Enabled)

        frm.txtSubject.Text = "Dentist visit"
        frm.btnEndTime.PerformClick()
        Dim frmHours As frmHourSelector = OpenForm(Of frmHourSelector)()
        ' Picking 11:30 in the hour selector sets the end time and hides the selector.
        Raise(frmHours.lbl1130, "OnClick", EventArgs.Empty)
        Assert.False(frmHours.Visible)
        ToolBarClick(frm.tbrMain, "SaveClose")
        Assert.True(WaitFor(Function() frm.IsDisposed, 5))

        Dim row As DataRow = Query("SELECT Subject, EndDate, Notes FROM Organizer").Rows(0)
        Assert.Equal("Dentist visit", row("Subject"))
        ' Dentist started at 9:00, so the new end is 11:30, or 11.5 hours after midnight, in the
        ' database and in the schedule item.
        Assert.Equal(Today.AddHours(11.5), CDate(row("EndDate")))
        Assert.Equal("x", row("Notes"))
        Assert.Equal("Dentist visit", view.Schedule.Appointments(0).Text)
        Assert.Equal(Today.AddHours(11.5), view.Schedule.Appointments(0).EndTime)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub MovingTheStartOfAnAppointmentWithAReminderKeepsItsLength()
        NewDatabase()
        ' The reminder at 8:45 makes this an appointment with a reminder. The row runs from 9:00
        ' to 9:30.
        AddRow("Dentist", Today.AddHours(9), Today.AddHours(8.75))
        Dim frmMain As frmMainNew = ShowMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)
        MouseDownOn(view.Schedule, MouseButtons.Left, 100, 25)
        Raise(view.Schedule, "OnDoubleClick", EventArgs.Empty)
        Dim frm As frmAppointment = OpenForm(Of frmAppointment)()

        frm.btnStartTime.PerformClick()
        Raise(OpenForm(Of frmHourSelector)().lbl1000, "OnClick", EventArgs.Empty)
        ' Moving the start from 9:00 to 10:00 keeps the 30-minute length, so the end becomes
        ' 10:30.
        Assert.Equal(Today.AddHours(10.5), frm.calEndDate.Value.Date.Add(frm.calEndTime.Value.TimeOfDay))
        frm.Close()
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub DeleteAppointmentOnlyOnceConfirmed()
        NewDatabase()
        AddRow("Dentist", Today.AddHours(9))
        Dim frmMain As frmMainNew = ShowMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)
        MouseDownOn(view.Schedule, MouseButtons.Left, 100, 25)

        ' The Delete key arrives through OnKeyUp. The confirmation text is recorded and answered
        ' No, so both the row and the schedule item must remain.
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "No"), Sub() Raise(view.Schedule, "OnKeyUp", New KeyEventArgs(Keys.Delete)))
        Assert.Contains(seen, Function(s) s.Contains("permanently delete"))
        Assert.Equal(1, Query("SELECT * FROM Organizer").Rows.Count)
        Assert.Equal(1, view.Schedule.Appointments.Count)

        Answering(Function(f) Press(f, "Yes"), Sub() SideBar(view, "Delete"))
        Assert.Equal(0, Query("SELECT * FROM Organizer").Rows.Count)
        Assert.Equal(0, view.Schedule.Appointments.Count)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub PrintAndPreviewTheSchedule()
        NewDatabase()
        ' A random tag makes this run's appointment text unique, so printed output from other runs
        ' cannot match it.
        Dim tag As String = "Org" & Guid.NewGuid().ToString("N").Substring(0, 6)
        AddRow(tag, Today.AddHours(10))
        Dim frmMain As frmMainNew = ShowMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)
        ' The bound is set one second back so that output from the print just below is not
        ' excluded at the edge of the same second.
        Dim started As Date = Now.AddSeconds(-1)

        SideBar(view, "Print")
        Assert.True(WaitFor(Function() PrintedTexts(started).Any(Function(text) text.Contains(tag)), 20))

        ' The main window keeps its place and size through any number of previews.
        Dim bounds As Drawing.Rectangle = frmMain.Bounds
        view.CM_Org_PrintPreview.PerformClick()
        Dim frmPreview As frmPrintPreview = OpenForm(Of frmPrintPreview)()
        ToolBarClick(frmPreview.tbrMain, "Close")
        Assert.True(WaitFor(Function() frmPreview.IsDisposed AndAlso frmMain.Visible, 5))
        ' Closing the preview must return the main window to its exact earlier bounds.
        Assert.Equal(bounds, frmMain.Bounds)

        view.CM_Org_PrintPreview.PerformClick()
        frmPreview = OpenForm(Of frmPrintPreview)()
        Assert.Same(view.SchedulePrintDocument1, frmPreview.PrintPreviewControl1.Document)
        ' The main window is hidden while the preview shows the schedule's own print document.
        Assert.False(frmMain.Visible)
        Assert.True(WaitFor(Function() view.SchedulePrintDocument1.PrintController.IsPreview, 5))

        ' After the preview, its own Print and a later Print of the schedule each reach the printer.
        Dim printed As Func(Of Integer) = Function() PrintedTexts(started).Where(Function(text) text.Contains(tag)).Count()
        ToolBarClick(frmPreview.tbrMain, "Print")
        Assert.True(WaitFor(Function() frmPreview.IsDisposed AndAlso frmMain.Visible, 5))
        Assert.Equal(bounds, frmMain.Bounds)
        ' The first Print counted 1, so the Print from the preview makes 2. The side bar Print
        ' after it makes 3.
        Assert.True(WaitFor(Function() printed() = 2, 20))
        SideBar(view, "Print")
        Assert.True(WaitFor(Function() printed() = 3, 20))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ReminderShowsWhenDueAndDismissIsKept()
        NewDatabase()
        ' The reminder lies one minute in the past, so it is due as soon as the organizer starts
        ' and the window should open within 5 seconds.
        AddRow("Dentist", Now.AddMinutes(10), Now.AddMinutes(-1))
        Dim frmMain As frmMainNew = ShowMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)

        Assert.True(WaitFor(Function() OpenForm(Of frmReminder)() IsNot Nothing, 5))
        Dim frm As frmReminder = OpenForm(Of frmReminder)()
        Assert.Equal("Dentist", frm.lvwReminders.Items(0).Text)
        Assert.Equal(0, view.Schedule.Appointments(0).ImageIndex1)

        Press(frm, "Dismiss")
        Assert.True(WaitFor(Function() frm.IsDisposed, 5))
        ' Dismiss writes the no-reminder value to the row, and the schedule item's reminder is
        ' turned off.
        Assert.Equal(#1/1/1900#, CDate(Query("SELECT ReminderDate FROM Organizer").Rows(0)(0)))
        Assert.False(view.Schedule.Appointments(0).Reminder.Enabled)
        ' Closing the reminder window also clears the view's reference to it.
        Assert.Null(view.frmReminderProperty)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ReminderShowsFromTheStartOnTheContactsView()
        NewDatabase()
        ' The reminder falls due 2 seconds after the window opens, while the organizer is never
        ' shown. It must still appear within 10 seconds.
        AddRow("Dentist", Now.AddMinutes(10), Now.AddSeconds(2))
        Dim frmMain As frmMainNew = ShowMainWindow()
        Assert.True(WaitFor(Function() OpenForm(Of frmReminder)() IsNot Nothing, 10))
        Assert.Equal("Dentist", OpenForm(Of frmReminder)().lvwReminders.Items(0).Text)
        Assert.False(frmMain.CurrentViewIsOrganizer)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ReminderWindowSnoozeOpenDeleteAndDismissAll()
        NewDatabase()
        ' A and B are already due. C and D fall due 8 seconds later, so the window first lists 2
        ' items.
        Dim later As Date = Now.AddSeconds(8)
        AddRow("A", Now.AddMinutes(10), Now.AddMinutes(-1))
        AddRow("B", Now.AddMinutes(20), Now.AddMinutes(-1))
        AddRow("C", Now.AddMinutes(30), later)
        AddRow("D", Now.AddMinutes(40), later)
        Dim frmMain As frmMainNew = ShowMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)
        Assert.True(WaitFor(Function() OpenForm(Of frmReminder)() IsNot Nothing AndAlso OpenForm(Of frmReminder)().lvwReminders.Items.Count = 2, 5))
        Dim frm As frmReminder = OpenForm(Of frmReminder)()

        ' Snooze puts off A's reminder in memory only.
        Dim app As ScheduleAppointment = CType(frm.lvwReminders.Items(0).Tag, ScheduleAppointment)
        Assert.Equal("A", app.Text)
        Press(frm, "Snooze")
        Assert.True(WaitFor(Function() frm.lvwReminders.Items.Count = 1, 5))
        ' Snooze moves A's reminder time forward in memory, while its stored ReminderDate stays a
        ' real date rather than 1900-01-01.
        Assert.True(app.Reminder.GetReminderDateTime() > Now)
        Assert.NotEqual(#1/1/1900#, CDate(Query("SELECT ReminderDate FROM Organizer WHERE Subject = 'A'").Rows(0)(0)))

        ' Open shows B.
        Press(frm, "Open")
        ' With A snoozed, B is the only listed item, so Open shows B.
        Assert.True(WaitFor(Function() OpenForm(Of frmAppointment)() IsNot Nothing, 5))
        Dim frmApp As frmAppointment = OpenForm(Of frmAppointment)()
        Assert.Equal("B", frmApp.txtSubject.Text)
        frmApp.Close()

        ' Deleting B, the last one listed, closes the window; C and D's reminders still come.
        Answering(Function(f) Press(f, "Yes"), Sub()
                                                  Press(frm, "Delete")
                                                  WaitFor(Function() frm.IsDisposed, 5)
                                              End Sub)
        Assert.True(frm.IsDisposed)
        Assert.Equal(0, Query("SELECT * FROM Organizer WHERE Subject = 'B'").Rows.Count)
        ' After the window closes with B deleted, C and D fall due and reopen it with 2 items. The
        ' 15-second limit covers the 8-second delay.
        Assert.True(WaitFor(Function() OpenForm(Of frmReminder)() IsNot Nothing AndAlso OpenForm(Of frmReminder)().lvwReminders.Items.Count = 2, 15))
        frm = OpenForm(Of frmReminder)()

        Press(frm, "Dismiss All")
        Assert.True(WaitFor(Function() frm.IsDisposed, 5))
        ' Rows A, C and D remain. Dismiss All clears C and D, while A keeps its stored date from
        ' the snooze, so exactly 2 rows hold the no-reminder value.
        Assert.Equal(2, Query("SELECT * FROM Organizer WHERE ReminderDate = '1900-01-01 00:00:00'").Rows.Count)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub OptionsShapeTheOrganizer()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)
        ' These settings are copied before the Options dialog changes them and are restored in
        ' Finally, so later tests start from the same values.
        Dim saved() As Object = {gobjSettings.AppointmentInterval, gobjSettings.FirstDayOfWeek, gobjSettings.DayStartTime, gobjSettings.WorkWeekDays, gobjSettings.StartUpOrganizerView}
        Try
            Answering(Function(f)
                          If Not TypeOf f Is frmOptionsNew Then Return False
                          With CType(f, frmOptionsNew)
                              .cboAppointmentInterval.SelectedIndex = 1
                              .cboFirstWeekDay.SelectedIndex = 1
                              ' Only the time of day is expected to matter; the date part of this
                              ' value does not reach the assertion.
                              .jccStartTime.Value = #12/12/2000 8:00:00 AM#
                              .chkSat.Checked = True
                              .cboOrganizerView.SelectedIndex = 1
                          End With
                          Return Press(f, "Save")
                      End Function, Sub() frmMain.mnuOptions.PerformClick())

            ' Interval index 1 gives ten-minute slots, and first-weekday index 1 gives Monday.
            Assert.Equal(Interval.Minutes10, view.Schedule.Interval)
            Assert.Equal(TimeSpan.FromHours(8), view.Schedule.WorkStartTime)
            Assert.Equal(CalendarDayOfWeek.Monday, view.Calendar.FirstDayOfWeek)
            ' WorkWeek is a flag set, so Saturday is tested with a bitwise And.
            Assert.NotEqual(0, view.Schedule.WorkWeek And ScheduleDayOfWeek.Saturday)
            ' The start-up view waits for the next start.
            Assert.Equal(ScheduleView.Day, view.Schedule.View)
            frmMain.Close()

            frmMain = OpenMainWindow()
            ' Organizer view index 1 takes effect at the next start, where the organizer opens in
            ' Month view.
            Assert.Equal(ScheduleView.Month, ShowOrganizer(frmMain).Schedule.View)
            frmMain.Close()
        Finally
            gobjSettings.AppointmentInterval = saved(0)
            gobjSettings.FirstDayOfWeek = saved(1)
            gobjSettings.DayStartTime = saved(2)
            gobjSettings.WorkWeekDays = saved(3)
            gobjSettings.StartUpOrganizerView = saved(4)
            gobjSettings.SaveSettings()
        End Try
    End Sub

    <Fact>
    Public Sub RightClickedAppointmentIsTheOneDeletedFromTheContextMenu()
        NewDatabase()
        AddRow("Dentist", Today.AddHours(9))
        AddRow("Lunch", Today.AddHours(10))
        Dim frmMain As frmMainNew = ShowMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)
        MouseDownOn(view.Schedule, MouseButtons.Left, 100, 25)
        ' Each pixel row at x = 100 is scanned for the first one whose appointment is Lunch. Rows
        ' with no appointment give Nothing and are skipped, and First throws if Lunch is never
        ' hit.
        Dim y As Integer = Enumerable.Range(0, view.Schedule.Height).First(Function(i) view.Schedule.GetAppointmentAt(100, i)?.Text = "Lunch")
        ' The right click selects Lunch even though Dentist was left-clicked before, so the
        ' context menu must delete Lunch.
        MouseDownOn(view.Schedule, MouseButtons.Right, 100, y)
        Answering(Function(f) Press(f, "Yes"), Sub() view.CM_Org_Delete.PerformClick())
        Assert.Equal(New String() {"Dentist"}, Query("SELECT Subject FROM Organizer").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub AppointmentDateBoxesDropDownACalendarInTheOrganizerCalendarsFont()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)
        Dim sizes As New List(Of Single)
        Answering(Function(f)
                      ' Any prompt other than the appointment window is answered No. Both font
                      ' sizes are taken from the appointment window.
                      If Not TypeOf f Is frmAppointment Then Return Press(f, "No")
                      sizes.Add(CType(f, frmAppointment).calStartDate.CalendarFont.Size)
                      sizes.Add(CType(f, frmAppointment).calEndDate.CalendarFont.Size)
                      ' Close is posted, so the window stays open until messages are next pumped.
                      ToolBarClick(CType(f, frmAppointment).tbrMain, "Close")
                      Return True
                  End Function, Sub() SideBar(view, "New"))
        ' The size at which Mono's month calendar draws the day numbers.
        Assert.Equal({view.Calendar.Font.Size, view.Calendar.Font.Size}, sizes)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub SideBarAddTakesTheIntervalJustSetInOptions()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Dim view As OrganizerView = ShowOrganizer(frmMain)
        Dim saved As Short = gobjSettings.AppointmentInterval
        Try
            Answering(Function(f)
                          If Not TypeOf f Is frmOptionsNew Then Return False
                          ' Interval index 4 is expected to give one-hour appointments, as the
                          ' assertion on the row's length shows.
                          CType(f, frmOptionsNew).cboAppointmentInterval.SelectedIndex = 4
                          Return Press(f, "Save")
                      End Function, Sub() frmMain.mnuOptions.PerformClick())
            Answering(SaveNew("An hour"), Sub() SideBar(view, "New"))
            Dim row As DataRow = Query("SELECT StartDate, EndDate FROM Organizer").Rows(0)
            ' A new appointment from the side bar takes the interval just saved. With one-hour
            ' slots, its end is one hour after its start.
            Assert.Equal(TimeSpan.FromHours(1), CDate(row("EndDate")) - CDate(row("StartDate")))
        Finally
            gobjSettings.AppointmentInterval = saved
            gobjSettings.SaveSettings()
        End Try
        ' The main window is closed only after the setting has been restored and saved.
        frmMain.Close()
    End Sub

End Class
