<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	Public WithEvents chkDetail As System.Windows.Forms.CheckBox
	Public WithEvents optPrint_2 As System.Windows.Forms.RadioButton
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents optPrint_1 As System.Windows.Forms.RadioButton
	Public WithEvents optPrint_0 As System.Windows.Forms.RadioButton
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents cmdPreview As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents btnHelp As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.optPrint_0 = New System.Windows.Forms.RadioButton
        Me.optPrint_1 = New System.Windows.Forms.RadioButton
        Me.optPrint_2 = New System.Windows.Forms.RadioButton
        Me.chkDetail = New System.Windows.Forms.CheckBox
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.AddRange(New System.Windows.Forms.Control() {Me.optPrint_0, Me.optPrint_1, Me.optPrint_2})
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(200, 100)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Print"
        '
        'optPrint_0
        '
        Me.optPrint_0.Location = New System.Drawing.Point(12, 20)
        Me.optPrint_0.Name = "optPrint_0"
        Me.optPrint_0.Size = New System.Drawing.Size(180, 20)
        Me.optPrint_0.TabIndex = 0
        Me.optPrint_0.Text = "&Selected Entry"
        '
        'optPrint_1
        '
        Me.optPrint_1.Checked = True
        Me.optPrint_1.Location = New System.Drawing.Point(12, 44)
        Me.optPrint_1.Name = "optPrint_1"
        Me.optPrint_1.Size = New System.Drawing.Size(180, 20)
        Me.optPrint_1.TabIndex = 1
        Me.optPrint_1.TabStop = True
        Me.optPrint_1.Text = "&Current Address Book"
        '
        'optPrint_2
        '
        Me.optPrint_2.Location = New System.Drawing.Point(12, 68)
        Me.optPrint_2.Name = "optPrint_2"
        Me.optPrint_2.Size = New System.Drawing.Size(180, 20)
        Me.optPrint_2.TabIndex = 2
        Me.optPrint_2.Text = "&All Address Books"
        '
        'chkDetail
        '
        Me.chkDetail.Location = New System.Drawing.Point(20, 116)
        Me.chkDetail.Name = "chkDetail"
        Me.chkDetail.Size = New System.Drawing.Size(180, 20)
        Me.chkDetail.TabIndex = 1
        Me.chkDetail.Text = "&Detailed report"
        '
        'cmdPrint
        '
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPrint.Location = New System.Drawing.Point(220, 13)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(76, 23)
        Me.cmdPrint.TabIndex = 2
        Me.cmdPrint.Text = "&Print"
        '
        'cmdPreview
        '
        Me.cmdPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPreview.Location = New System.Drawing.Point(220, 42)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(76, 23)
        Me.cmdPreview.TabIndex = 3
        Me.cmdPreview.Text = "Pre&view"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(220, 71)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 23)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(220, 113)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(76, 23)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "Help"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmPrintNew
        '
        Me.AcceptButton = Me.cmdPrint
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(306, 146)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Frame1, Me.chkDetail, Me.cmdPrint, Me.cmdPreview, Me.cmdCancel, Me.btnHelp})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
