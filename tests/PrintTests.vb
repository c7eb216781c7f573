''' <summary>
''' Printing and previewing a list of contacts or notes through frmPrintNew, the report classes and
''' the preview window frmPrntViewer, from the main window and from the contact and note windows.
''' Printing goes to the default printer, CUPS's PDF queue, which leaves a PDF in ~/PDF.
''' </summary>
Public Class PrintTests

    ''' <summary>Six letters no other test prints, to find this test's PDF by.</summary>
    Private Shared Function Unique() As String
        ' The tag is "Q" followed by the first five of the 32 hex digits of a new GUID,
        ' upper-cased, so it is six characters long. Printed finds this test's PDF by searching
        ' each PDF's text for it, so two tests are unlikely to pick up each other's output.
        Return "Q" & Guid.NewGuid().ToString("N").Substring(0, 5).ToUpper()
    End Function

    ''' <summary>
    ''' The text of the PDF printed that holds tag, waiting for it to land.
    ''' </summary>
    Private Shared Function Printed(ByVal tag As String) As String
        ' The window starts one minute back, so a PDF that the print queue finished just before
        ' this call is still read. PrintedTexts skips files last written before this time, which
        ' keeps out PDFs from earlier runs.
        Dim since As Date = Now.AddMinutes(-1)
        ' The loop polls 60 times with half-second sleeps, about thirty seconds in all. Each pass
        ' converts every recent PDF again, because the queue writes the file in its own time after
        ' the print call returns.
        For i As Integer = 1 To 60
            Dim text As String = PrintedTexts(since).FirstOrDefault(Function(t) t.Contains(tag))
            If text IsNot Nothing Then Return text
            Threading.Thread.Sleep(500)
        Next
        ' When no PDF arrives in time, the result is an empty string rather than an exception, so
        ' the caller's Assert.Contains fails and shows the empty text.
        Return ""
    End Function

    ''' <summary>The rows the preview shows, one text per row, its cells joined by "|".</summary>
    Private Shared Function Shown(ByVal viewer As frmPrntViewer) As List(Of String)
        ' Single throws unless the viewer control has exactly one DataGridView among its direct
        ' children. The preview's rows are read from that grid.
        Dim grid As DataGridView = viewer.crvPrintViewer.Controls.OfType(Of DataGridView).Single()
        ' Empty cells come out as nothing between the bars. A row with a name, a phone number and
        ' three blank columns reads "Ann Q1A2B3|555-0102|||".
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))).ToList()
    End Function

    ''' <summary>
    ''' The main window on a fresh file whose address book holds Ann and Bob, and whose second
    ''' address book, Other Book, holds Cy; the names end in tag.
    ''' </summary>
    Private Shared Function MainWindowWithContacts(ByVal tag As String) As frmMainNew
        ' The rows below go straight into the fresh file through SQLite before the main window
        ' exists, so the window reads them when it loads.
        NewDatabase()
        ' This adds a second book with MeID 3 under group 1. Cy is given IntGroupID 3 to land in
        ' that book, while Ann and Bob use book 1, the Address Book.
        Query("INSERT INTO IntGroupItem (MeID, GroupID, ItemName, Position) VALUES (3, 1, 'Other Book', 2)")
        ' Bob is inserted before Ann, so the Ann-before-Bob order checked later shows the list is
        ' sorted by name, not by insertion order.
        Query("INSERT INTO Addresses (Name, [Phone Home], City, IntGroupID) VALUES (?, '555-0101', 'Leeds', 1)", "Bob " & tag)
        Query("INSERT INTO Addresses (Name, [Phone Home], City, IntGroupID) VALUES (?, '555-0102', 'York', 1)", "Ann " & tag)
        Query("INSERT INTO Addresses (Name, [Phone Home], City, IntGroupID) VALUES (?, '555-0103', 'Hull', 3)", "Cy " & tag)
        Dim frmMain As New frmMainNew
        frmMain.Show()
        ' DoEvents lets the window's pending load and paint messages run, so the grid is filled
        ' before the caller acts on it.
        Application.DoEvents()
        Return frmMain
    End Function

    <Fact>
    Public Sub FilePrintPrintsTheContactsOfTheCurrentBook()
        Dim tag As String = Unique()
        Dim frmMain As frmMainNew = MainWindowWithContacts(tag)

        ' The menu click runs inside Answering, so the timer ticks inside the modal print dialog's
        ' loop. When frmPrintNew is in front, Press posts a click on its Print button and returns
        ' True, and the dialog is not answered again.
        Answering(Function(f) TypeOf f Is frmPrintNew AndAlso Press(f, "Print"), Sub() frmMain.mnuPrint.PerformClick())

        Dim text As String = Printed(tag)
        Assert.Contains("Address Book", text)
        ' pdftotext -layout keeps a row's columns on one line, separated by spaces. The pattern
        ' needs Ann's name and phone first and Bob's later; [\s\S]* lets any text, newlines
        ' included, come between them.
        Assert.Matches("Ann " & tag & "\s+555-0102[\s\S]*Bob " & tag & "\s+555-0101", text)
        ' Cy belongs to Other Book, so a print from the main menu covers only the current book.
        Assert.DoesNotContain("Cy " & tag, text)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ToolbarPrintPreviewsAllBooksAndTheViewerGivesBackTheMainWindow()
        Dim tag As String = Unique()
        Dim frmMain As frmMainNew = MainWindowWithContacts(tag)
        ' These variables are set inside the callback while the modal viewer is open, and are
        ' checked only after Answering returns.
        Dim rows As List(Of String) = Nothing, caption As String = Nothing, blnMainHidden As Boolean

        Answering(Function(f)
                      If TypeOf f Is frmPrintNew Then
                          ' The rows checked below include Cy from Other Book, so this third
                          ' option takes every book.
                          CType(f, frmPrintNew).optPrint_2.Checked = True
                          ' Returning True marks the print dialog as handled. The viewer opens
                          ' next and is answered on a later tick as the front window.
                          Return Press(f, "Preview")
                      ElseIf TypeOf f Is frmPrntViewer Then
                          rows = Shown(CType(f, frmPrntViewer))
                          caption = f.Text
                          ' The main window is recorded as hidden while the viewer is shown, and
                          ' checked to be visible again once the viewer has closed.
                          blnMainHidden = Not frmMain.Visible
                          ' The viewer is closed through its own toolbar button, not Close(), so
                          ' the viewer's button handler runs. After that handler, the main window
                          ' is asserted visible again.
                          ClickButton(CType(f, frmPrntViewer).tbrMain, CType(f, frmPrntViewer).TbarBtnClose)
                          Return True
                      End If
                      Return False
                  End Function, Sub() ClickButton(frmMain.ToolBar, frmMain.ToolBar.Buttons(4)))

        ' The three rows come from both books, ordered by name. Each row has five cells: the name,
        ' the home phone and three empty ones.
        Assert.Equal({"Ann " & tag & "|555-0102|||", "Bob " & tag & "|555-0101|||", "Cy " & tag & "|555-0103|||"}, rows)
        Assert.Equal("Print Preview - Address Book", caption)
        Assert.True(blnMainHidden)
        Assert.True(frmMain.Visible)
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub ContactWindowPrintsTheSelectedEntryInDetail()
        Dim tag As String = Unique()
        Dim frmMain As frmMainNew = MainWindowWithContacts(tag)
        ' Open acts on the grid's selected row. The assertions below expect Ann, first by name, to
        ' be that entry.
        frmMain.mnuCMGridEX_Open.PerformClick()
        Dim frmContact As frmAddressNew = Application.OpenForms.OfType(Of frmAddressNew).Single()

        Answering(Function(f)
                      If Not TypeOf f Is frmPrintNew Then Return False
                      ' With option 0 and the detail box ticked, only the open entry is printed,
                      ' as "Field: value" lines. The absence of Bob below confirms that only one
                      ' entry is printed.
                      CType(f, frmPrintNew).optPrint_0.Checked = True
                      CType(f, frmPrintNew).chkDetail.Checked = True
                      Return Press(f, "Print")
                  End Function, Sub() ClickButton(frmContact.ToolBar1, "Print"))

        Dim text As String = Printed(tag)
        Assert.Contains("Name: Ann " & tag, text)
        Assert.Contains("City: York", text)
        Assert.Contains("Phone Home: 555-0102", text)
        Assert.DoesNotContain("Bob " & tag, text)
        frmContact.Close()
        frmMain.Close()
    End Sub

    ''' <summary>
    ''' A notebook holding a note, its text stored as RTF as the note window saves it; the main
    ''' window shows the notebook.
    ''' </summary>
    <Fact>
    Public Sub NoteWindowPreviewsTheNotebookAndTheViewerPrintsIt()
        Dim tag As String = Unique()
        Dim frmMain As frmMainNew = OpenMainWindow()
        ' Group 2 is the notebook. MoreNotes holds RTF, and the preview row below ends in the
        ' plain words "Two eggs", so the report shows the note as text.
        Query("INSERT INTO [References] (Title, Date, [Field 1], MoreNotes, IntGroupID) VALUES (?, '2026-04-03 00:00:00', 'Smith', ?, 2)",
              "Recipe " & tag, "{\rtf1\ansi Two eggs\par}")
        ' The first item of the NOTGRP2 group is selected and the bar's click handler is run
        ' directly, as a click would run it. This makes the grid show the notebook before Open is
        ' used on its row.
        frmMain.ButtonBar1.SelectedItem = frmMain.ButtonBar1.Groups("NOTGRP2").Items(0)
        frmMain.OwnButtonBarItemClickEventHandler(frmMain.ButtonBar1.SelectedItem, False)
        frmMain.mnuCMGridEX_Open.PerformClick()
        Dim frmNote As frmNotesNew = Application.OpenForms.OfType(Of frmNotesNew).Single()
        Dim rows As List(Of String) = Nothing, caption As String = Nothing

        Answering(Function(f)
                      If TypeOf f Is frmPrintNew Then
                          ' The second option's caption names the notebook when printing from a
                          ' note window. The caption keeps its "&" accelerator.
                          caption = CType(f, frmPrintNew).optPrint_1.Text
                          CType(f, frmPrintNew).chkDetail.Checked = True
                          Return Press(f, "Preview")
                      ElseIf TypeOf f Is frmPrntViewer Then
                          rows = Shown(CType(f, frmPrntViewer))
                          ' Print on the viewer's toolbar sends the previewed report to the
                          ' printer. Its PDF is searched for after Answering returns.
                          ClickButton(CType(f, frmPrntViewer).tbrMain, CType(f, frmPrntViewer).TbarBtnPrint)
                          Return True
                      End If
                      Return False
                  End Function, Sub() ClickButton(frmNote.ToolBar1, "Print"))

        Assert.Equal("&Current Notebook", caption)
        Assert.Single(rows)
        ' The date cell uses the current culture's short date, so the expected value is built with
        ' ToShortDateString rather than written out. The cells run Title, Date, Field 1.
        Assert.StartsWith("Recipe " & tag & "|" & New Date(2026, 4, 3).ToShortDateString() & "|Smith|", rows(0))
        Assert.EndsWith("|Two eggs", rows(0))
        Dim text As String = Printed(tag)
        Assert.Contains("Notebook", text)
        ' The detailed print labels each field with its column name, and it shows MoreNotes as
        ' plain text.
        Assert.Contains("MoreNotes: Two eggs", text)
        frmNote.Close()
        frmMain.Close()
    End Sub

    ''' <summary>The preview's own toolbar: pages, zoom and export, on a list longer than a page.</summary>
    <Fact>
    Public Sub ViewerMovesByPagesZoomsAndExportsTheRows()
        Dim tag As String = Unique()
        Dim frmMain As frmMainNew = MainWindowWithContacts(tag)
        ' This adds 60 rows named Zed 01 to Zed 60; the two digits keep text order the same as
        ' number order. With Ann and Bob, the current book then holds 62 rows, more than one page.
        For i As Integer = 1 To 60
            Query("INSERT INTO Addresses (Name, IntGroupID) VALUES (?, 1)", "Zed " & i.ToString("00"))
        Next
        ' Running the book bar's handler for the selected book again reloads the grid, so it
        ' includes the rows added after the window opened.
        frmMain.OwnButtonBarItemClickEventHandler(frmMain.ButtonBar1.SelectedItem, False)
        ' The export goes to list.txt beside this test's data file, in its own temp folder.
        Dim file As String = IO.Path.Combine(IO.Path.GetDirectoryName(gobjSettings.DataPath), "list.txt")
        Dim rowAfterNext, rowAfterPrevious As Integer, widths As New List(Of Integer)

        Answering(Function(f)
                      If TypeOf f Is frmPrintNew Then Return Press(f, "Preview")
                      If TypeOf f Is frmPrntViewer Then
                          Dim viewer As frmPrntViewer = CType(f, frmPrntViewer)
                          Dim grid As DataGridView = viewer.crvPrintViewer.Controls.OfType(Of DataGridView).Single()
                          ' Next page moves the grid's current cell to a row past the first.
                          ' Previous page brings it back to row 0.
                          ClickButton(viewer.tbrMain, viewer.TbarBtnNextPage)
                          rowAfterNext = grid.CurrentCell.RowIndex
                          ClickButton(viewer.tbrMain, viewer.TbarBtnPreviousPage)
                          rowAfterPrevious = grid.CurrentCell.RowIndex
                          ' Zoom goes from the page width to the columns' own widths, and back.
                          For i As Integer = 1 To 3
                              ' DoEvents lets the grid lay out again after a zoom, before the
                              ' column widths are summed. Because of i < 3, there are only two
                              ' zoom clicks between the three readings.
                              Application.DoEvents()
                              widths.Add(grid.Columns.Cast(Of DataGridViewColumn).Sum(Function(c) c.Width))
                              If i < 3 Then ClickButton(viewer.tbrMain, viewer.TbarBtnZoom)
                          Next
                          ' Export is posted with BeginInvoke, so its Save As dialog runs modally
                          ' from the viewer's loop after this tick returns, not inside the timer
                          ' handler.
                          viewer.BeginInvoke(New MethodInvoker(Sub() ClickButton(viewer.tbrMain, viewer.TbarBtnExport)))
                          Return True
                      End If
                      If f.Text = "Save As" Then
                          ' The file-name combo of the Save As dialog is found by its default
                          ' text, "Address Book.txt", which is named after the current book. It is
                          ' then pointed at the test's file.
                          AllControls(f).OfType(Of ComboBox).First(Function(c) c.Text = "Address Book.txt").Text = file
                          Press(f, "Save")
                          ' The viewer is looked up again because the viewer variable of the other
                          ' branch is out of scope here. Close is posted so that it runs after
                          ' Save has finished.
                          Dim viewer As frmPrntViewer = Application.OpenForms.OfType(Of frmPrntViewer).Single()
                          viewer.BeginInvoke(New MethodInvoker(Sub() ClickButton(viewer.tbrMain, viewer.TbarBtnClose)))
                          Return True
                      End If
                      Return False
                  End Function, Sub() frmMain.mnuPrint.PerformClick())

        Assert.True(rowAfterNext > 0)
        Assert.Equal(0, rowAfterPrevious)
        Assert.True(widths(1) < widths(0))
        Assert.Equal(widths(0), widths(2))
        Dim lines() As String = IO.File.ReadAllLines(file)
        Assert.Equal("Address Book", lines(0))
        Assert.StartsWith("Name", lines(2))
        Assert.Matches("^Ann " & tag & "\s+555-0102$", lines(3))
        ' The count is two lines before the header, then the header, then 62 rows: Ann, Bob and
        ' the 60 Zed rows. Cy is in the other book and is not counted.
        Assert.Equal(2 + 1 + 62, lines.Length)
        frmMain.Close()
    End Sub

End Class
