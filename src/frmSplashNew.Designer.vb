Partial Class frmSplashNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblCopyright As System.Windows.Forms.Label
    Public WithEvents lblCompanyName As System.Windows.Forms.Label
    Public WithEvents lblProductName As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblRegNo As System.Windows.Forms.Label
    Public WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents picDotNet As System.Windows.Forms.PictureBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picFilo As System.Windows.Forms.PictureBox
    Friend WithEvents picSS As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.picFilo = New System.Windows.Forms.PictureBox
        Me.lblProductName = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblRegNo = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.picSS = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.picDotNet = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.picFilo, Me.lblProductName, Me.lblVersion, Me.lblLine, Me.Label5, Me.lblUserName, Me.lblCompanyName, Me.Label4, Me.lblRegNo, Me.lblCopyright, Me.Label1, Me.picSS, Me.Label2, Me.picDotNet})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 272)
        Me.Panel1.TabIndex = 0
        '
        'picFilo
        '
        Me.picFilo.Location = New System.Drawing.Point(16, 16)
        Me.picFilo.Name = "picFilo"
        Me.picFilo.Size = New System.Drawing.Size(64, 64)
        Me.picFilo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFilo.TabIndex = 0
        Me.picFilo.TabStop = False
        '
        'lblProductName
        '
        Me.lblProductName.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.Location = New System.Drawing.Point(92, 20)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(312, 26)
        Me.lblProductName.TabIndex = 1
        Me.lblProductName.Text = gstrConstAppName
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(92, 52)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(312, 18)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Version"
        '
        'lblLine
        '
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLine.Location = New System.Drawing.Point(16, 92)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(386, 2)
        Me.lblLine.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Licensed to:"
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(120, 104)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(282, 18)
        Me.lblUserName.TabIndex = 5
        Me.lblUserName.Text = ""
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Location = New System.Drawing.Point(120, 122)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(282, 18)
        Me.lblCompanyName.TabIndex = 6
        Me.lblCompanyName.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 18)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Registration No.:"
        '
        'lblRegNo
        '
        Me.lblRegNo.Location = New System.Drawing.Point(120, 142)
        Me.lblRegNo.Name = "lblRegNo"
        Me.lblRegNo.Size = New System.Drawing.Size(282, 18)
        Me.lblRegNo.TabIndex = 8
        Me.lblRegNo.Text = ""
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(16, 166)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(386, 18)
        Me.lblCopyright.TabIndex = 9
        Me.lblCopyright.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 186)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(386, 30)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "This program is protected by copyright law and international treaties."
        '
        'picSS
        '
        Me.picSS.Location = New System.Drawing.Point(16, 224)
        Me.picSS.Name = "picSS"
        Me.picSS.Size = New System.Drawing.Size(120, 36)
        Me.picSS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSS.TabIndex = 11
        Me.picSS.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(250, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 18)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Powered by"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picDotNet
        '
        Me.picDotNet.Location = New System.Drawing.Point(330, 224)
        Me.picDotNet.Name = "picDotNet"
        Me.picDotNet.Size = New System.Drawing.Size(72, 36)
        Me.picDotNet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDotNet.TabIndex = 13
        Me.picDotNet.TabStop = False
        '
        'frmSplashNew
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(420, 272)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplashNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = gstrConstAppName
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
