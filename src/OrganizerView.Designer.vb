Partial Class OrganizerView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(OrganizerView))
        Dim ExplorerBarGroup1 As Janus.Windows.ExplorerBar.ExplorerBarGroup = New Janus.Windows.ExplorerBar.ExplorerBarGroup
        Dim ExplorerBarItem1 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem2 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem3 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarGroup2 As Janus.Windows.ExplorerBar.ExplorerBarGroup = New Janus.Windows.ExplorerBar.ExplorerBarGroup
        Dim ExplorerBarItem4 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem5 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem6 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem7 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem8 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarGroup3 As Janus.Windows.ExplorerBar.ExplorerBarGroup = New Janus.Windows.ExplorerBar.ExplorerBarGroup
        Dim ExplorerBarItem9 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem10 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Me.imgLstExpBar = New System.Windows.Forms.ImageList(Me.components)
        Me.Schedule = New Janus.Windows.Schedule.Schedule
        Me.CM_Organizer = New System.Windows.Forms.ContextMenu
        Me.CM_Org_New = New System.Windows.Forms.MenuItem
        Me.CM_Org_Open = New System.Windows.Forms.MenuItem
        Me.CM_Org_Delete = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.CM_Org_View_Day = New System.Windows.Forms.MenuItem
        Me.CM_Org_View_WWeek = New System.Windows.Forms.MenuItem
        Me.CM_Org_View_Week = New System.Windows.Forms.MenuItem
        Me.CM_Org_View_Month = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.CM_Org_PrintPreview = New System.Windows.Forms.MenuItem
        Me.CM_Org_Print = New System.Windows.Forms.MenuItem
        Me.imgLstOrganizer = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlCalExpBar = New System.Windows.Forms.Panel
        Me.ExpBar = New Janus.Windows.ExplorerBar.ExplorerBar
        Me.Calendar = New Janus.Windows.Schedule.Calendar
        Me.pnlRightGap = New System.Windows.Forms.Panel
        Me.SchedulePrintDocument1 = New Janus.Windows.Schedule.SchedulePrintDocument
        CType(Me.Schedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCalExpBar.SuspendLayout()
        CType(Me.ExpBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Calendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgLstExpBar
        '
        Me.imgLstExpBar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgLstExpBar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgLstExpBar.ImageStream = CType(resources.GetObject("imgLstExpBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstExpBar.TransparentColor = System.Drawing.Color.Transparent
        '
        'Schedule
        '
        Me.Schedule.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Schedule.ClockStyle = Janus.Windows.Schedule.ClockStyle.Angular
        Me.Schedule.ContextMenu = Me.CM_Organizer
        Me.Schedule.Date = New Date(2002, 12, 24, 0, 0, 0, 0)
        Me.Schedule.Dates.Add(New DateTime(2002, 12, 24, 0, 0, 0, 0))
        Me.Schedule.DayFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Schedule.HourBackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Schedule.ImageList = Me.imgLstOrganizer
        Me.Schedule.Location = New System.Drawing.Point(0, -1)
        Me.Schedule.Name = "Schedule"
        Me.Schedule.Size = New System.Drawing.Size(397, 494)
        Me.Schedule.TabIndex = 4
        '
        'CM_Organizer
        '
        Me.CM_Organizer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CM_Org_New, Me.CM_Org_Open, Me.CM_Org_Delete, Me.MenuItem4, Me.CM_Org_View_Day, Me.CM_Org_View_WWeek, Me.CM_Org_View_Week, Me.CM_Org_View_Month, Me.MenuItem1, Me.CM_Org_PrintPreview, Me.CM_Org_Print})
        '
        'CM_Org_New
        '
        Me.CM_Org_New.Index = 0
        Me.CM_Org_New.Text = "New Appointment"
        '
        'CM_Org_Open
        '
        Me.CM_Org_Open.Index = 1
        Me.CM_Org_Open.Text = "Open"
        '
        'CM_Org_Delete
        '
        Me.CM_Org_Delete.Index = 2
        Me.CM_Org_Delete.Text = "Delete"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'CM_Org_View_Day
        '
        Me.CM_Org_View_Day.Index = 4
        Me.CM_Org_View_Day.Text = "Day View"
        '
        'CM_Org_View_WWeek
        '
        Me.CM_Org_View_WWeek.Index = 5
        Me.CM_Org_View_WWeek.Text = "Work Week View"
        '
        'CM_Org_View_Week
        '
        Me.CM_Org_View_Week.Index = 6
        Me.CM_Org_View_Week.Text = "Week View"
        '
        'CM_Org_View_Month
        '
        Me.CM_Org_View_Month.Index = 7
        Me.CM_Org_View_Month.Text = "Month View"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 8
        Me.MenuItem1.Text = "-"
        '
        'CM_Org_PrintPreview
        '
        Me.CM_Org_PrintPreview.Index = 9
        Me.CM_Org_PrintPreview.Text = "Print Preview"
        '
        'CM_Org_Print
        '
        Me.CM_Org_Print.Index = 10
        Me.CM_Org_Print.Text = "Print"
        '
        'imgLstOrganizer
        '
        Me.imgLstOrganizer.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgLstOrganizer.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgLstOrganizer.ImageStream = CType(resources.GetObject("imgLstOrganizer.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstOrganizer.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlCalExpBar
        '
        Me.pnlCalExpBar.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCalExpBar.Controls.AddRange(New System.Windows.Forms.Control() {Me.ExpBar, Me.Calendar})
        Me.pnlCalExpBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCalExpBar.Location = New System.Drawing.Point(397, 0)
        Me.pnlCalExpBar.Name = "pnlCalExpBar"
        Me.pnlCalExpBar.Size = New System.Drawing.Size(168, 493)
        Me.pnlCalExpBar.TabIndex = 7
        '
        'ExpBar
        '
        Me.ExpBar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExpBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExpBar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ExplorerBarItem1.ImageIndex = 0
        ExplorerBarItem1.Key = "New"
        ExplorerBarItem1.Text = "Add appointment"
        ExplorerBarItem2.ImageIndex = 1
        ExplorerBarItem2.Key = "Open"
        ExplorerBarItem2.Text = "Open"
        ExplorerBarItem3.ImageIndex = 2
        ExplorerBarItem3.Key = "Delete"
        ExplorerBarItem3.Text = "Delete"
        ExplorerBarGroup1.Items.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarItem() {ExplorerBarItem1, ExplorerBarItem2, ExplorerBarItem3})
        ExplorerBarGroup1.Key = "Group1"
        ExplorerBarGroup1.Text = "Appointment"
        ExplorerBarItem4.ImageIndex = 3
        ExplorerBarItem4.Key = "Day"
        ExplorerBarItem4.Text = "Single day"
        ExplorerBarItem5.ImageIndex = 4
        ExplorerBarItem5.Key = "WorkWeek"
        ExplorerBarItem5.Text = "Work Week"
        ExplorerBarItem6.ImageIndex = 5
        ExplorerBarItem6.Key = "Week"
        ExplorerBarItem6.Text = "Week"
        ExplorerBarItem7.ImageIndex = 6
        ExplorerBarItem7.Key = "Month"
        ExplorerBarItem7.Text = "Month"
        ExplorerBarItem8.ImageIndex = 7
        ExplorerBarItem8.Key = "Today"
        ExplorerBarItem8.Text = "Today"
        ExplorerBarGroup2.Items.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarItem() {ExplorerBarItem4, ExplorerBarItem5, ExplorerBarItem6, ExplorerBarItem7, ExplorerBarItem8})
        ExplorerBarGroup2.Key = "Group2"
        ExplorerBarGroup2.Text = "View"
        ExplorerBarItem9.ImageIndex = 8
        ExplorerBarItem9.Key = "Print"
        ExplorerBarItem9.Text = "Print"
        ExplorerBarItem10.ImageIndex = 9
        ExplorerBarItem10.Key = "Preview"
        ExplorerBarItem10.Text = "Preview"
        ExplorerBarGroup3.Items.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarItem() {ExplorerBarItem9, ExplorerBarItem10})
        ExplorerBarGroup3.Key = "Print"
        ExplorerBarGroup3.Text = "Print"
        Me.ExpBar.Groups.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarGroup() {ExplorerBarGroup1, ExplorerBarGroup2, ExplorerBarGroup3})
        Me.ExpBar.ImageList = Me.imgLstExpBar
        Me.ExpBar.ItemsFormatStyle.Blend = 0.55!
        Me.ExpBar.Location = New System.Drawing.Point(0, 142)
        Me.ExpBar.Name = "ExpBar"
        Me.ExpBar.Size = New System.Drawing.Size(168, 351)
        Me.ExpBar.TabIndex = 16
        Me.ExpBar.Text = "ExplorerBar1"
        '
        'Calendar
        '
        Me.Calendar.AllowDrop = True
        Me.Calendar.CurrentDate = New Date(2002, 12, 24, 0, 0, 0, 0)
        Me.Calendar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Calendar.FirstMonth = New Date(2002, 12, 1, 0, 0, 0, 0)
        Me.Calendar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Calendar.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Calendar.Name = "Calendar"
        Me.Calendar.Schedule = Me.Schedule
        Me.Calendar.SelectedDates = New Date() {New Date(2002, 12, 24, 0, 0, 0, 0)}
        Me.Calendar.SelectionStyle = Janus.Windows.Schedule.CalendarSelectionStyle.RoundCorners
        Me.Calendar.Size = New System.Drawing.Size(168, 142)
        Me.Calendar.TabIndex = 15
        '
        'pnlRightGap
        '
        Me.pnlRightGap.BackColor = System.Drawing.SystemColors.Control
        Me.pnlRightGap.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRightGap.Location = New System.Drawing.Point(565, 0)
        Me.pnlRightGap.Name = "pnlRightGap"
        Me.pnlRightGap.Size = New System.Drawing.Size(3, 493)
        Me.pnlRightGap.TabIndex = 8
        '
        'SchedulePrintDocument1
        '
        Me.SchedulePrintDocument1.DocumentName = "Appointments"
        Me.SchedulePrintDocument1.FooterRight = "24/01/2003"
        Me.SchedulePrintDocument1.Schedule = Me.Schedule
        '
        'OrganizerView
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlCalExpBar, Me.Schedule, Me.pnlRightGap})
        Me.Name = "OrganizerView"
        Me.Size = New System.Drawing.Size(568, 493)
        CType(Me.Schedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCalExpBar.ResumeLayout(False)
        CType(Me.ExpBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Calendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CM_Organizer As System.Windows.Forms.ContextMenu
    Friend WithEvents imgLstExpBar As System.Windows.Forms.ImageList
    Friend WithEvents CM_Org_New As System.Windows.Forms.MenuItem
    Friend WithEvents imgLstOrganizer As System.Windows.Forms.ImageList
    Friend WithEvents CM_Org_Open As System.Windows.Forms.MenuItem
    Friend WithEvents Schedule As Janus.Windows.Schedule.Schedule
    Friend WithEvents pnlCalExpBar As System.Windows.Forms.Panel
    Friend WithEvents CM_Org_Delete As System.Windows.Forms.MenuItem
    Friend WithEvents pnlRightGap As System.Windows.Forms.Panel
    Friend WithEvents CM_Org_View_Day As System.Windows.Forms.MenuItem
    Friend WithEvents Calendar As Janus.Windows.Schedule.Calendar
    Friend WithEvents CM_Org_View_Week As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ExpBar As Janus.Windows.ExplorerBar.ExplorerBar
    Friend WithEvents CM_Org_View_Month As System.Windows.Forms.MenuItem
    Friend WithEvents SchedulePrintDocument1 As Janus.Windows.Schedule.SchedulePrintDocument
    Friend WithEvents CM_Org_View_WWeek As System.Windows.Forms.MenuItem
    Friend WithEvents CM_Org_Print As System.Windows.Forms.MenuItem
    Friend WithEvents CM_Org_PrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem

End Class
