''' <summary>
''' What every test needs: a fresh data file made from src/Filo.sql that the program points at, and
''' a way to answer the modal dialogs and message boxes the program's code opens.
''' </summary>
Module TestSupport

    ''' <summary>The registry key the program keeps its settings under.</summary>
    Public Const ProgramKey As String = "Software\Melvivik Systems\FiLO XP"

    Function NewDatabase() As String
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
        Dim frmMain As New frmMainNew
        frmMain.Show()
        Application.DoEvents()
        Return frmMain
    End Function

    ''' <summary>Raises a mouse press on a control, as a click of button at (x, y) would.</summary>
    Sub MouseDownOn(ByVal target As Control, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(target, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>Runs action with a recording xdg-open first on PATH; returns what it was handed.</summary>
    Function Opened(ByVal action As Action) As String
        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "xdg-" & Guid.NewGuid().ToString("N"))
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        IO.Directory.CreateDirectory(strFolder)
        IO.File.WriteAllText(IO.Path.Combine(strFolder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & strFolder & "/opened""" & vbLf)
        Process.Start("chmod", "+x " & strFolder & "/xdg-open").WaitForExit()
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
