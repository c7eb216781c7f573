''' <summary>
''' The main window's own jobs on its books and groups, as a user reaches them.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub DeleteGroupRefusesWhileItHoldsBooksAndDeletesAnEmptyOne()
        Dim frmMain As frmMainNew = OpenMainWindow()
        Query("INSERT INTO IntGroup (MeID, GroupName, IsNotesGroup, PositionGroup) VALUES (3, 'Empty', 0, 3)")
        frmMain.AddGroups()
        frmMain.AddGroupListItems()
        Dim frmDelete As New frmDeleteGroupNew
        frmDelete.FormMainInstance = frmMain
        frmDelete.Show()

        ' The list is by name: "Contacts", which holds the address book, then "Empty".
        Dim seen As List(Of String) = Answering(Function(f) Press(f, "OK"), Sub() frmDelete.cmdDelete.PerformClick())
        Assert.Contains(seen, Function(s) s.Contains("still holds books"))
        frmDelete.cboAddGroup.SelectedIndex = 1
        Answering(Function(f) Press(f, "Yes"), Sub() frmDelete.cmdDelete.PerformClick())

        Assert.Equal(1, Query("SELECT * FROM IntGroup WHERE IsNotesGroup = 0").Rows.Count)
        Assert.Null(frmMain.ButtonBar1.Groups("ADDGRP3"))
        Assert.NotNull(frmMain.ButtonBar1.Groups("ADDGRP1"))
        frmDelete.Close()
        frmMain.Close()
    End Sub

End Class
