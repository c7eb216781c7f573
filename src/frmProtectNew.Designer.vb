<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProtectNew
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

    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents cmdProtect As System.Windows.Forms.Button
    Public WithEvents Option1_0 As System.Windows.Forms.RadioButton
    Public WithEvents Option1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProtectNew))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.cmdProtect = New System.Windows.Forms.Button()
        Me.Option1_0 = New System.Windows.Forms.RadioButton()
        Me.Option1_1 = New System.Windows.Forms.RadioButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.Controls.Add(Me.Option1_1)
        Me.Frame1.Controls.Add(Me.Option1_0)
        Me.Frame1.Controls.Add(Me.Image1)
        Me.Frame1.Controls.Add(Me.cmdCancel)
        Me.Frame1.Controls.Add(Me.txtPassword)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.lblStatus)
        Me.Frame1.Controls.Add(Me.btnHelp)
        Me.Frame1.Controls.Add(Me.cmdProtect)
        Me.HelpProvider1.SetHelpString(Me.Frame1, "")
        Me.HelpProvider1.SetHelpString(Me.Frame1, "")
        Me.HelpProvider1.SetHelpKeyword(Me.Frame1, "")
        Me.HelpProvider1.SetHelpNavigator(Me.Frame1, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.Frame1.Location = New System.Drawing.Point(8, 16)
        Me.Frame1.Name = "Frame1"
        Me.HelpProvider1.SetShowHelp(Me.Frame1, True)
        Me.Frame1.Size = New System.Drawing.Size(344, 300)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        '
        'Image1
        '
        Me.Image1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Enabled = False
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.HelpProvider1.SetHelpString(Me.Image1, "")
        Me.HelpProvider1.SetHelpString(Me.Image1, "")
        Me.HelpProvider1.SetHelpKeyword(Me.Image1, "")
        Me.HelpProvider1.SetHelpNavigator(Me.Image1, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.Image1.Location = New System.Drawing.Point(16, 16)
        Me.Image1.Name = "Image1"
        Me.HelpProvider1.SetShowHelp(Me.Image1, True)
        Me.Image1.Size = New System.Drawing.Size(304, 64)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image1.TabIndex = 8
        Me.Image1.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpString(Me.cmdCancel, "")
        Me.HelpProvider1.SetHelpString(Me.cmdCancel, "")
        Me.HelpProvider1.SetHelpKeyword(Me.cmdCancel, "")
        Me.HelpProvider1.SetHelpNavigator(Me.cmdCancel, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.cmdCancel.Location = New System.Drawing.Point(160, 264)
        Me.cmdCancel.Name = "cmdCancel"
        Me.HelpProvider1.SetShowHelp(Me.cmdCancel, True)
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpString(Me.txtPassword, "")
        Me.HelpProvider1.SetHelpString(Me.txtPassword, "")
        Me.HelpProvider1.SetHelpKeyword(Me.txtPassword, "")
        Me.HelpProvider1.SetHelpNavigator(Me.txtPassword, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.txtPassword.Location = New System.Drawing.Point(16, 216)
        Me.txtPassword.Name = "txtPassword"
        Me.HelpProvider1.SetShowHelp(Me.txtPassword, True)
        Me.txtPassword.Size = New System.Drawing.Size(304, 21)
        Me.txtPassword.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpString(Me.Label1, "")
        Me.HelpProvider1.SetHelpString(Me.Label1, "")
        Me.HelpProvider1.SetHelpKeyword(Me.Label1, "")
        Me.HelpProvider1.SetHelpNavigator(Me.Label1, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.Label1.Location = New System.Drawing.Point(16, 200)
        Me.Label1.Name = "Label1"
        Me.HelpProvider1.SetShowHelp(Me.Label1, True)
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Enter Password:"
        '
        'lblStatus
        '
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Regular Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.Highlight
        Me.HelpProvider1.SetHelpString(Me.lblStatus, "")
        Me.HelpProvider1.SetHelpString(Me.lblStatus, "")
        Me.HelpProvider1.SetHelpKeyword(Me.lblStatus, "")
        Me.HelpProvider1.SetHelpNavigator(Me.lblStatus, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.lblStatus.Location = New System.Drawing.Point(16, 168)
        Me.lblStatus.Name = "lblStatus"
        Me.HelpProvider1.SetShowHelp(Me.lblStatus, True)
        Me.lblStatus.Size = New System.Drawing.Size(304, 16)
        Me.lblStatus.TabIndex = 9
        '
        'btnHelp
        '
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpString(Me.btnHelp, "")
        Me.HelpProvider1.SetHelpString(Me.btnHelp, "")
        Me.HelpProvider1.SetHelpKeyword(Me.btnHelp, "")
        Me.HelpProvider1.SetHelpNavigator(Me.btnHelp, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.btnHelp.Location = New System.Drawing.Point(248, 264)
        Me.btnHelp.Name = "btnHelp"
        Me.HelpProvider1.SetShowHelp(Me.btnHelp, True)
        Me.btnHelp.Size = New System.Drawing.Size(80, 24)
        Me.btnHelp.TabIndex = 10
        Me.btnHelp.Text = "Help"
        '
        'cmdProtect
        '
        Me.cmdProtect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProtect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpString(Me.cmdProtect, "")
        Me.HelpProvider1.SetHelpString(Me.cmdProtect, "")
        Me.HelpProvider1.SetHelpKeyword(Me.cmdProtect, "")
        Me.HelpProvider1.SetHelpNavigator(Me.cmdProtect, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.cmdProtect.Location = New System.Drawing.Point(72, 264)
        Me.cmdProtect.Name = "cmdProtect"
        Me.HelpProvider1.SetShowHelp(Me.cmdProtect, True)
        Me.cmdProtect.Size = New System.Drawing.Size(80, 24)
        Me.cmdProtect.TabIndex = 3
        Me.cmdProtect.Text = "&Protect"
        '
        'Option1_0
        '
        Me.Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpString(Me.Option1_0, "")
        Me.HelpProvider1.SetHelpString(Me.Option1_0, "")
        Me.HelpProvider1.SetHelpKeyword(Me.Option1_0, "")
        Me.HelpProvider1.SetHelpNavigator(Me.Option1_0, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.Option1_0.Location = New System.Drawing.Point(16, 16)
        Me.Option1_0.Name = "Option1_0"
        Me.HelpProvider1.SetShowHelp(Me.Option1_0, True)
        Me.Option1_0.Size = New System.Drawing.Size(312, 16)
        Me.Option1_0.TabIndex = 5
        Me.Option1_0.Text = "Protect Address Book"
        '
        'Option1_1
        '
        Me.Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpString(Me.Option1_1, "")
        Me.HelpProvider1.SetHelpString(Me.Option1_1, "")
        Me.HelpProvider1.SetHelpKeyword(Me.Option1_1, "")
        Me.HelpProvider1.SetHelpNavigator(Me.Option1_1, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.Option1_1.Location = New System.Drawing.Point(16, 80)
        Me.Option1_1.Name = "Option1_1"
        Me.HelpProvider1.SetShowHelp(Me.Option1_1, True)
        Me.Option1_1.Size = New System.Drawing.Size(312, 16)
        Me.Option1_1.TabIndex = 6
        Me.Option1_1.Text = "Un-protect Address Book"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmProtectNew
        '
        Me.AcceptButton = Me.cmdProtect
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(360, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpString(Me, "")
        Me.HelpProvider1.SetHelpString(Me, "")
        Me.HelpProvider1.SetHelpKeyword(Me, "")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.AssociateIndex)
        Me.Location = New System.Drawing.Point(389, 126)
        Me.Name = "frmProtectNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Password Protection"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
