Partial Class frmLog
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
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
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
	Friend WithEvents txtNotes As System.Windows.Forms.TextBox
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	Friend WithEvents TbarBtnCopy As System.Windows.Forms.ToolBarButton
	Friend WithEvents TbarBtnHelp As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents TbarBtnCut As System.Windows.Forms.ToolBarButton
	Friend WithEvents TbarSep3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents TbarBtnPaste As System.Windows.Forms.ToolBarButton
	Friend WithEvents TbarBtnUndo As System.Windows.Forms.ToolBarButton
	Friend WithEvents TbarBtnDown As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnTypes As System.Windows.Forms.Button
	Friend WithEvents CalendarCombo As Janus.Windows.CalendarCombo.CalendarCombo
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents TbarSep2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents TbarBtnUp As System.Windows.Forms.ToolBarButton
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents TbarSep1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txtDesc As System.Windows.Forms.TextBox
	Friend WithEvents TbarBtnClose As System.Windows.Forms.ToolBarButton
	Friend WithEvents cboType As System.Windows.Forms.ComboBox
	Friend WithEvents tbrMain As System.Windows.Forms.ToolBar
	Friend WithEvents TbarBtnSaveClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblLineTbar_Top As System.Windows.Forms.Label
	Friend WithEvents lblLineTbar_Bottom As System.Windows.Forms.Label

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLog))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tbrMain = New System.Windows.Forms.ToolBar
        Me.TbarBtnClose = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnSaveClose = New System.Windows.Forms.ToolBarButton
        Me.TbarSep2 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnCut = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnCopy = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnPaste = New System.Windows.Forms.ToolBarButton
        Me.TbarSep1 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnUndo = New System.Windows.Forms.ToolBarButton
        Me.TbarSep3 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnUp = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnDown = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.TbarBtnHelp = New System.Windows.Forms.ToolBarButton
        Me.lblLineTbar_Top = New System.Windows.Forms.Label
        Me.lblLineTbar_Bottom = New System.Windows.Forms.Label
        Me.CalendarCombo = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.btnTypes = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Subject"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(302, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Date"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Note"
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(64, 70)
        Me.txtDesc.MaxLength = 100
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(395, 21)
        Me.txtDesc.TabIndex = 2
        Me.txtDesc.Text = ""
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(10, 153)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(449, 211)
        Me.txtNotes.TabIndex = 3
        Me.txtNotes.Text = ""
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Location = New System.Drawing.Point(64, 40)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(144, 21)
        Me.cboType.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbrMain
        '
        Me.tbrMain.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbrMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TbarBtnClose, Me.TbarBtnSaveClose, Me.TbarSep2, Me.TbarBtnCut, Me.TbarBtnCopy, Me.TbarBtnPaste, Me.TbarSep1, Me.TbarBtnUndo, Me.TbarSep3, Me.TbarBtnUp, Me.TbarBtnDown, Me.ToolBarButton1, Me.TbarBtnHelp})
        Me.tbrMain.DropDownArrows = True
        Me.tbrMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbrMain.ImageList = Me.ImageList1
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.ShowToolTips = True
        Me.tbrMain.Size = New System.Drawing.Size(470, 25)
        Me.tbrMain.TabIndex = 8
        Me.tbrMain.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'TbarBtnClose
        '
        Me.TbarBtnClose.ImageIndex = 0
        Me.TbarBtnClose.Tag = "Close"
        Me.TbarBtnClose.Text = "Close"
        Me.TbarBtnClose.ToolTipText = "Close"
        '
        'TbarBtnSaveClose
        '
        Me.TbarBtnSaveClose.ImageIndex = 1
        Me.TbarBtnSaveClose.Tag = "SaveClose"
        Me.TbarBtnSaveClose.Text = " Save and Close"
        Me.TbarBtnSaveClose.ToolTipText = "Save and Close"
        '
        'TbarSep2
        '
        Me.TbarSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnCut
        '
        Me.TbarBtnCut.ImageIndex = 4
        Me.TbarBtnCut.Tag = "Cut"
        Me.TbarBtnCut.ToolTipText = "Cut"
        '
        'TbarBtnCopy
        '
        Me.TbarBtnCopy.ImageIndex = 5
        Me.TbarBtnCopy.Tag = "Copy"
        Me.TbarBtnCopy.ToolTipText = "Copy"
        '
        'TbarBtnPaste
        '
        Me.TbarBtnPaste.ImageIndex = 6
        Me.TbarBtnPaste.Tag = "Paste"
        Me.TbarBtnPaste.ToolTipText = "Paste"
        '
        'TbarSep1
        '
        Me.TbarSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnUndo
        '
        Me.TbarBtnUndo.ImageIndex = 7
        Me.TbarBtnUndo.Tag = "Undo"
        Me.TbarBtnUndo.ToolTipText = "Undo"
        '
        'TbarSep3
        '
        Me.TbarSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnUp
        '
        Me.TbarBtnUp.ImageIndex = 2
        Me.TbarBtnUp.Tag = "Up"
        Me.TbarBtnUp.ToolTipText = "Previous"
        '
        'TbarBtnDown
        '
        Me.TbarBtnDown.ImageIndex = 3
        Me.TbarBtnDown.Tag = "Down"
        Me.TbarBtnDown.ToolTipText = "Next"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbarBtnHelp
        '
        Me.TbarBtnHelp.ImageIndex = 8
        Me.TbarBtnHelp.Tag = "Help"
        Me.TbarBtnHelp.ToolTipText = "Help"
        '
        'lblLineTbar_Top
        '
        Me.lblLineTbar_Top.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLineTbar_Top.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblLineTbar_Top.Location = New System.Drawing.Point(1, 26)
        Me.lblLineTbar_Top.Name = "lblLineTbar_Top"
        Me.lblLineTbar_Top.Size = New System.Drawing.Size(468, 1)
        Me.lblLineTbar_Top.TabIndex = 9
        '
        'lblLineTbar_Bottom
        '
        Me.lblLineTbar_Bottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLineTbar_Bottom.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblLineTbar_Bottom.Location = New System.Drawing.Point(1, 27)
        Me.lblLineTbar_Bottom.Name = "lblLineTbar_Bottom"
        Me.lblLineTbar_Bottom.Size = New System.Drawing.Size(468, 1)
        Me.lblLineTbar_Bottom.TabIndex = 10
        '
        'CalendarCombo
        '
        Me.CalendarCombo.BindableValue = New Date(2003, 1, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.CalendarCombo.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo.Location = New System.Drawing.Point(340, 40)
        Me.CalendarCombo.Name = "CalendarCombo"
        Me.CalendarCombo.ShowUpDown = True
        Me.CalendarCombo.Size = New System.Drawing.Size(119, 21)
        Me.CalendarCombo.TabIndex = 1
        Me.CalendarCombo.Value = New Date(2003, 1, 1, 0, 0, 0, 0)
        '
        'btnTypes
        '
        Me.btnTypes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTypes.Location = New System.Drawing.Point(212, 42)
        Me.btnTypes.Name = "btnTypes"
        Me.btnTypes.Size = New System.Drawing.Size(24, 17)
        Me.btnTypes.TabIndex = 11
        Me.btnTypes.Text = "..."
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.Items.AddRange(New Object() {"Not Started", "In Progress", "Completed", "Waiting on someone else", "Deferred"})
        Me.cboStatus.Location = New System.Drawing.Point(64, 100)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(144, 21)
        Me.cboStatus.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Status"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(470, 374)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboStatus, Me.btnTypes, Me.CalendarCombo, Me.lblLineTbar_Bottom, Me.lblLineTbar_Top, Me.tbrMain, Me.cboType, Me.txtNotes, Me.txtDesc, Me.Label4, Me.Label3, Me.Label2, Me.Label1, Me.Label5})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log"
        Me.ResumeLayout(False)

	End Sub
End Class
