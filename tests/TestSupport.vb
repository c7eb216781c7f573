''' <summary>
''' What every test needs: a fresh data file made from src/Filo.sql that the program points at, and
''' a way to answer the modal dialogs and message boxes the program's code opens.
''' </summary>
Module TestSupport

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
    ''' Runs action while a timer hands each window it shows to answer, which acts on it (e.g.
    ''' Press(f, "Yes")) and returns True once it has. Returns the captions and texts seen.
    ''' </summary>
    Function Answering(ByVal answer As Func(Of Form, Boolean), ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New List(Of Form)
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
                                       If f.Visible AndAlso Not handled.Contains(f) Then
                                           If Not seen.Contains(f.Text & ": " & MessageText(f)) Then seen.Add(f.Text & ": " & MessageText(f))
                                           If answer(f) Then handled.Add(f)
                                       End If
                                   Next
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

    ''' <summary>Clicks the button of f whose caption, without its accelerator, is caption.</summary>
    Function Press(ByVal f As Control, ByVal caption As String) As Boolean
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = caption Then
                CType(c, Button).PerformClick()
                Return True
            End If
            If Press(c, caption) Then Return True
        Next
        Return False
    End Function

    Function MessageText(ByVal f As Control) As String
        Dim text As String = ""
        For Each c As Control In f.Controls
            If TypeOf c Is Label Then text &= c.Text & " "
            text &= MessageText(c)
        Next
        Return text
    End Function

End Module
