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
#End Region
End Class
