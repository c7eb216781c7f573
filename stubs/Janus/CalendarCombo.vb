' Stand-in for Janus.Windows.CalendarCombo.CalendarCombo, which cannot be had: a DateTimePicker with the properties
' the program's designer code sets. Value, ValueChanged, CustomFormat and Focus are the DateTimePicker's own.

Namespace Janus.Windows.CalendarCombo

    Public Enum BorderStyle
        [Default]
        Flat
    End Enum

    Public Enum DateFormat
        [Short] = 0
        Time = 4
    End Enum

    ' Settings of the drop-down calendar; the designer sets them, the DateTimePicker's own calendar is used.
    Public Class DropDownCalendarSettings
        Public Property Size As Size
        Public Property TabIndex As Integer
    End Class

    Public Class CalendarCombo
        Inherits DateTimePicker

        Private mDateFormat As DateFormat = DateFormat.Short
        Private mShowDropDown As Boolean = True
        Private mShowUpDown As Boolean
        Private mDropDown As New DropDownCalendarSettings

        Public Sub New()
            Format = DateTimePickerFormat.Short
            CalendarFont = Janus.Windows.Schedule.Calendar.DayNumberFont(Font)
        End Sub

        ' The DateTimePicker hands its font to the drop-down calendar, which draws days only at the size the
        ' organizer's calendar uses.
        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            CalendarFont = Janus.Windows.Schedule.Calendar.DayNumberFont(Font)
        End Sub

        Public Property BorderStyle As BorderStyle

        Public Property BindableValue() As Date
            Get
                Return Value
            End Get
            Set(ByVal v As Date)
                Value = v
            End Set
        End Property

        ' Time shows the time only, in CustomFormat when one is set.
        Public Property DateFormat() As DateFormat
            Get
                Return mDateFormat
            End Get
            Set(ByVal v As DateFormat)
                mDateFormat = v
                If v = DateFormat.Time Then
                    Format = If(CustomFormat <> "", DateTimePickerFormat.Custom, DateTimePickerFormat.Time)
                Else
                    Format = DateTimePickerFormat.Short
                End If
            End Set
        End Property

        Public ReadOnly Property DropDownCalendar() As DropDownCalendarSettings
            Get
                Return mDropDown
            End Get
        End Property

        ' Without the drop-down, the spin buttons are shown.
        Public Property ShowDropDown() As Boolean
            Get
                Return mShowDropDown
            End Get
            Set(ByVal v As Boolean)
                mShowDropDown = v
                MyBase.ShowUpDown = Not v
            End Set
        End Property

        Public Shadows Property ShowUpDown() As Boolean
            Get
                Return mShowUpDown
            End Get
            Set(ByVal v As Boolean)
                mShowUpDown = v
            End Set
        End Property
    End Class

End Namespace
