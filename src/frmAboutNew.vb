Public Class frmAboutNew

    Private Sub frmAboutNew_Load( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles MyBase.Load

        ' A splash form is built only so its logo images can be reused here, and it is disposed
        ' right after.
        Dim frmSplash As New frmSplashNew

        picFilo.Image = frmSplash.picFilo.Image
        picSS.Image = frmSplash.picSS.Image

        frmSplash.Dispose()

        'CP-0003
        'Logic for version no. on about screen
        lblProductName.Text = "Melvivik Systems FiLO XP"
        lblUserName.Text = gstrRegisteredUser
        lblCompanyName.Text = gstrRegisteredCompany
        lblCopyright.Text = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).LegalCopyright & "."
        ' An empty serial number shows as Unregistered.
        lblRegNo.Text = IIf(gstrSerialNo = "", "Unregistered", gstrSerialNo)
        'Build Counter, starts from change Request CP-0003
        lblVersion.Text = "Version: " + Application.ProductVersion
        Dim versionMajor As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version().Major.ToString()
        versionMajor = versionMajor & "."
        versionMajor = versionMajor & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version().Minor.ToString()
        Dim BuildRevision As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version().Build.ToString()
        lblVersion.Text = "Version: " & versionMajor & " (Build " & BuildRevision & ")"
        'End Change Request CP-0003

        lnkWeb.Text = "www.sybersystems.example"
        lnkEmail.Text = "info@sybersystems.example"
        Me.Text = "About Melvivik Systems FiLO XP"
    End Sub

    Private Sub cmdOK_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles cmdOK.Click

        Me.Close()

    End Sub

    Private Sub frmAboutNew_KeyUp( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles MyBase.KeyUp

        ' Key code 27 is Escape.
        If e.KeyCode = 27 Then Me.Close()

    End Sub

    Private Sub PictureBox1_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs)

    End Sub

    Private Sub lnkWeb_LinkClicked( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles lnkWeb.LinkClicked

        OpenWithDesktop(lnkWeb.Text)

    End Sub

    Private Sub lnkEmail_LinkClicked( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles lnkEmail.LinkClicked

        ' The mailto: prefix turns the plain address into an e-mail link.
        OpenWithDesktop("mailto:" & lnkEmail.Text)

    End Sub

End Class
