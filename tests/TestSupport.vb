''' <summary>
''' What every test needs: a fresh data file made from src/Filo.sql that the program points at, and
''' a way to answer the modal dialogs and message boxes the program's code opens.
''' </summary>
Module TestSupport

    ''' <summary>The registry key the program keeps its settings under.</summary>
    Public Const ProgramKey As String = "Software\Melvivik Systems\FiLO XP"

    Function NewDatabase() As String
        ' The settings as start-up reads them, before it opens the data file.
        gobjSettings.ReadSettings()
        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "filo-" & Guid.NewGuid().ToString("N"))
        Dim strFile As String = IO.Path.Combine(strFolder, "Filo.dat")
        Dim info As New ProcessStartInfo("sqlite3", """" & strFile & """")

        IO.Directory.CreateDirectory(strFolder)
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        Using proc As Process = Process.Start(info)
            proc.StandardInput.Write(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Filo.sql")))
            proc.StandardInput.Close()
            proc.WaitForExit()
        End Using

        gobjSettings.DataPath = strFile
        gstrPath = strFolder & "\"
        gstrConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strFile & ";"
        Return strFile
    End Function

    ''' <summary>
    ''' A fresh data file and the main window opened on it, as the program opens it after start-up.
    ''' </summary>
    Function OpenMainWindow() As frmMainNew
        NewDatabase()
        Return ShowMainWindow()
    End Function

    ''' <summary>The main window opened on the data file made last, as the program opens it after start-up.</summary>
    Function ShowMainWindow() As frmMainNew
        Dim frmMain As New frmMainNew
        frmMain.Show()
        Application.DoEvents()
        Return frmMain
    End Function

    ''' <summary>Calls a control's protected On... method, as the control itself does on an input.</summary>
    Sub Raise(ByVal target As Object, ByVal strMethod As String, ByVal args As EventArgs)
        target.GetType().GetMethod(strMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance,
                                   Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>Raises a mouse press on a control, as a click of button at (x, y) would.</summary>
    Sub MouseDownOn(ByVal target As Control, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        Raise(target, "OnMouseDown", New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    ''' <summary>A point of the book bar where the given item or group header lies.</summary>
    Function PointOf(ByVal bar As Janus.Windows.ButtonBar.ButtonBar, ByVal target As Object) As Drawing.Point
        For y As Integer = 0 To bar.ClientSize.Height - 1
            Dim p As New Drawing.Point(10, y)
            If bar.GetItemFromPoint(p) Is target OrElse bar.GetGroupFromPoint(p) Is target Then Return New Drawing.Point(10, y + 5)
        Next
        Throw New InvalidOperationException("not on the bar")
    End Function

    ''' <summary>Clicks a book on the book bar with the left button, press and release.</summary>
    Sub ClickBook(ByVal frmMain As frmMainNew, ByVal item As Janus.Windows.ButtonBar.ButtonBarItem)
        Dim p As Drawing.Point = PointOf(frmMain.ButtonBar1, item)
        MouseDownOn(frmMain.ButtonBar1, MouseButtons.Left, p.X, p.Y)
        Raise(frmMain.ButtonBar1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
    End Sub

    ''' <summary>Clicks a toolbar button, raising the toolbar's ButtonClick as a user's click does.</summary>
    Sub ClickButton(ByVal bar As ToolBar, ByVal button As ToolBarButton)
        Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

    ''' <summary>Clicks the toolbar button with this tag.</summary>
    Sub ClickButton(ByVal bar As ToolBar, ByVal tag As String)
        ClickButton(bar, bar.Buttons.Cast(Of ToolBarButton).First(Function(b) tag.Equals(b.Tag)))
    End Sub

    ''' <summary>
    ''' Clicks the toolbar button with this tag as the windowing system delivers a click: a press
    ''' and a release of the left button over it, handed to the toolbar's window procedure.
    ''' </summary>
    Sub MouseClickButton(ByVal bar As ToolBar, ByVal tag As String)
        Dim bounds As Drawing.Rectangle = bar.Buttons.Cast(Of ToolBarButton).First(Function(b) tag.Equals(b.Tag)).Rectangle
        Dim position As New IntPtr((bounds.Y + 5) << 16 Or (bounds.X + 5))
        For Each message As Integer In {&H201, &H202}
            Dim args() As Object = {Windows.Forms.Message.Create(bar.Handle, message, New IntPtr(If(message = &H201, 1, 0)), position)}
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, args)
        Next
    End Sub

    ''' <summary>
    ''' Makes the five characters from start bold 14-point, puts the caret before them, and grows
    ''' the selection over two of them with Shift+Right from the keyboard (xdotool).
    ''' </summary>
    Sub ShiftRightOverLargerBoldText(ByVal box As RichTextBox, ByVal start As Integer)
        box.Select(start, 5)
        box.SelectionFont = New Drawing.Font(box.SelectionFont.FontFamily, 14, Drawing.FontStyle.Bold)
        box.Focus()
        box.Select(start, 0)
        Process.Start("xdotool", "key --window " & box.Handle.ToInt64() & " shift+Right shift+Right").WaitForExit()
        For i As Integer = 1 To 50
            Application.DoEvents()
            If box.SelectionLength = 2 Then Exit Sub
            Threading.Thread.Sleep(20)
        Next
        Throw New TimeoutException("Shift+Right")
    End Sub

    ''' <summary>Every control inside parent, at any depth.</summary>
    Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' The texts of the PDFs printed since since, one per file, from ~/PDF of the user (found in the
    ''' password file, as the tests run with a home of their own).
    ''' </summary>
    Function PrintedTexts(ByVal since As Date) As List(Of String)
        Dim folder As String = IO.Path.Combine(IO.File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(p) p(0) = Environment.UserName)(5), "PDF")
        Dim texts As New List(Of String)
        If Not IO.Directory.Exists(folder) Then Return texts
        For Each file As String In IO.Directory.GetFiles(folder, "*.pdf")
            If IO.File.GetLastWriteTime(file) < since Then Continue For
            Dim info As New ProcessStartInfo("pdftotext", "-q -layout """ & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using proc As Process = Process.Start(info)
                texts.Add(proc.StandardOutput.ReadToEnd())
                proc.WaitForExit()
            End Using
        Next
        Return texts
    End Function

    ''' <summary>
    ''' Runs action with a recording command (xdg-open, or another such as the help viewer) first
    ''' on PATH; returns what it was handed.
    ''' </summary>
    Function Opened(ByVal action As Action, Optional ByVal strCommand As String = "xdg-open") As String
        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "xdg-" & Guid.NewGuid().ToString("N"))
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        IO.Directory.CreateDirectory(strFolder)
        IO.File.WriteAllText(IO.Path.Combine(strFolder, strCommand), "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & strFolder & "/opened""" & vbLf)
        Process.Start("chmod", "+x " & strFolder & "/" & strCommand).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", strFolder & ":" & strPath)
        Try
            action()
            For i As Integer = 1 To 50
                If IO.File.Exists(strFolder & "/opened") Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Return IO.File.ReadAllText(strFolder & "/opened").Trim()
        Finally
            Environment.SetEnvironmentVariable("PATH", strPath)
        End Try
    End Function

    ''' <summary>Reads the data file straight through SQLite, beside the program's own data access.</summary>
    Function Query(ByVal strSQL As String, ParamArray values() As Object) As DataTable
        Dim table As New DataTable
        Using con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & gobjSettings.DataPath)
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(strSQL, con)
            For Each value As Object In values
                cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = value})
            Next
            Dim adapter As New Mono.Data.Sqlite.SqliteDataAdapter(cmd)
            adapter.Fill(table)
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Runs action while a timer hands the window in front to answer, which acts on it (e.g.
    ''' Press(f, "Yes")) and returns True once it is done with it. Returns the captions and texts
    ''' seen.
    ''' </summary>
    Function Answering(ByVal answer As Func(Of Form, Boolean), ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New List(Of Form)
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   ' Only the window in front, the one opened last, is answered.
                                   Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Visible)
                                   If f Is Nothing OrElse handled.Contains(f) Then Exit Sub
                                   If Not seen.Contains(f.Text & ": " & MessageText(f)) Then seen.Add(f.Text & ": " & MessageText(f))
                                   If answer(f) Then handled.Add(f)
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>
    ''' Clicks the button of f whose caption, without its accelerator, is caption. The click is
    ''' posted, so a dialog it opens runs from the window's own message loop.
    ''' </summary>
    Function Press(ByVal f As Control, ByVal caption As String) As Boolean
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = caption Then
                c.BeginInvoke(New MethodInvoker(AddressOf CType(c, Button).PerformClick))
                Return True
            End If
            If Press(c, caption) Then Return True
        Next
        Return False
    End Function

    ''' <summary>The texts a window shows: its labels, and a message box's own message.</summary>
    Function MessageText(ByVal f As Control) As String
        Dim text As String = ""
        If TypeOf f Is Form Then
            For Each field As Reflection.FieldInfo In f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If field.FieldType Is GetType(String) AndAlso field.DeclaringType.Assembly Is GetType(Form).Assembly Then text &= field.GetValue(f) & " "
            Next
        End If
        For Each c As Control In f.Controls
            If TypeOf c Is Label Then text &= c.Text & " "
            text &= MessageText(c)
        Next
        Return text
    End Function

End Module
