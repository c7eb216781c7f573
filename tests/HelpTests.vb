''' <summary>
''' Help: the help file the build makes, and a dialog's Help button handing it to the help viewer.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub TheBuildPutsTheHelpFileBesideTheProgram()
        ' The tests run from tests/bin/...; the program is built into src/bin/... alike.
        Assert.True(IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory.Replace("/tests/bin/", "/src/bin/"), "Filo.chm")))
    End Sub

    <Fact>
    Public Sub ADialogsHelpButtonOpensTheHelpFileInTheViewer()
        Dim frmMain As frmMainNew = OpenMainWindow()
        frmMain.mnuFind.PerformClick()
        Dim frmFind As frmFindNew = Application.OpenForms.OfType(Of frmFindNew)().Last()

        Assert.Equal((gstrPath & "Filo.chm").Replace("\", "/"), Opened(Sub() frmFind.btnHelp.PerformClick(), "xchm"))
        frmFind.Close()
        frmMain.Close()
    End Sub

End Class
