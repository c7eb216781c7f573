''' <summary>
''' A pop-up grid of 48 half-hour labels that sets a calendar combo to a chosen time on the date
''' held in the parent appointment form's calStartDate. The caller must set FrmParentForm and
''' TargetControl before a label is clicked or the form is deactivated, since both handlers use
''' those fields. Hovering a label draws a single border around it, and leaving removes the border.
''' Clicking a label writes the time into the target, hides the pop-up and focuses the target.
''' Escape hides the pop-up and leaves the target unchanged, and losing activation also hides it and
''' focuses the parent form; Hide keeps this instance and both fields for the next showing.
''' </summary>
Public Class frmHourSelector

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' Set only through FrmParentForm; its calStartDate supplies the date part of every picked
	''' time, and it gets focus when this pop-up deactivates. It stays Nothing until set.
	''' </summary>
	Private mFrmParentForm As frmAppointment
	''' <summary>
	''' Receives the picked date and time in its Value, and gets focus after a click.
	''' </summary>
	Private mcalTargetCalendar As Janus.Windows.CalendarCombo.CalendarCombo

	''' <summary>
	''' Write-only: the pop-up just keeps the reference and nothing reads it back through the
	''' property.
	''' </summary>
	Public WriteOnly Property FrmParentForm() As frmAppointment
		Set(ByVal Value As frmAppointment)
			mFrmParentForm = Value
		End Set
	End Property
	''' <summary>
	''' Write-only like FrmParentForm; it chooses which calendar combo a click writes into.
	''' </summary>
	Public WriteOnly Property TargetControl() As Janus.Windows.CalendarCombo.CalendarCombo
		Set(ByVal Value As Janus.Windows.CalendarCombo.CalendarCombo)
			mcalTargetCalendar = Value
		End Set
	End Property

	''' <summary>
	''' The TypeOf check lets the cast succeed for any Label wired here; the FixedSingle border
	''' marks the slot under the pointer.
	''' </summary>
	Private Sub lbl1200am_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl1200.MouseEnter, lbl1130.MouseEnter, lbl1100.MouseEnter, lbl1030.MouseEnter, lbl1000.MouseEnter, lbl0930.MouseEnter, lbl0900.MouseEnter, lbl0830.MouseEnter, lbl0800.MouseEnter, lbl0730.MouseEnter, lbl0700.MouseEnter, lbl0630.MouseEnter, lbl0600.MouseEnter, lbl0530.MouseEnter, lbl0500.MouseEnter, lbl0430.MouseEnter, lbl0400.MouseEnter, lbl0330.MouseEnter, lbl0300.MouseEnter, lbl0230.MouseEnter, lbl0200.MouseEnter, lbl0130.MouseEnter, lbl0100.MouseEnter, lbl0030.MouseEnter, lbl0000.MouseEnter, lbl1530.MouseEnter, lbl1500.MouseEnter, lbl1430.MouseEnter, lbl1400.MouseEnter, lbl1330.MouseEnter, lbl1300.MouseEnter, lbl1230.MouseEnter, lbl2330.MouseEnter, lbl2300.MouseEnter, lbl2230.MouseEnter, lbl2200.MouseEnter, lbl2130.MouseEnter, lbl2100.MouseEnter, lbl2030.MouseEnter, lbl2000.MouseEnter, lbl1930.MouseEnter, lbl1900.MouseEnter, lbl1830.MouseEnter, lbl1800.MouseEnter, lbl1730.MouseEnter, lbl1700.MouseEnter, lbl1630.MouseEnter, lbl1600.MouseEnter
		If TypeOf sender Is System.Windows.Forms.Label Then
			CType(sender, System.Windows.Forms.Label).BorderStyle = BorderStyle.FixedSingle
		End If
	End Sub
	Private Sub lbl1200am_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl1200.MouseLeave, lbl1130.MouseLeave, lbl1100.MouseLeave, lbl1030.MouseLeave, lbl1000.MouseLeave, lbl0930.MouseLeave, lbl0900.MouseLeave, lbl0830.MouseLeave, lbl0800.MouseLeave, lbl0730.MouseLeave, lbl0700.MouseLeave, lbl0630.MouseLeave, lbl0600.MouseLeave, lbl0530.MouseLeave, lbl0500.MouseLeave, lbl0430.MouseLeave, lbl0400.MouseLeave, lbl0330.MouseLeave, lbl0300.MouseLeave, lbl0230.MouseLeave, lbl0200.MouseLeave, lbl0130.MouseLeave, lbl0100.MouseLeave, lbl0030.MouseLeave, lbl0000.MouseLeave, lbl1530.MouseLeave, lbl1500.MouseLeave, lbl1430.MouseLeave, lbl1400.MouseLeave, lbl1330.MouseLeave, lbl1300.MouseLeave, lbl1230.MouseLeave, lbl2330.MouseLeave, lbl2300.MouseLeave, lbl2230.MouseLeave, lbl2200.MouseLeave, lbl2130.MouseLeave, lbl2100.MouseLeave, lbl2030.MouseLeave, lbl2000.MouseLeave, lbl1930.MouseLeave, lbl1900.MouseLeave, lbl1830.MouseLeave, lbl1800.MouseLeave, lbl1730.MouseLeave, lbl1700.MouseLeave, lbl1630.MouseLeave, lbl1600.MouseLeave
		' Changing the border makes a new window for the label, which raises MouseLeave while the
		' pointer is still over it; that one is ignored, or enter and leave would follow each other
		' without end.
		If TypeOf sender Is System.Windows.Forms.Label AndAlso Not CType(sender, Control).ClientRectangle.Contains(CType(sender, Control).PointToClient(Cursor.Position)) Then
			' Reached only when the pointer, turned from screen into label coordinates by
			' PointToClient, lies outside the label's client area.
			CType(sender, System.Windows.Forms.Label).BorderStyle = BorderStyle.None
		End If
	End Sub
	''' <summary>
	''' The label's name encodes its time as 24-hour HHMM after the "lbl" prefix, and each case
	''' turns that into 12-hour text parsed with the start date. For example, lbl1330 gives "1330",
	''' and the value becomes the start date at 01:30 PM. A name matching no case leaves the Value
	''' unchanged, but the pop-up still hides.
	''' </summary>
	Private Sub lbl1200_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl1200.Click, lbl1130.Click, lbl1100.Click, lbl1030.Click, lbl1000.Click, lbl0930.Click, lbl0900.Click, lbl0830.Click, lbl0800.Click, lbl0730.Click, lbl0700.Click, lbl0630.Click, lbl0600.Click, lbl0530.Click, lbl0500.Click, lbl0430.Click, lbl0400.Click, lbl0330.Click, lbl0300.Click, lbl0230.Click, lbl0200.Click, lbl0130.Click, lbl0100.Click, lbl0030.Click, lbl0000.Click, lbl1530.Click, lbl1500.Click, lbl1430.Click, lbl1400.Click, lbl1330.Click, lbl1300.Click, lbl1230.Click, lbl2330.Click, lbl2300.Click, lbl2230.Click, lbl2200.Click, lbl2130.Click, lbl2100.Click, lbl2030.Click, lbl2000.Click, lbl1930.Click, lbl1900.Click, lbl1830.Click, lbl1800.Click, lbl1730.Click, lbl1700.Click, lbl1630.Click, lbl1600.Click
		Dim strDate As String
		' CStr of a Date whose time is midnight gives only the short date in the current culture,
		' so appending a time and calling CDate parses it back with that same culture.
		strDate = CStr(mFrmParentForm.calStartDate.Value.Date)
		With mcalTargetCalendar
			' Mid is 1-based, so position 4 skips the three letters of "lbl"; sender.name is
			' resolved at run time, not checked when compiled.
			Select Case Mid(sender.name, 4)
				Case "0000"
					' Hour 00 is midnight, written as 12 AM; the "1200" case below is noon,
					' written as 12 PM.
					.Value = CDate(strDate & " 12:00 AM")
				Case "0030"
					.Value = CDate(strDate & " 12:30 AM")
				Case "0100"
					.Value = CDate(strDate & " 01:00 AM")
				Case "0130"
					.Value = CDate(strDate & " 01:30 AM")

				Case "0200"
					.Value = CDate(strDate & " 02:00 AM")
				Case "0230"
					.Value = CDate(strDate & " 02:30 AM")

				Case "0300"
					.Value = CDate(strDate & " 03:00 AM")
				Case "0330"
					.Value = CDate(strDate & " 03:30 AM")

				Case "0400"
					.Value = CDate(strDate & " 04:00 AM")
				Case "0430"
					.Value = CDate(strDate & " 04:30 AM")

				Case "0500"
					.Value = CDate(strDate & " 05:00 AM")
				Case "0530"
					.Value = CDate(strDate & " 05:30 AM")

				Case "0600"
					.Value = CDate(strDate & " 06:00 AM")
				Case "0630"
					.Value = CDate(strDate & " 06:30 AM")

				Case "0700"
					.Value = CDate(strDate & " 07:00 AM")
				Case "0730"
					.Value = CDate(strDate & " 07:30 AM")

				Case "0800"
					.Value = CDate(strDate & " 08:00 AM")
				Case "0830"
					.Value = CDate(strDate & " 08:30 AM")

				Case "0900"
					.Value = CDate(strDate & " 09:00 AM")
				Case "0930"
					.Value = CDate(strDate & " 09:30 AM")

				Case "1000"
					.Value = CDate(strDate & " 10:00 AM")
				Case "1030"
					.Value = CDate(strDate & " 10:30 AM")

				Case "1100"
					.Value = CDate(strDate & " 11:00 AM")
				Case "1130"
					.Value = CDate(strDate & " 11:30 AM")

				Case "1200"
					.Value = CDate(strDate & " 12:00 PM")
				Case "1230"
					.Value = CDate(strDate & " 12:30 PM")

				Case "1300"
					' From 1300 on, the 24-hour value minus 12 gives the PM hour, as in 1300
					' giving 01:00 PM.
					.Value = CDate(strDate & " 01:00 PM")
				Case "1330"
					.Value = CDate(strDate & " 01:30 PM")

				Case "1400"
					.Value = CDate(strDate & " 02:00 PM")
				Case "1430"
					.Value = CDate(strDate & " 02:30 PM")

				Case "1500"
					.Value = CDate(strDate & " 03:00 PM")
				Case "1530"
					.Value = CDate(strDate & " 03:30 PM")

				Case "1600"
					.Value = CDate(strDate & " 04:00 PM")
				Case "1630"
					.Value = CDate(strDate & " 04:30 PM")

				Case "1700"
					.Value = CDate(strDate & " 05:00 PM")
				Case "1730"
					.Value = CDate(strDate & " 05:30 PM")

				Case "1800"
					.Value = CDate(strDate & " 06:00 PM")
				Case "1830"
					.Value = CDate(strDate & " 06:30 PM")

				Case "1900"
					.Value = CDate(strDate & " 07:00 PM")
				Case "1930"
					.Value = CDate(strDate & " 07:30 PM")

				Case "2000"
					.Value = CDate(strDate & " 08:00 PM")
				Case "2030"
					.Value = CDate(strDate & " 08:30 PM")

				Case "2100"
					.Value = CDate(strDate & " 09:00 PM")
				Case "2130"
					.Value = CDate(strDate & " 09:30 PM")

				Case "2200"
					.Value = CDate(strDate & " 10:00 PM")
				Case "2230"
					.Value = CDate(strDate & " 10:30 PM")

				Case "2300"
					.Value = CDate(strDate & " 11:00 PM")
				Case "2330"
					.Value = CDate(strDate & " 11:30 PM")
			End Select
		End With
		' Focus moves only after hiding, so the calendar combo, not this pop-up, is left with the
		' input focus.
		Me.Hide()
		mcalTargetCalendar.Focus()
	End Sub

	Private Sub frmHourSelector_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		' Escape closes the pop-up without a choice; the target keeps its previous value.
		If e.KeyCode = Keys.Escape Then
			Me.Hide()
		End If
	End Sub

	''' <summary>
	''' Clicking anywhere outside dismisses the pop-up like a drop-down and hands focus back to the
	''' appointment form, leaving the target unchanged.
	''' </summary>
	Private Sub frmHourSelector_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
		Me.Hide()
		mFrmParentForm.Focus()
	End Sub

End Class
