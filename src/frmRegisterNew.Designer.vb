Partial Class frmRegisterNew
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

    Public WithEvents txtUserName As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdUnlock As System.Windows.Forms.Button
    Public WithEvents txtUnlockKey As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblYourName As System.Windows.Forms.Label
    Public WithEvents lblRegNo As System.Windows.Forms.Label
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Public WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lnkWeb As System.Windows.Forms.LinkLabel
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Image1 As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblHeading = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.lnkWeb = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblYourName = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.lblRegNo = New System.Windows.Forms.Label
        Me.txtUnlockKey = New System.Windows.Forms.TextBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.cmdUnlock = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'lblHeading
        '
        Me.lblHeading.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.Location = New System.Drawing.Point(12, 10)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(436, 24)
        Me.lblHeading.TabIndex = 7
        Me.lblHeading.Text = "Evaluation Period Expired"
        '
        'Image1
        '
        Me.Image1.Location = New System.Drawing.Point(12, 44)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 8
        Me.Image1.TabStop = False
        '
        'lnkWeb
        '
        Me.lnkWeb.Location = New System.Drawing.Point(56, 120)
        Me.lnkWeb.Name = "lnkWeb"
        Me.lnkWeb.Size = New System.Drawing.Size(392, 18)
        Me.lnkWeb.TabIndex = 6
        Me.lnkWeb.TabStop = True
        Me.lnkWeb.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(56, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 74)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 142)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(436, 72)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = ""
        '
        'lblYourName
        '
        Me.lblYourName.Location = New System.Drawing.Point(12, 225)
        Me.lblYourName.Name = "lblYourName"
        Me.lblYourName.Size = New System.Drawing.Size(130, 18)
        Me.lblYourName.TabIndex = 0
        Me.lblYourName.Text = "&Name:"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(146, 222)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(302, 21)
        Me.txtUserName.TabIndex = 1
        Me.txtUserName.Text = ""
        '
        'lblRegNo
        '
        Me.lblRegNo.Location = New System.Drawing.Point(12, 253)
        Me.lblRegNo.Name = "lblRegNo"
        Me.lblRegNo.Size = New System.Drawing.Size(130, 18)
        Me.lblRegNo.TabIndex = 2
        Me.lblRegNo.Text = "&Registration Number:"
        '
        'txtUnlockKey
        '
        Me.txtUnlockKey.Location = New System.Drawing.Point(146, 250)
        Me.txtUnlockKey.Name = "txtUnlockKey"
        Me.txtUnlockKey.Size = New System.Drawing.Size(302, 21)
        Me.txtUnlockKey.TabIndex = 3
        Me.txtUnlockKey.Text = ""
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(12, 286)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(76, 23)
        Me.btnHelp.TabIndex = 11
        Me.btnHelp.Text = "Help"
        '
        'cmdUnlock
        '
        Me.cmdUnlock.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdUnlock.Location = New System.Drawing.Point(290, 286)
        Me.cmdUnlock.Name = "cmdUnlock"
        Me.cmdUnlock.Size = New System.Drawing.Size(76, 23)
        Me.cmdUnlock.TabIndex = 4
        Me.cmdUnlock.Text = "Register"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(372, 286)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmRegisterNew
        '
        Me.AcceptButton = Me.cmdUnlock
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(460, 320)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lnkWeb, Me.lblHeading, Me.Image1, Me.Label1, Me.Label3, Me.lblYourName, Me.txtUserName, Me.lblRegNo, Me.txtUnlockKey, Me.btnHelp, Me.cmdUnlock, Me.cmdCancel})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegisterNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register"
        Me.ResumeLayout(False)

    End Sub
End Class
