' Stand-in for the Janus.Windows.Schedule controls (Schedule, Calendar, SchedulePrintDocument), which cannot be had.
' Only the members the program calls. Schedule is an owner-drawn UserControl: one column per day (day, work week,
' week views) with one row per Interval slot over the work hours, or a six-week grid (month view). It binds one
' appointment per row of its DataSource, raises its events, and checks reminders with its own timer.
' Calendar is a MonthCalendar whose selection drives the schedule's dates. SchedulePrintDocument prints the
' schedule's appointments as plain text lines.

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace Janus.Windows.Schedule

    Public Enum ScheduleView
        Day = 0
        Month = 1
        Week = 2
        WorkWeek = 3
    End Enum

    Public Enum Interval
        Minutes5 = 5
        Minutes10 = 10
        Minutes15 = 15
        Minutes30 = 30
        Minutes60 = 60
    End Enum

    Public Enum ClockStyle
        Angular
    End Enum

    ' One bit per day, 1 << DayOfWeek.
    <Flags()> Public Enum ScheduleDayOfWeek
        Sunday = 1
        Monday = 2
        Tuesday = 4
        Wednesday = 8
        Thursday = 16
        Friday = 32
        Saturday = 64
    End Enum

    Public Enum CalendarDayOfWeek
        Sunday = 0
        Monday = 1
        Tuesday = 2
        Wednesday = 3
        Thursday = 4
        Friday = 5
        Saturday = 6
    End Enum

    Public Enum CalendarSelectionStyle
        RoundCorners
    End Enum

    Public Enum AppointmentChange
        Text
        StartTime
        EndTime
        ReminderChanged
        RemindNow
    End Enum

    Public Enum AddAction
        [New]
        Copy
    End Enum

    Public Class DateRange
        Private mStart, mEnd As Date
        Public Sub New(ByVal start As Date, ByVal [end] As Date)
            mStart = start
            mEnd = [end]
        End Sub
        Public ReadOnly Property Start() As Date
            Get
                Return mStart
            End Get
        End Property
        Public ReadOnly Property [End]() As Date
            Get
                Return mEnd
            End Get
        End Property
    End Class

    Public Class AppointmentEventArgs
        Inherits EventArgs
        Private mApp As ScheduleAppointment
        Public Sub New(ByVal app As ScheduleAppointment)
            mApp = app
        End Sub
        Public ReadOnly Property Appointment() As ScheduleAppointment
            Get
                Return mApp
            End Get
        End Property
    End Class

    Public Class AppointmentChangeEventArgs
        Inherits AppointmentEventArgs
        Private mWhat As AppointmentChange
        Public Sub New(ByVal app As ScheduleAppointment, ByVal what As AppointmentChange)
            MyBase.New(app)
            mWhat = what
        End Sub
        Public ReadOnly Property PropertyChanged() As AppointmentChange
            Get
                Return mWhat
            End Get
        End Property
    End Class

    Public Class AppointmentCancelEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class AddAppointmentEventArgs
        Inherits AppointmentCancelEventArgs
        Private mAction As AddAction
        Public Sub New(ByVal action As AddAction)
            mAction = action
        End Sub
        Public ReadOnly Property AddAction() As AddAction
            Get
                Return mAction
            End Get
        End Property
    End Class

    ' Background of the hour column.
    Public Class ScheduleStyle
        Public Property BackColor As Color = Color.FromArgb(214, 218, 165)
    End Class

    Public Class AppointmentReminder
        Private mApp As ScheduleAppointment
        Private mEnabled As Boolean
        Private mInterval As TimeSpan = TimeSpan.FromMinutes(15)
        Private mSnoozeUntil As Date = Date.MinValue
        Friend Fired As Boolean

        Friend Sub New(ByVal app As ScheduleAppointment)
            mApp = app
        End Sub

        Public Property Enabled() As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                If value = mEnabled Then Return
                mEnabled = value
                If value Then Rearm()
                mApp.Changed(AppointmentChange.ReminderChanged)
            End Set
        End Property

        ' How long before the start the reminder comes.
        Public Property ReminderInterval() As TimeSpan
            Get
                Return mInterval
            End Get
            Set(ByVal value As TimeSpan)
                If value = mInterval Then Return
                mInterval = value
                Rearm()
                mApp.Changed(AppointmentChange.ReminderChanged)
            End Set
        End Property

        Public Property SnoozedInterval As TimeSpan = TimeSpan.FromMinutes(5)

        Public Sub Snooze()
            mSnoozeUntil = Now.Add(SnoozedInterval)
            Fired = False
        End Sub

        Public Function GetReminderDateTime() As Date
            If mSnoozeUntil <> Date.MinValue Then Return mSnoozeUntil
            Return mApp.StartTime.Subtract(mInterval)
        End Function

        Friend Sub Rearm()
            Fired = False
            mSnoozeUntil = Date.MinValue
        End Sub
    End Class

    Public Class ScheduleAppointment
        Friend Schedule As Schedule
        Friend mDataRow As DataRow
        Private mStart, mEnd As Date
        Private mText As String
        Private mImage As Integer = -1
        Private mSelected As Boolean
        Private mReminder As AppointmentReminder

        Public Sub New(ByVal startTime As Date, ByVal endTime As Date, ByVal text As String)
            mStart = startTime
            mEnd = endTime
            mText = text
            mReminder = New AppointmentReminder(Me)
        End Sub

        Public Property StartTime() As Date
            Get
                Return mStart
            End Get
            Set(ByVal value As Date)
                If value = mStart Then Return
                mStart = value
                mReminder.Rearm()
                Changed(AppointmentChange.StartTime)
            End Set
        End Property

        Public Property EndTime() As Date
            Get
                Return mEnd
            End Get
            Set(ByVal value As Date)
                If value = mEnd Then Return
                mEnd = value
                Changed(AppointmentChange.EndTime)
            End Set
        End Property

        Public Property Text() As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                If value = mText Then Return
                mText = value
                Changed(AppointmentChange.Text)
            End Set
        End Property

        ' The bound OwnerMember value (the row's MeID).
        Public Property Owner As Object

        Public ReadOnly Property Reminder() As AppointmentReminder
            Get
                Return mReminder
            End Get
        End Property

        Public Property ImageIndex1() As Integer
            Get
                Return mImage
            End Get
            Set(ByVal value As Integer)
                mImage = value
                If Schedule IsNot Nothing Then Schedule.Invalidate()
            End Set
        End Property

        Public Property Selected() As Boolean
            Get
                Return mSelected
            End Get
            Set(ByVal value As Boolean)
                mSelected = value
                If Schedule IsNot Nothing Then Schedule.Invalidate()
            End Set
        End Property

        ' The row this appointment was read from; Nothing for appointments added by code.
        Public ReadOnly Property DataRow() As DataRow
            Get
                Return mDataRow
            End Get
        End Property

        Friend Sub Changed(ByVal what As AppointmentChange)
            If Schedule IsNot Nothing Then Schedule.OnAppointmentChanged(Me, what)
        End Sub
    End Class

    Public Class ScheduleAppointmentCollection
        Implements IEnumerable

        Friend List As New List(Of ScheduleAppointment)
        Private mOwner As Schedule

        Friend Sub New(ByVal owner As Schedule)
            mOwner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ScheduleAppointment
            Get
                Return List(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property

        ' Adding raises no event: the code that adds has already saved the appointment.
        Public Sub Add(ByVal app As ScheduleAppointment)
            List.Add(app)
            If mOwner IsNot Nothing Then
                app.Schedule = mOwner
                mOwner.Invalidate()
            End If
        End Sub

        ' Raises RemovingAppointment (cancellable) and AppointmentRemoved.
        Public Sub Remove(ByVal app As ScheduleAppointment)
            If mOwner Is Nothing Then
                List.Remove(app)
            Else
                mOwner.RemoveAppointment(app)
            End If
        End Sub

        ' A copy, so that removing inside For Each is safe.
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class ScheduleDateCollection
        Inherits System.Collections.ObjectModel.Collection(Of Date)
        Private mOwner As Schedule
        Friend Sub New(ByVal owner As Schedule)
            mOwner = owner
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Date)
            If Contains(item.Date) Then Return
            MyBase.InsertItem(index, item.Date)
            mOwner.OnDatesChanged()
        End Sub
    End Class

    Public Class Schedule
        Inherits UserControl
        Implements ISupportInitialize

        Private Const HeaderHeight As Integer = 20
        Private Const GutterWidth As Integer = 60
        Private Const MinRowHeight As Integer = 18

        Public Event AppointmentRead(ByVal sender As Object, ByVal e As AppointmentEventArgs)
        Public Event Reminder(ByVal sender As Object, ByVal e As AppointmentEventArgs)
        Public Event AppointmentChanged(ByVal sender As Object, ByVal e As AppointmentChangeEventArgs)
        Public Event RemovingAppointment(ByVal sender As Object, ByVal e As AppointmentCancelEventArgs)
        Public Event AppointmentRemoved(ByVal sender As Object, ByVal e As AppointmentEventArgs)
        Public Event AppointmentDoubleClick(ByVal sender As Object, ByVal e As AppointmentEventArgs)
        Public Event AddingAppointment(ByVal sender As Object, ByVal e As AddAppointmentEventArgs)
        ' For the Calendar: the shown days changed.
        Friend Event DatesChanged As EventHandler

        Private mApps As ScheduleAppointmentCollection
        Private mDates As ScheduleDateCollection
        Private mView As ScheduleView = ScheduleView.Day
        Private mWorkStart As TimeSpan = TimeSpan.FromHours(8)
        Private mWorkEnd As TimeSpan = TimeSpan.FromHours(17)
        Private mInterval As Interval = Janus.Windows.Schedule.Interval.Minutes30
        Private mWorkWeek As ScheduleDayOfWeek = ScheduleDayOfWeek.Monday Or ScheduleDayOfWeek.Tuesday Or _
            ScheduleDayOfWeek.Wednesday Or ScheduleDayOfWeek.Thursday Or ScheduleDayOfWeek.Friday
        Friend FirstDay As DayOfWeek = DayOfWeek.Sunday
        Private mSelStart, mSelEnd, mDragAnchor As Date
        Private mDragging As Boolean
        Private mDownApp As ScheduleAppointment
        Private mEditor As TextBox
        Private mLoading As Boolean
        Private WithEvents mTimer As Timer

        Private mDataSource As Object
        Private mDataMember, mStartMember, mEndMember, mTextMember, mOwnerMember As String
        Private mBindPending As Boolean

        Public Property ClockStyle As ClockStyle
        Public Property ShowTimeAsClocks As Boolean
        Public Property CompressWeekEnds As Boolean
        Public Property ImageList As ImageList
        Public Property HourBackgroundStyle As New ScheduleStyle

        Private mDayFont As Font
        Public Property DayFont() As Font
            Get
                If mDayFont Is Nothing Then Return Font
                Return mDayFont
            End Get
            Set(ByVal value As Font)
                mDayFont = value
                Invalidate()
            End Set
        End Property

        Public Sub New()
            mApps = New ScheduleAppointmentCollection(Me)
            mDates = New ScheduleDateCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                     ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            BackColor = Color.White
            AutoScroll = True
            mDates.Add(Today)
            mTimer = New Timer()
            mTimer.Interval = 1000
            mTimer.Enabled = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then mTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

#Region " Dates and view "

        Public Property [Date]() As Date
            Get
                If mDates.Count = 0 Then Return Today
                Return mDates(0)
            End Get
            Set(ByVal value As Date)
                mDates.Clear()
                mDates.Add(value)
            End Set
        End Property

        Public ReadOnly Property Dates() As ScheduleDateCollection
            Get
                Return mDates
            End Get
        End Property

        Public Property View() As ScheduleView
            Get
                Return mView
            End Get
            Set(ByVal value As ScheduleView)
                mView = value
                OnDatesChanged()
            End Set
        End Property

        Public Property WorkStartTime() As TimeSpan
            Get
                Return mWorkStart
            End Get
            Set(ByVal value As TimeSpan)
                mWorkStart = value
                OnDatesChanged()
            End Set
        End Property

        Public Property WorkEndTime() As TimeSpan
            Get
                Return mWorkEnd
            End Get
            Set(ByVal value As TimeSpan)
                mWorkEnd = value
                Invalidate()
            End Set
        End Property

        Public Property Interval() As Interval
            Get
                Return mInterval
            End Get
            Set(ByVal value As Interval)
                mInterval = value
                ' The selection becomes the one slot of the new length that holds its start.
                mSelStart = mSelStart.Date.AddMinutes(Math.Floor(mSelStart.TimeOfDay.TotalMinutes / CInt(value)) * CInt(value))
                mSelEnd = mSelStart.Add(Slot)
                OnDatesChanged()
            End Set
        End Property

        Public Property WorkWeek() As ScheduleDayOfWeek
            Get
                Return mWorkWeek
            End Get
            Set(ByVal value As ScheduleDayOfWeek)
                mWorkWeek = value
                OnDatesChanged()
            End Set
        End Property

        Private ReadOnly Property Slot() As TimeSpan
            Get
                Return TimeSpan.FromMinutes(CInt(mInterval))
            End Get
        End Property

        ' Called when the days shown may have changed: moves the selected slot onto the first day.
        Friend Sub OnDatesChanged()
            Dim days As List(Of Date) = VisibleDays()
            If Not days.Contains(mSelStart.Date) Then
                mSelStart = Me.Date.Add(mWorkStart)
                mSelEnd = mSelStart.Add(Slot)
            End If
            Invalidate()
            RaiseEvent DatesChanged(Me, EventArgs.Empty)
        End Sub

        Private Function WeekStart(ByVal d As Date) As Date
            Return d.Date.AddDays(-((7 + d.DayOfWeek - FirstDay) Mod 7))
        End Function

        ' The days the current view shows.
        Friend Function VisibleDays() As List(Of Date)
            Dim days As New List(Of Date)
            Select Case mView
                Case ScheduleView.Day
                    days.AddRange(mDates)
                    If days.Count = 0 Then days.Add(Today)
                    days.Sort()
                Case ScheduleView.Week, ScheduleView.WorkWeek
                    Dim first As Date = WeekStart(Me.Date)
                    For i As Integer = 0 To 6
                        Dim d As Date = first.AddDays(i)
                        If mView = ScheduleView.Week OrElse (mWorkWeek And CType(1 << d.DayOfWeek, ScheduleDayOfWeek)) <> 0 Then days.Add(d)
                    Next
                    If days.Count = 0 Then days.Add(Me.Date)
                Case ScheduleView.Month
                    Dim first As Date = WeekStart(New Date(Me.Date.Year, Me.Date.Month, 1))
                    For i As Integer = 0 To 41
                        days.Add(first.AddDays(i))
                    Next
            End Select
            Return days
        End Function

#End Region

#Region " Data binding "

        Public Property DataSource() As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
                mBindPending = True
                Invalidate()
            End Set
        End Property

        Public Property DataMember() As String
            Get
                Return mDataMember
            End Get
            Set(ByVal value As String)
                mDataMember = value
                mBindPending = True
            End Set
        End Property

        Public Property StartTimeMember() As String
            Get
                Return mStartMember
            End Get
            Set(ByVal value As String)
                mStartMember = value
                mBindPending = True
            End Set
        End Property

        Public Property EndTimeMember() As String
            Get
                Return mEndMember
            End Get
            Set(ByVal value As String)
                mEndMember = value
                mBindPending = True
            End Set
        End Property

        Public Property TextMember() As String
            Get
                Return mTextMember
            End Get
            Set(ByVal value As String)
                mTextMember = value
                mBindPending = True
            End Set
        End Property

        Public Property OwnerMember() As String
            Get
                Return mOwnerMember
            End Get
            Set(ByVal value As String)
                mOwnerMember = value
                mBindPending = True
            End Set
        End Property

        ' Binding is done on first use after the binding properties were set (all are set one after the other),
        ' so AppointmentRead is raised once per row.
        Private Sub EnsureBound()
            If Not mBindPending Then Return
            Dim table As DataTable = Nothing
            If TypeOf mDataSource Is DataSet Then
                If mDataMember <> "" Then table = CType(mDataSource, DataSet).Tables(mDataMember)
            ElseIf TypeOf mDataSource Is DataTable Then
                table = CType(mDataSource, DataTable)
            End If
            If table Is Nothing OrElse mStartMember = "" OrElse mEndMember = "" Then Return
            mBindPending = False
            mLoading = True
            Try
                For Each app As ScheduleAppointment In mApps.List
                    app.Schedule = Nothing
                Next
                mApps.List.Clear()
                For Each row As DataRow In table.Rows
                    If row.RowState = DataRowState.Deleted OrElse IsDBNull(row(mStartMember)) Then Continue For
                    Dim st As Date = CDate(row(mStartMember))
                    Dim en As Date = st
                    If Not IsDBNull(row(mEndMember)) Then en = CDate(row(mEndMember))
                    Dim text As String = ""
                    If mTextMember <> "" AndAlso Not IsDBNull(row(mTextMember)) Then text = CStr(row(mTextMember))
                    Dim app As New ScheduleAppointment(st, en, text)
                    app.mDataRow = row
                    If mOwnerMember <> "" AndAlso Not IsDBNull(row(mOwnerMember)) Then app.Owner = row(mOwnerMember)
                    mApps.Add(app)
                    RaiseEvent AppointmentRead(Me, New AppointmentEventArgs(app))
                Next
            Finally
                mLoading = False
            End Try
            Invalidate()
        End Sub

#End Region

#Region " Appointments "

        Public ReadOnly Property Appointments() As ScheduleAppointmentCollection
            Get
                EnsureBound()
                Return mApps
            End Get
        End Property

        Public ReadOnly Property SelectedAppointments() As ScheduleAppointmentCollection
            Get
                Dim sel As New ScheduleAppointmentCollection(Nothing)
                For Each app As ScheduleAppointment In Appointments.List
                    If app.Selected Then sel.Add(app)
                Next
                Return sel
            End Get
        End Property

        Public ReadOnly Property SelectedDays() As DateRange
            Get
                Return New DateRange(mSelStart, mSelEnd)
            End Get
        End Property

        ' Appointments overlapping the range, or starting at either end of it, by start time.
        Public Function GetAppointmentsFromRange(ByVal range As DateRange) As ScheduleAppointment()
            Dim found As New List(Of ScheduleAppointment)
            For Each app As ScheduleAppointment In Appointments.List
                If (app.StartTime < range.End AndAlso app.EndTime > range.Start) OrElse _
                   app.StartTime = range.Start OrElse app.StartTime = range.End Then found.Add(app)
            Next
            Return SortByStart(found).ToArray()
        End Function

        Private Shared Function SortByStart(ByVal apps As List(Of ScheduleAppointment)) As List(Of ScheduleAppointment)
            Dim sorted As New List(Of ScheduleAppointment)(apps)
            sorted.Sort(Function(a, b) a.StartTime.CompareTo(b.StartTime))
            Return sorted
        End Function

        Private Function AppointmentsOn(ByVal day As Date) As List(Of ScheduleAppointment)
            Dim found As New List(Of ScheduleAppointment)
            For Each app As ScheduleAppointment In Appointments.List
                If app.StartTime < day.AddDays(1) AndAlso (app.EndTime > day OrElse app.StartTime >= day) Then found.Add(app)
            Next
            Return SortByStart(found)
        End Function

        ' For the print document.
        Friend Function AppointmentsOnDay(ByVal day As Date) As List(Of ScheduleAppointment)
            Return AppointmentsOn(day.Date)
        End Function

        Public Function GetAppointmentAt(ByVal x As Integer, ByVal y As Integer) As ScheduleAppointment
            Dim p As New PointF(x - AutoScrollPosition.X, y - AutoScrollPosition.Y)
            Dim hit As ScheduleAppointment = Nothing
            For Each item As KeyValuePair(Of ScheduleAppointment, RectangleF) In LayoutAppointments()
                If item.Value.Contains(p) Then hit = item.Key
            Next
            Return hit
        End Function

        Friend Sub OnAppointmentChanged(ByVal app As ScheduleAppointment, ByVal what As AppointmentChange)
            Invalidate()
            If Not mLoading Then RaiseEvent AppointmentChanged(Me, New AppointmentChangeEventArgs(app, what))
        End Sub

        Friend Sub RemoveAppointment(ByVal app As ScheduleAppointment)
            If Not mApps.List.Contains(app) Then Return
            Dim e As New AppointmentCancelEventArgs()
            RaiseEvent RemovingAppointment(Me, e)
            If e.Cancel Then Return
            mApps.List.Remove(app)
            app.Schedule = Nothing
            Invalidate()
            RaiseEvent AppointmentRemoved(Me, New AppointmentEventArgs(app))
        End Sub

        ' Raises Reminder once for each appointment whose reminder time has come.
        Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
            For Each app As ScheduleAppointment In Appointments.List.ToArray()
                If app.Reminder.Enabled AndAlso Not app.Reminder.Fired AndAlso app.Reminder.GetReminderDateTime() <= Now Then
                    app.Reminder.Fired = True
                    RaiseEvent Reminder(Me, New AppointmentEventArgs(app))
                End If
            Next
        End Sub

#End Region

#Region " Layout and painting "

        ' Rows of the day views: the work hours, widened to take in appointments outside them.
        Private Sub GetTimeRange(ByVal days As List(Of Date), ByRef t0 As TimeSpan, ByRef t1 As TimeSpan)
            t0 = mWorkStart
            t1 = mWorkEnd
            If t1 <= t0 Then t1 = t0.Add(Slot)
            For Each d As Date In days
                For Each app As ScheduleAppointment In AppointmentsOn(d)
                    Dim s As TimeSpan = If(app.StartTime < d, TimeSpan.Zero, app.StartTime - d)
                    Dim en As TimeSpan = If(app.EndTime >= d.AddDays(1), TimeSpan.FromHours(24), app.EndTime - d)
                    If s < t0 Then t0 = s
                    If en > t1 Then t1 = en
                Next
            Next
            Dim m As Integer = CInt(mInterval)
            t0 = TimeSpan.FromMinutes(Math.Floor(t0.TotalMinutes / m) * m)
            t1 = TimeSpan.FromMinutes(Math.Ceiling(t1.TotalMinutes / m) * m)
            If t1 <= t0 Then t1 = t0.Add(Slot)
        End Sub

        Private Function ColumnWidth(ByVal dayCount As Integer) As Single
            Return Math.Max(20.0F, CSng(ClientSize.Width - GutterWidth) / dayCount)
        End Function

        Private Function RowHeight(ByVal rows As Integer) As Single
            Return Math.Max(CSng(MinRowHeight), CSng(ClientSize.Height - HeaderHeight) / rows)
        End Function

        Private Function MonthCell(ByVal index As Integer) As RectangleF
            Dim w As Single = CSng(ClientSize.Width) / 7
            Dim h As Single = CSng(ClientSize.Height - HeaderHeight) / 6
            Return New RectangleF((index Mod 7) * w, HeaderHeight + (index \ 7) * h, w, h)
        End Function

        ' Where each shown appointment is drawn (in scrolled content coordinates).
        Private Function LayoutAppointments() As List(Of KeyValuePair(Of ScheduleAppointment, RectangleF))
            Dim result As New List(Of KeyValuePair(Of ScheduleAppointment, RectangleF))
            Dim days As List(Of Date) = VisibleDays()
            Dim lineH As Single = Font.Height + 2
            If mView = ScheduleView.Month Then
                For i As Integer = 0 To days.Count - 1
                    Dim cell As RectangleF = MonthCell(i)
                    Dim y As Single = cell.Top + lineH
                    For Each app As ScheduleAppointment In AppointmentsOn(days(i))
                        If y + lineH > cell.Bottom Then Exit For
                        result.Add(New KeyValuePair(Of ScheduleAppointment, RectangleF)(app, New RectangleF(cell.Left + 2, y, cell.Width - 4, lineH - 1)))
                        y += lineH
                    Next
                Next
                Return result
            End If
            Dim t0, t1 As TimeSpan
            GetTimeRange(days, t0, t1)
            Dim rows As Integer = CInt((t1 - t0).TotalMinutes / CInt(mInterval))
            Dim colW As Single = ColumnWidth(days.Count)
            Dim rowH As Single = RowHeight(rows)
            Dim perMinute As Single = rowH / CInt(mInterval)
            For i As Integer = 0 To days.Count - 1
                Dim dayTop As Date = days(i).Add(t0)
                Dim dayBottom As Date = days(i).Add(t1)
                ' Side-by-side lanes for overlapping appointments.
                Dim apps As List(Of ScheduleAppointment) = AppointmentsOn(days(i))
                Dim laneEnds As New List(Of Date)
                Dim lane(apps.Count - 1) As Integer
                For k As Integer = 0 To apps.Count - 1
                    Dim st As Date = apps(k).StartTime
                    Dim l As Integer = laneEnds.FindIndex(Function(t) t <= st)
                    If l < 0 Then
                        laneEnds.Add(apps(k).EndTime)
                        l = laneEnds.Count - 1
                    Else
                        laneEnds(l) = apps(k).EndTime
                    End If
                    lane(k) = l
                Next
                For k As Integer = 0 To apps.Count - 1
                    Dim s As Date = If(apps(k).StartTime < dayTop, dayTop, apps(k).StartTime)
                    Dim en As Date = If(apps(k).EndTime > dayBottom, dayBottom, apps(k).EndTime)
                    Dim top As Single = HeaderHeight + CSng((s - dayTop).TotalMinutes) * perMinute
                    Dim h As Single = Math.Max(rowH, CSng((en - s).TotalMinutes) * perMinute)
                    Dim laneW As Single = (colW - 8) / laneEnds.Count
                    result.Add(New KeyValuePair(Of ScheduleAppointment, RectangleF)(apps(k), _
                        New RectangleF(GutterWidth + i * colW + 4 + lane(k) * laneW, top, laneW - 1, h - 1)))
                Next
            Next
            Return result
        End Function

        ' The day and slot under a point (content coordinates); False outside the slots.
        Private Function HitSlot(ByVal p As PointF, ByRef slotStart As Date) As Boolean
            Dim days As List(Of Date) = VisibleDays()
            If mView = ScheduleView.Month Then
                For i As Integer = 0 To days.Count - 1
                    If MonthCell(i).Contains(p) Then
                        slotStart = days(i).Add(mWorkStart)
                        Return True
                    End If
                Next
                Return False
            End If
            If p.X < GutterWidth OrElse p.Y < HeaderHeight Then Return False
            Dim t0, t1 As TimeSpan
            GetTimeRange(days, t0, t1)
            Dim rows As Integer = CInt((t1 - t0).TotalMinutes / CInt(mInterval))
            Dim col As Integer = CInt(Math.Floor((p.X - GutterWidth) / ColumnWidth(days.Count)))
            Dim row As Integer = CInt(Math.Floor((p.Y - HeaderHeight) / RowHeight(rows)))
            If col >= days.Count OrElse row >= rows Then Return False
            slotStart = days(col).Add(t0).AddMinutes(row * CInt(mInterval))
            Return True
        End Function

        Private Function SlotRectangle(ByVal slotStart As Date) As RectangleF
            Dim days As List(Of Date) = VisibleDays()
            Dim i As Integer = days.IndexOf(slotStart.Date)
            If i < 0 Then Return RectangleF.Empty
            If mView = ScheduleView.Month Then Return MonthCell(i)
            Dim t0, t1 As TimeSpan
            GetTimeRange(days, t0, t1)
            Dim rows As Integer = CInt((t1 - t0).TotalMinutes / CInt(mInterval))
            Dim colW As Single = ColumnWidth(days.Count)
            Dim rowH As Single = RowHeight(rows)
            Dim row As Integer = CInt(Math.Floor((slotStart - slotStart.Date - t0).TotalMinutes / CInt(mInterval)))
            Return New RectangleF(GutterWidth + i * colW, HeaderHeight + row * rowH, colW, rowH)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            EnsureBound()
            Dim g As Graphics = e.Graphics
            Dim days As List(Of Date) = VisibleDays()
            Dim gridPen As New Pen(Color.Gainsboro)
            Dim fmt As New StringFormat()
            fmt.Trimming = StringTrimming.EllipsisCharacter
            fmt.FormatFlags = StringFormatFlags.NoWrap
            Dim layout As List(Of KeyValuePair(Of ScheduleAppointment, RectangleF)) = LayoutAppointments()

            If mView = ScheduleView.Month Then
                If AutoScrollMinSize <> System.Drawing.Size.Empty Then AutoScrollMinSize = System.Drawing.Size.Empty
                For i As Integer = 0 To 6
                    Dim c As RectangleF = MonthCell(i)
                    g.FillRectangle(SystemBrushes.Control, c.Left, 0, c.Width, HeaderHeight)
                    g.DrawString(days(i).ToString("dddd"), DayFont, Brushes.Black, New RectangleF(c.Left + 2, 3, c.Width - 4, HeaderHeight - 3), fmt)
                Next
                For i As Integer = 0 To days.Count - 1
                    Dim c As RectangleF = MonthCell(i)
                    If days(i) = mSelStart.Date Then
                        g.FillRectangle(Brushes.LightSteelBlue, c)
                    ElseIf days(i).Month <> Me.Date.Month Then
                        g.FillRectangle(Brushes.WhiteSmoke, c)
                    End If
                    g.DrawRectangle(gridPen, c.Left, c.Top, c.Width, c.Height)
                    Dim label As String = If(days(i).Day = 1 OrElse i = 0, days(i).ToString("MMM d"), days(i).Day.ToString())
                    g.DrawString(label, DayFont, If(days(i) = Today, Brushes.Red, Brushes.Black), c.Left + 2, c.Top + 1)
                Next
                For Each item As KeyValuePair(Of ScheduleAppointment, RectangleF) In layout
                    DrawAppointment(g, item.Key, item.Value, item.Key.StartTime.ToString("t") & " " & item.Key.Text, fmt)
                Next
                Return
            End If

            Dim t0, t1 As TimeSpan
            GetTimeRange(days, t0, t1)
            Dim rows As Integer = CInt((t1 - t0).TotalMinutes / CInt(mInterval))
            Dim colW As Single = ColumnWidth(days.Count)
            Dim rowH As Single = RowHeight(rows)
            Dim need As New System.Drawing.Size(0, CInt(HeaderHeight + rows * rowH))
            If need.Height <= ClientSize.Height Then need = System.Drawing.Size.Empty
            If AutoScrollMinSize <> need Then AutoScrollMinSize = need
            g.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)

            Dim nonWork As New SolidBrush(Color.FromArgb(255, 244, 188))
            Dim workRow As New SolidBrush(Color.FromArgb(255, 255, 213))
            For i As Integer = 0 To days.Count - 1
                Dim x As Single = GutterWidth + i * colW
                Dim workDay As Boolean = (mWorkWeek And CType(1 << days(i).DayOfWeek, ScheduleDayOfWeek)) <> 0
                For r As Integer = 0 To rows - 1
                    Dim s As Date = days(i).Add(t0).AddMinutes(r * CInt(mInterval))
                    Dim y As Single = HeaderHeight + r * rowH
                    Dim tod As TimeSpan = s - days(i)
                    If s >= mSelStart AndAlso s < mSelEnd Then
                        g.FillRectangle(Brushes.LightSteelBlue, x, y, colW, rowH)
                    ElseIf workDay AndAlso tod >= mWorkStart AndAlso tod < mWorkEnd Then
                        g.FillRectangle(workRow, x, y, colW, rowH)
                    Else
                        g.FillRectangle(nonWork, x, y, colW, rowH)
                    End If
                    g.DrawLine(If(tod.Minutes = 0, Pens.Silver, gridPen), x, y, x + colW, y)
                Next
                g.DrawLine(Pens.Silver, x, 0, x, HeaderHeight + rows * rowH)
                g.FillRectangle(SystemBrushes.Control, x, 0, colW, HeaderHeight)
                g.DrawRectangle(SystemPens.ControlDark, x, 0, colW, HeaderHeight)
                g.DrawString(days(i).ToString(If(colW >= 160, "dddd, MMMM d", "ddd d")), DayFont, If(days(i) = Today, Brushes.Red, Brushes.Black), _
                             New RectangleF(x + 2, 3, colW - 4, HeaderHeight - 3), fmt)
            Next
            Dim gutter As New SolidBrush(HourBackgroundStyle.BackColor)
            g.FillRectangle(gutter, 0, 0, GutterWidth, HeaderHeight + rows * rowH)
            For r As Integer = 0 To rows - 1
                Dim tod As TimeSpan = t0.Add(TimeSpan.FromMinutes(r * CInt(mInterval)))
                Dim y As Single = HeaderHeight + r * rowH
                g.DrawLine(Pens.Gray, If(tod.Minutes = 0, 0, GutterWidth \ 2), y, GutterWidth - 1, y)
                g.DrawString(Date.Today.Add(tod).ToString("t"), Font, Brushes.Black, 2, y + 1)
            Next
            For Each item As KeyValuePair(Of ScheduleAppointment, RectangleF) In layout
                DrawAppointment(g, item.Key, item.Value, item.Key.StartTime.ToString("t") & "-" & item.Key.EndTime.ToString("t") & " " & item.Key.Text, fmt)
            Next
            gutter.Dispose()
            nonWork.Dispose()
            workRow.Dispose()
            gridPen.Dispose()
        End Sub

        Private Sub DrawAppointment(ByVal g As Graphics, ByVal app As ScheduleAppointment, ByVal r As RectangleF, ByVal text As String, ByVal fmt As StringFormat)
            g.FillRectangle(Brushes.White, r)
            g.DrawRectangle(If(app.Selected, New Pen(Color.Navy, 2), Pens.SteelBlue), r.X, r.Y, r.Width, r.Height)
            Dim tx As Single = r.X + 2
            If ImageList IsNot Nothing AndAlso app.ImageIndex1 >= 0 AndAlso app.ImageIndex1 < ImageList.Images.Count Then
                g.DrawImage(ImageList.Images(app.ImageIndex1), tx, r.Y + 1)
                tx += ImageList.ImageSize.Width + 2
            End If
            ' Tall boxes wrap their text.
            If r.Height >= 2 * Font.Height Then fmt = New StringFormat() With {.Trimming = StringTrimming.EllipsisWord}
            g.DrawString(text, Font, Brushes.Black, New RectangleF(tx, r.Y + 1, r.Right - tx, r.Height - 1), fmt)
        End Sub

#End Region

#Region " Mouse and keyboard "

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            EnsureBound()
            mDownApp = GetAppointmentAt(e.X, e.Y)
            ' A right click selects the appointment under it unless it is selected already.
            If e.Button = MouseButtons.Left OrElse (e.Button = MouseButtons.Right AndAlso mDownApp IsNot Nothing AndAlso Not mDownApp.Selected) Then
                If mDownApp IsNot Nothing Then
                    If (ModifierKeys And Keys.Control) = 0 Then
                        For Each app As ScheduleAppointment In mApps.List
                            app.Selected = False
                        Next
                    End If
                    mDownApp.Selected = True
                Else
                    For Each app As ScheduleAppointment In mApps.List
                        app.Selected = False
                    Next
                    Dim s As Date
                    If HitSlot(New PointF(e.X - AutoScrollPosition.X, e.Y - AutoScrollPosition.Y), s) Then
                        mSelStart = s
                        mSelEnd = s.Add(Slot)
                        mDragAnchor = s
                        mDragging = True
                    End If
                End If
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        ' Dragging over slots of the same day widens the selected range.
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Dim s As Date
            If mDragging AndAlso e.Button = MouseButtons.Left AndAlso mView <> ScheduleView.Month AndAlso _
               HitSlot(New PointF(e.X - AutoScrollPosition.X, e.Y - AutoScrollPosition.Y), s) AndAlso s.Date = mDragAnchor.Date Then
                If s < mDragAnchor Then
                    mSelStart = s
                    mSelEnd = mDragAnchor.Add(Slot)
                Else
                    mSelStart = mDragAnchor
                    mSelEnd = s.Add(Slot)
                End If
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            mDragging = False
            MyBase.OnMouseUp(e)
        End Sub

        ' On an appointment: AppointmentDoubleClick; on an empty slot: the control's DoubleClick.
        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            If mDownApp IsNot Nothing Then
                RaiseEvent AppointmentDoubleClick(Me, New AppointmentEventArgs(mDownApp))
            Else
                MyBase.OnDoubleClick(e)
            End If
        End Sub

        ' Typing on a selected slot (no appointment selected) starts a new appointment edited in place.
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse mEditor IsNot Nothing OrElse SelectedAppointments.Count > 0 Then Return
            Dim r As RectangleF = SlotRectangle(mSelStart)
            If r.IsEmpty Then Return
            r.Offset(AutoScrollPosition.X, AutoScrollPosition.Y)
            mEditor = New TextBox()
            mEditor.Bounds = Rectangle.Round(r)
            mEditor.Text = e.KeyChar.ToString()
            AddHandler mEditor.KeyDown, AddressOf Editor_KeyDown
            AddHandler mEditor.LostFocus, AddressOf Editor_LostFocus
            Controls.Add(mEditor)
            mEditor.Focus()
            mEditor.SelectionStart = mEditor.Text.Length
            e.Handled = True
        End Sub

        Private Sub Editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            ' Deferred, so the text box is not disposed inside its own event.
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape Then
                e.Handled = True
                BeginInvoke(New Action(Of Boolean)(AddressOf EndEdit), e.KeyCode = Keys.Enter)
            End If
        End Sub

        Private Sub Editor_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
            BeginInvoke(New Action(Of Boolean)(AddressOf EndEdit), True)
        End Sub

        ' Raises AddingAppointment; unless cancelled the appointment is added and AppointmentChanged (Text) follows.
        Private Sub EndEdit(ByVal commit As Boolean)
            If mEditor Is Nothing Then Return
            Dim text As String = mEditor.Text.Trim()
            Dim editor As TextBox = mEditor
            mEditor = Nothing
            RemoveHandler editor.LostFocus, AddressOf Editor_LostFocus
            Controls.Remove(editor)
            editor.Dispose()
            Focus()
            If Not commit OrElse text = "" Then Return
            Dim app As New ScheduleAppointment(mSelStart, mSelEnd, text)
            Dim e As New AddAppointmentEventArgs(AddAction.[New])
            RaiseEvent AddingAppointment(Me, e)
            If e.Cancel Then Return
            For Each other As ScheduleAppointment In Appointments.List
                other.Selected = False
            Next
            Appointments.Add(app)
            app.Selected = True
            OnAppointmentChanged(app, AppointmentChange.Text)
        End Sub

#End Region

    End Class

    ' A month calendar tied to a Schedule: picking a day shows it in the schedule, picking several days shows them
    ' side by side in the day view; when the schedule's dates change, the selection follows.
    Public Class Calendar
        Inherits MonthCalendar
        Implements ISupportInitialize

        Public Event SelectionChanged As EventHandler

        Private WithEvents mSchedule As Schedule
        Private mSyncing, mPushing As Boolean

        Public Property HeaderFont As Font
        Public Property SelectionStyle As CalendarSelectionStyle
        Public Property FirstMonth As Date

        Public Sub New()
            MaxSelectionCount = 42
            Font = DayNumberFont(Font)
        End Sub

        ' Mono's MonthCalendar draws no days at some font sizes (8.25 and 9 among them); 8 points works.
        ' The date boxes' drop-down calendars take it too.
        Friend Shared Function DayNumberFont(ByVal f As Font) As Font
            Return New Font(f.FontFamily, 8, f.Style)
        End Function

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            ' In this stub a font of any other size, whether set by code or by the designer, is
            ' replaced at once by the same font at 8 points. A Windows Forms control normally
            ' keeps the font it is given.
            If Font.Size <> 8 Then
                Font = DayNumberFont(Font)
                Return
            End If
            MyBase.OnFontChanged(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property CurrentDate() As Date
            Get
                Return SelectionStart.Date
            End Get
            Set(ByVal value As Date)
                SetDate(value)
            End Set
        End Property

        Public WriteOnly Property SelectedDates() As Date()
            Set(ByVal value As Date())
                If value Is Nothing OrElse value.Length = 0 Then Return
                Dim sorted As Date() = CType(value.Clone(), Date())
                Array.Sort(sorted)
                SetSelectionRange(sorted(0), sorted(sorted.Length - 1))
            End Set
        End Property

        Public Shadows Property FirstDayOfWeek() As CalendarDayOfWeek
            Get
                Return If(MyBase.FirstDayOfWeek = Day.Sunday, CalendarDayOfWeek.Sunday, CType(MyBase.FirstDayOfWeek + 1, CalendarDayOfWeek))
            End Get
            Set(ByVal value As CalendarDayOfWeek)
                MyBase.FirstDayOfWeek = If(value = CalendarDayOfWeek.Sunday, Day.Sunday, CType(value - 1, Day))
                If mSchedule IsNot Nothing Then
                    mSchedule.FirstDay = CType(value, DayOfWeek)
                    mSchedule.OnDatesChanged()
                End If
            End Set
        End Property

        Public Property Schedule() As Schedule
            Get
                Return mSchedule
            End Get
            Set(ByVal value As Schedule)
                mSchedule = value
                If mSchedule IsNot Nothing Then mSchedule.FirstDay = CType(FirstDayOfWeek, DayOfWeek)
            End Set
        End Property

        Protected Overrides Sub OnDateChanged(ByVal drevent As DateRangeEventArgs)
            MyBase.OnDateChanged(drevent)
            If Not mSyncing AndAlso mSchedule IsNot Nothing Then
                mPushing = True
                Try
                    If SelectionStart.Date = SelectionEnd.Date Then
                        mSchedule.Date = SelectionStart
                    Else
                        mSchedule.Dates.Clear()
                        Dim d As Date = SelectionStart.Date
                        Do While d <= SelectionEnd.Date
                            mSchedule.Dates.Add(d)
                            d = d.AddDays(1)
                        Loop
                        mSchedule.View = ScheduleView.Day
                    End If
                Finally
                    mPushing = False
                End Try
            End If
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub mSchedule_DatesChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mSchedule.DatesChanged
            If mPushing Then Return
            Dim first As Date = mSchedule.Date
            Dim last As Date = first
            If mSchedule.View <> ScheduleView.Month Then
                Dim days As List(Of Date) = mSchedule.VisibleDays()
                first = days(0)
                last = days(days.Count - 1)
            End If
            If first = SelectionStart.Date AndAlso last = SelectionEnd.Date Then Return
            mSyncing = True
            Try
                SetSelectionRange(first, last)
            Finally
                mSyncing = False
            End Try
        End Sub
    End Class

    ' Prints, for each day the schedule shows, a line with the date and one line per appointment.
    Public Class SchedulePrintDocument
        Inherits PrintDocument

        Public Property Schedule As Schedule
        Public Property FooterRight As String
        Public Property StartTime As TimeSpan
        Public Property EndTime As TimeSpan

        Private mLines As New List(Of String)
        Private mNext As Integer

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            ' Mono's preview control leaves its preview controller on the document it previewed: a Print
            ' that is not the preview control's own goes to the printer again.
            If PrintController.IsPreview AndAlso Not Array.Exists(New Diagnostics.StackTrace().GetFrames(), Function(f) f.GetMethod().DeclaringType Is GetType(PrintPreviewControl)) Then PrintController = New StandardPrintController()
            mLines.Clear()
            mNext = 0
            If Schedule IsNot Nothing Then
                mLines.Add(DocumentName & "   (" & Today.Add(StartTime).ToString("t") & " - " & Today.Add(EndTime).ToString("t") & ")")
                mLines.Add("")
                Dim days As List(Of Date) = Schedule.VisibleDays()
                For Each d As Date In days
                    mLines.Add(d.ToString("D"))
                    For Each app As ScheduleAppointment In Schedule.AppointmentsOnDay(d)
                        mLines.Add("    " & app.StartTime.ToString("t") & " - " & app.EndTime.ToString("t") & "   " & app.Text)
                    Next
                Next
            End If
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Using f As New Font("Arial", 10)
                Dim lineH As Single = f.GetHeight(e.Graphics)
                Dim area As Rectangle = e.MarginBounds
                Dim y As Single = area.Top
                Do While mNext < mLines.Count AndAlso y + 2 * lineH <= area.Bottom
                    e.Graphics.DrawString(mLines(mNext), f, Brushes.Black, area.Left, y)
                    y += lineH
                    mNext += 1
                Loop
                If FooterRight <> "" Then
                    Dim w As Single = e.Graphics.MeasureString(FooterRight, f).Width
                    e.Graphics.DrawString(FooterRight, f, Brushes.Black, area.Right - w, area.Bottom - lineH)
                End If
            End Using
            e.HasMorePages = mNext < mLines.Count
        End Sub
    End Class

End Namespace
