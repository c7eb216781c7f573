Imports System.IO.FileStream
Imports System.IO.FileInfo
Public Class frmSplashNew
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Display the version number.
        Dim vstrVersion As String
        Dim vstrBuild As String

        ' For example, Major 3, Minor 2 and Build 15 produce the label "Version: 3.2 (Build 15)".
        vstrVersion = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString & "."
        vstrVersion = vstrVersion & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString
        vstrBuild = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Build.ToString

        lblProductName.Text = "Melvivik Systems FiLO XP"
        lblUserName.Text = gstrRegisteredUser
        lblCompanyName.Text = gstrRegisteredCompany

        lblCopyright.Text = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).LegalCopyright & "."
        ' Concatenating with "" turns a Nothing serial into an empty string, so an unset serial
        ' shows Unregistered.
        lblRegNo.Text = IIf("" & gstrSerialNo = "", "Unregistered", gstrSerialNo)
        lblVersion.Text = "Version: " & vstrVersion & " (Build " & vstrBuild & ")"

        ' The registration number label and Label4 are hidden whatever value was just assigned.
        Label4.Visible = False
        lblRegNo.Visible = False

        ' This processes pending window messages before Load returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub lblProductName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductName.Click

    End Sub


    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSS.Click

    End Sub
End Class
