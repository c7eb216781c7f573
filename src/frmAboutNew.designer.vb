<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutNew
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents lnkWeb As System.Windows.Forms.LinkLabel
	Friend WithEvents lblLine As System.Windows.Forms.Label
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents picSS As System.Windows.Forms.PictureBox
    Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents picFilo As System.Windows.Forms.PictureBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picDotNet As System.Windows.Forms.PictureBox
	Public WithEvents lblCompanyName As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lnkEmail As System.Windows.Forms.LinkLabel
    Public WithEvents lblCopyright As System.Windows.Forms.Label
    Public WithEvents lblProductName As System.Windows.Forms.Label
	Public WithEvents lblRegNo As System.Windows.Forms.Label
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblUserName As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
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
		Me.Label3 = New System.Windows.Forms.Label
		Me.lnkWeb = New System.Windows.Forms.LinkLabel
		Me.Label6 = New System.Windows.Forms.Label
		Me.lnkEmail = New System.Windows.Forms.LinkLabel
		Me.Label1 = New System.Windows.Forms.Label
		Me.picSS = New System.Windows.Forms.PictureBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.picDotNet = New System.Windows.Forms.PictureBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.White
		Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.picFilo, Me.lblProductName, Me.lblVersion})
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(420, 88)
		Me.Panel1.TabIndex = 16
		'
		'picFilo
		'
		Me.picFilo.Location = New System.Drawing.Point(12, 12)
		Me.picFilo.Name = "picFilo"
		Me.picFilo.Size = New System.Drawing.Size(64, 64)
		Me.picFilo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.picFilo.TabIndex = 0
		Me.picFilo.TabStop = False
		'
		'lblProductName
		'
		Me.lblProductName.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProductName.Location = New System.Drawing.Point(88, 18)
		Me.lblProductName.Name = "lblProductName"
		Me.lblProductName.Size = New System.Drawing.Size(320, 26)
		Me.lblProductName.TabIndex = 1
		Me.lblProductName.Text = gstrConstAppName
		'
		'lblVersion
		'
		Me.lblVersion.Location = New System.Drawing.Point(88, 52)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.Size = New System.Drawing.Size(320, 18)
		Me.lblVersion.TabIndex = 2
		Me.lblVersion.Text = "Version"
		'
		'lblLine
		'
		Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblLine.Location = New System.Drawing.Point(0, 88)
		Me.lblLine.Name = "lblLine"
		Me.lblLine.Size = New System.Drawing.Size(420, 2)
		Me.lblLine.TabIndex = 1
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(16, 102)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(100, 18)
		Me.Label5.TabIndex = 2
		Me.Label5.Text = "Licensed to:"
		'
		'lblUserName
		'
		Me.lblUserName.Location = New System.Drawing.Point(120, 102)
		Me.lblUserName.Name = "lblUserName"
		Me.lblUserName.Size = New System.Drawing.Size(284, 18)
		Me.lblUserName.TabIndex = 3
		Me.lblUserName.Text = ""
		'
		'lblCompanyName
		'
		Me.lblCompanyName.Location = New System.Drawing.Point(120, 120)
		Me.lblCompanyName.Name = "lblCompanyName"
		Me.lblCompanyName.Size = New System.Drawing.Size(284, 18)
		Me.lblCompanyName.TabIndex = 4
		Me.lblCompanyName.Text = ""
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(16, 140)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(100, 18)
		Me.Label4.TabIndex = 5
		Me.Label4.Text = "Registration No.:"
		'
		'lblRegNo
		'
		Me.lblRegNo.Location = New System.Drawing.Point(120, 140)
		Me.lblRegNo.Name = "lblRegNo"
		Me.lblRegNo.Size = New System.Drawing.Size(284, 18)
		Me.lblRegNo.TabIndex = 6
		Me.lblRegNo.Text = ""
		'
		'lblCopyright
		'
		Me.lblCopyright.Location = New System.Drawing.Point(16, 162)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.Size = New System.Drawing.Size(388, 18)
		Me.lblCopyright.TabIndex = 7
		Me.lblCopyright.Text = ""
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(16, 186)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(100, 18)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Web:"
		'
		'lnkWeb
		'
		Me.lnkWeb.Location = New System.Drawing.Point(120, 186)
		Me.lnkWeb.Name = "lnkWeb"
		Me.lnkWeb.Size = New System.Drawing.Size(284, 18)
		Me.lnkWeb.TabIndex = 9
		Me.lnkWeb.TabStop = True
		Me.lnkWeb.Text = ""
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(16, 206)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(100, 18)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "E-mail:"
		'
		'lnkEmail
		'
		Me.lnkEmail.Location = New System.Drawing.Point(120, 206)
		Me.lnkEmail.Name = "lnkEmail"
		Me.lnkEmail.Size = New System.Drawing.Size(284, 18)
		Me.lnkEmail.TabIndex = 11
		Me.lnkEmail.TabStop = True
		Me.lnkEmail.Text = ""
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(16, 230)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(388, 30)
		Me.Label1.TabIndex = 12
		Me.Label1.Text = "This program is protected by copyright law and international treaties."
		'
		'picSS
		'
		Me.picSS.Location = New System.Drawing.Point(16, 266)
		Me.picSS.Name = "picSS"
		Me.picSS.Size = New System.Drawing.Size(100, 36)
		Me.picSS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.picSS.TabIndex = 13
		Me.picSS.TabStop = False
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(122, 276)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(66, 18)
		Me.Label2.TabIndex = 14
		Me.Label2.Text = "Powered by"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'picDotNet
		'
		Me.picDotNet.Location = New System.Drawing.Point(192, 266)
		Me.picDotNet.Name = "picDotNet"
		Me.picDotNet.Size = New System.Drawing.Size(72, 36)
		Me.picDotNet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.picDotNet.TabIndex = 15
		Me.picDotNet.TabStop = False
		'
		'cmdOK
		'
		Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdOK.Location = New System.Drawing.Point(328, 279)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(76, 23)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "OK"
		'
		'frmAboutNew
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.CancelButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(420, 314)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdOK, Me.Panel1, Me.lblLine, Me.Label5, Me.lblUserName, Me.lblCompanyName, Me.Label4, Me.lblRegNo, Me.lblCopyright, Me.Label3, Me.lnkWeb, Me.Label6, Me.lnkEmail, Me.Label1, Me.picSS, Me.Label2, Me.picDotNet})
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAboutNew"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "About"
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
