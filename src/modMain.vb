' Starts the application and holds the helpers its forms share. Main reads the settings, shows the
' splash form, makes sure a database file exists through GetDatabasePath, builds the Jet
' connection string into gstrConString, reads the password row and may ask for the password, then
' registers the thread-exception handler and runs the main form. Module-level globals carry this
' state to the rest of the program, so helpers that open connections need Main to have set
' gstrConString first. Most routines send errors to HandleException, which shows a dialog and
' appends to a log beside the executable. On Unix, INI reading and folder browsing use managed
' code instead of the Windows DLLs.
Imports System.Data.OleDb
Imports System.Threading
Imports System.Reflection

Module modMain

#Region "API Declarations"
    ''' <summary>
    ''' Fills lpReturnedString with the value, or with lpDefault when the key is missing, and
    ''' returns the count of characters copied. ProfileGetItem uses it only off Unix.
    ''' </summary>
    Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns 0 when the telephony request is accepted, which is the test TAPIMakePhoneCall makes.
    ''' </summary>
    Private Declare Function tapiRequestMakeCall Lib "TAPI32.DLL" Alias "tapiRequestMakeCall" (ByVal Dest As String, ByVal AppName As String, ByVal CalledParty As String, ByVal Comment As String) As Integer

    ''' <summary>
    ''' Writes the path for a shell item list into pszPath, which the caller must size beforehand,
    ''' and returns nonzero on success.
    ''' </summary>
    Public Declare Function SHGetPathFromIDList Lib "shell32.dll" Alias "SHGetPathFromIDListA" (ByVal pidl As Integer, ByVal pszPath As String) As Integer
    ''' <summary>
    ''' Shows the shell's folder picker and returns an item list pointer, or 0 when the user
    ''' cancels.
    ''' </summary>
    Public Declare Function SHBrowseForFolder Lib "shell32.dll" Alias "SHBrowseForFolderA" (ByRef lpBrowseInfo As BROWSEINFO) As Integer

    ''' <summary>
    ''' Flag bits for BROWSEINFO.ulFlags. GetFolder passes the first of them as the literal 1.
    ''' </summary>
    Public Const BIF_RETURNONLYFSDIRS As Short = &H1
    Public Const BIF_DONTGOBELOWDOMAIN As Short = &H2
    Public Const BIF_STATUSTEXT As Short = &H4
    Public Const BIF_RETURNFSANCESTORS As Short = &H8
    Public Const BIF_BROWSEFORCOMPUTER As Short = &H1000
    Public Const BIF_BROWSEFORPRINTER As Short = &H2000

    Public pidl As Integer

    ''' <summary>
    ''' Passed ByRef to SHBrowseForFolder, so its fields must keep the native structure's order and
    ''' sizes. An lpfn of 0 means there is no callback.
    ''' </summary>
    Public Structure BROWSEINFO
        Dim hOwner As Integer
        Dim pidlRoot As Integer
        Dim pszDisplayName As String
        Dim lpszTitle As String
        Dim ulFlags As Integer
        Dim lpfn As Integer
        Dim lParam As Integer
        Dim iImage As Integer
    End Structure
#End Region

#Region "Constants"
    ''' <summary>
    ''' Main attaches this to Application.ThreadException just before Application.Run. Exceptions
    ''' left unhandled on the UI thread then reach HandleException, and the application keeps
    ''' running.
    ''' </summary>
    Public Sub MyHandlerForUnhandledExceptions(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        Dim ex As Exception
        ex = e.Exception
        HandleException(ex)
    End Sub

    ''' <summary>
    ''' gstrConstAppName is passed as the calling application's name in TAPIMakePhoneCall.
    ''' </summary>
    Public Const gstrConstCompanyName As String = "Example Software"
    Public Const gstrConstAppName As String = "FiLO XP"
    Public Const gstrConstAppNameSuffix As String = "XP"

    ' Provided so no other module makes this judgement.
    ' For now, we just have the text at the end, however,
    ' maybe in the future we could have something like
    ' "Name Version" were two databases of different
    ' versions would have different (but similar) names

    ' Similarly, this name is used in the GetDatabasePath
    ' function below. All other modules just call
    ' GetDatabasePath to get the path
    Public Const gstrConstDatabaseName As String = "Filo.dat"

    Public Const gstrConstWebAddress As String = "www.company.example"
    Public Const gstrConstEmailAddress As String = "info@company.example"
#End Region

#Region "Public Variables - Will have to initialize them"

    ''' <summary>
    ''' Set in Main to the executable's folder, with a trailing backslash so that file names can be
    ''' appended directly.
    ''' </summary>
    Public gstrPath As String

    ' Files are NOT stored in this path by default. It is just provided
    ' for any file that may need to be stored by default. (In general, however,
    ' all files created by the user are stored using a user specified path).
    Public gDataPath As String

    Public gstrRegisteredCompany As String
    Public gstrRegisteredUser As String
    Public gintUserID As Integer
    Public gstrUserName As String
    Public gstrUserFullName As String
    Public gstrGeneral As String
    Public gstrModemPort As String
    Public gstrSerialNo As String
    Public gintEvaluationDaysLeft As Short

    ''' <summary>
    ''' Main reads this first. GetDatabasePath may replace its DataPath, and the password row sets
    ''' its two Ask flags.
    ''' </summary>
    Public gobjSettings As New Settings
    Public gstrSysPassword As String

    ''' <summary>
    ''' GetDatabasePath may close this form and set it to Nothing, so later code must check it
    ''' before use.
    ''' </summary>
    Public fSplash As New frmSplashNew

    ''' <summary>
    ''' Built in Main once a database path is known. Every helper here that opens a connection reads
    ''' it.
    ''' </summary>
    Public gstrConString As String

#End Region

    Sub Main()
        Try
            gobjSettings.ReadSettings()

            ' DoEvents lets the splash form paint before the slower startup steps block the
            ' thread.
            fSplash.Show()
            Application.DoEvents()

            gstrPath = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)
            gstrPath &= "\"

            ' A False result means the user cancelled, the picker was abandoned, or an exception
            ' occurred. End then terminates the process at once.
            If GetDatabasePath() = False Then
                End
            End If

            ' If DataPath is still empty here, Main returns without running any form, and the
            ' application ends.
            If gobjSettings.DataPath <> "" Then
                gstrConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gobjSettings.DataPath & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
                Dim con As New OleDb.OleDbConnection(gstrConString)
                Dim rdr As OleDbDataReader = Nothing
                Try
                    con.Open()
                    gintUserID = 1
                    gstrUserName = "Alex"
                    gstrUserFullName = "Alex J. Sample"

                    Dim strSQL As String
                    ' Only this row is read. If several rows match, the last one read sets the
                    ' password and both flags.
                    strSQL = "SELECT [Value], [Extra], [Extra1] FROM [IntSetting] WHERE [Name] = 'Password'"

                    Dim olecmd As OleDbCommand
                    olecmd = New OleDbCommand(strSQL, con)

                    rdr = olecmd.ExecuteReader

                    While rdr.Read()
                        ' Appending "" turns a DBNull column into an empty string before UCase. An
                        ' empty password later skips the prompt.
                        gstrSysPassword = UCase(rdr.Item("Value") & "")
                        If UCase(rdr.Item("Extra") & "") = "YES" Then
                            gobjSettings.AskPasswordAtStartUp = True
                        Else
                            gobjSettings.AskPasswordAtStartUp = False
                        End If

                        If UCase(rdr.Item("Extra1") & "") = "YES" Then
                            gobjSettings.AskPasswordFromWithin = True
                        Else
                            gobjSettings.AskPasswordFromWithin = False
                        End If
                    End While

                Finally
                    ' The reader and connection are closed even when the query throws. The
                    ' exception then goes on to the outer Catch, and the application does not
                    ' start.
                    If Not (rdr Is Nothing) Then
                        rdr.Close()
                    End If

                    If Not (con Is Nothing) Then
                        If con.State = ConnectionState.Open Then
                            con.Close()
                        End If
                    End If
                End Try
                ' Now ask for the password from the user
                If gstrSysPassword <> "" And gobjSettings.AskPasswordAtStartUp = True Then
                    Dim fLog As New frmPasswordNew()
                    If fSplash IsNot Nothing AndAlso fSplash.Visible = True Then
                        fSplash.Hide()
                    End If
                    If fLog.LoginSucceeded() = False Then
                        fLog.Close()
                        fLog = Nothing
                        MsgBox("Cannot proceed without a valid password.", MsgBoxStyle.Exclamation)
                        Application.Exit()
                        Exit Sub
                    Else
                        fLog.Close()
                        fLog = Nothing
                    End If
                End If

                ' Registered only after login. Exceptions raised earlier are caught by the
                ' surrounding Try instead.
                AddHandler System.Windows.Forms.Application.ThreadException, AddressOf MyHandlerForUnhandledExceptions
                Application.Run(New frmMainNew())
                Exit Sub
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

#Region "Common Functions and Subs"
    ''' <summary>
    ''' Doubles the first ampersand when it is not the first character. Windows Forms labels show
    ''' "&amp;&amp;" as a literal "&amp;", so "A&amp;B" becomes "A&amp;&amp;B". A leading "&amp;",
    ''' or any later ampersand, is left unchanged.
    ''' </summary>
    Function GetFormattedName(ByVal strName As String) As String
        Try
            Dim shPos As Short, strTemp As String
            shPos = InStr(strName, "&")
            If shPos > 1 Then
                strTemp = Mid(strName, 1, shPos)
                strName = strTemp & Mid(strName, shPos)
            End If
            Return strName
        Catch
        End Try

    End Function

    ''' <summary>
    ''' Ensures gobjSettings.DataPath names an existing file. A path with no "." is treated as a
    ''' folder or as empty, and is replaced by the database file next to the executable. If Dir
    ''' finds no file, the user is asked to pick one in the options form. Returns True when a file
    ''' was found or when GetDataPathFromUser reports success. Returns False on cancel, on a failed
    ''' pick, or on an exception.
    ''' </summary>
    Private Function GetDatabasePath() As Boolean
        Try
            If gobjSettings.DataPath = "" Or InStr(gobjSettings.DataPath, ".") <= 0 Then
                gobjSettings.DataPath = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\" & gstrConstDatabaseName
            End If

            Dim strTemp As String

            strTemp = Dir(gobjSettings.DataPath)

            If strTemp = "" Then
                Dim iUserAns As Integer

                ' The splash is closed before the message box so that it does not cover the
                ' dialog. That is why Main later checks fSplash for Nothing.
                fSplash.Close()
                fSplash = Nothing
                iUserAns = MsgBox("Database file could not be found in the specified folder." _
                                  & vbCr & vbCr _
                                  & "Click OK to open the Options window to specify the correct database path." _
                                  & " Click Cancel to quit.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation)

                ' Clear the previous (bogus) path
                gobjSettings.DataPath = ""

                ' MsgBoxResult.Cancel and DialogResult.Cancel share the value 2, so the comparison
                ' matches the Cancel button.
                If iUserAns = DialogResult.Cancel Then
                    Return False
                Else
                    Dim frm As New frmOptionsNew
                    If frm.GetDataPathFromUser() Then
                        frm = Nothing
                    Else
                        GetDatabasePath = False
                        frm.Close()
                        frm = Nothing
                        Exit Function
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the raw text after the first "=" for the key. The section and key names are compared
    ''' without regard to case.
    ''' </summary>
    Function ProfileGetItem(ByVal lpSectionName As String, _
  ByVal lpKeyName As String, _
  ByVal defaultValue As String, _
  ByVal inifile As String) As String

        Dim rstring As String
        Dim ritemLen As Integer

        ' kernel32 is a Windows DLL: elsewhere the INI file is read here as it would read it. The
        ' first match wins, and a key that is not found gives Nothing.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Dim strSection As String = ""
            For Each strLine As String In System.IO.File.ReadAllLines(inifile)
                strLine = Trim(strLine)
                If Left(strLine, 1) = "[" Then
                    ' Assumes the header line ends with "]". The text between the brackets becomes
                    ' the current section until the next header.
                    strSection = Mid(strLine, 2, Len(strLine) - 2)
                ElseIf StrComp(strSection, lpSectionName, CompareMethod.Text) = 0 And InStr(strLine, "=") > 0 Then
                    If StrComp(Trim(Left(strLine, InStr(strLine, "=") - 1)), lpKeyName, CompareMethod.Text) = 0 Then Return Mid(strLine, InStr(strLine, "=") + 1)
                End If
            Next
            Return rstring
        End If

        Dim buf As String
        ' A 2048-character buffer. The API truncates longer values to fit, and nc marks where the
        ' real text ends in the space-filled buffer.
        buf = Space(2048)
        ritemLen = Len(buf)

        Dim nc As Integer
        nc = GetPrivateProfileString(lpSectionName, _
  lpKeyName, defaultValue, buf, _
  ritemLen, inifile)

        ' nc is 0 when nothing was copied, and rstring then stays Nothing.
        If nc Then rstring = Left(buf, nc)

        Return rstring
    End Function

    ''' <summary>
    ''' Returns True only when the telephony API accepts the request. In every other case it returns
    ''' the default False. The number and the name are trimmed first.
    ''' </summary>
    Public Function TAPIMakePhoneCall(ByVal PhoneNumber As String, ByVal DestName As String, ByVal Comment As String) As Boolean

        Dim strPhoneNumber As String
        strPhoneNumber = Trim(PhoneNumber)

        Dim strAppName As String
        Dim strCalledParty As String

        strAppName = gstrConstAppName
        strCalledParty = Trim(DestName)


        If tapiRequestMakeCall(strPhoneNumber, strAppName, strCalledParty, Comment) = 0 Then
            TAPIMakePhoneCall = True
        End If

    End Function

    ''' <summary>
    ''' Returns the chosen folder path, or "" on cancel. When an exception occurs, HandleException
    ''' handles it, and the function returns Nothing.
    ''' </summary>
    Public Function GetFolder(ByRef AnyForm As Form) As String
        Try
            ' shell32 is a Windows DLL: elsewhere the managed folder browser does the same. When no
            ' folder is chosen, the result is "".
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Dim dlgFolder As New FolderBrowserDialog
                dlgFolder.Description = "Please select the drive or folder you wish to scan."
                If dlgFolder.ShowDialog(AnyForm) = DialogResult.OK Then Return dlgFolder.SelectedPath
                Return ""
            End If

            Dim bi As BROWSEINFO
            Dim pidl As Integer
            Dim ret2 As Integer
            Dim strPath As String
            Dim pos As Short

            ' Owning the dialog by the form's handle keeps the picker modal to that form.
            bi.hOwner = AnyForm.Handle.ToInt32
            bi.pidlRoot = 0
            bi.lpszTitle = "Please select the drive or folder you wish to scan."

            bi.ulFlags = 1 'BIF_RETURNONLYFSDIRS

            'Call the browse for folder API
            pidl = SHBrowseForFolder(bi)

            'Get the path from the IDList
            strPath = Space(512)
            ' Called even when pidl is 0 after a cancel. ret2 is then 0, and the function returns
            ' "".
            ret2 = SHGetPathFromIDList(pidl, strPath)
            If pidl <> 0 Then
                ' The shell allocates the item list with the COM task allocator, so it is freed
                ' with FreeCoTaskMem once the path has been copied out.
                System.Runtime.InteropServices.Marshal.FreeCoTaskMem(New IntPtr(pidl))
            End If

            If ret2 Then
                ' The native call leaves a null-terminated string in the space-filled buffer. Only
                ' the text before the first Chr(0) is kept.
                pos = InStr(strPath, Chr(0))
                GetFolder = Left(strPath, pos - 1)
            Else
                GetFolder = ""
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted Jet SQL literal. O'Brien becomes O''Brien, and each "|" is
    ''' replaced by a closing quote, a concatenation with chr(124), and a reopening quote. DBNull
    ''' gives "".
    ''' </summary>
    Function JetSQLFixup(ByVal TextIn As Object) As String
        Try
            Dim tmp, tmp1 As String
            If IsDBNull(TextIn) Then
                JetSQLFixup = ""
            Else
                tmp = ReplaceStr(TextIn, "'", "''", 0)
                tmp1 = ReplaceStr(tmp, "|", "' & chr(124) & '", 0)
                JetSQLFixup = tmp1
            End If
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Replaces every occurrence, left to right. The next search starts past the inserted text, so
    ''' a replacement that contains SearchStr is not scanned again. For example, "a'b'" with ' to ''
    ''' finds positions 2 and then 5, giving "a''b''". A CompMode of 0 is a binary, case-sensitive
    ''' comparison.
    ''' </summary>
    Function ReplaceStr(ByRef TextIn As String, ByVal SearchStr As String, _
       ByVal Replacement As String, ByVal CompMode As Short) As String
        Try
            Dim tmp As String, I As Integer
            If IsDBNull(TextIn) Then
                ReplaceStr = ""
                Exit Function
            Else
                tmp = TextIn
                I = InStr(1, tmp, SearchStr, CompMode)
                Do While I > 0
                    tmp = Left(tmp, I - 1) & Replacement & Mid(tmp, I + Len(SearchStr))
                    I = InStr(I + Len(Replacement), tmp, SearchStr, CompMode)
                Loop
                ReplaceStr = tmp
            End If
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Shows the details dialog unless blnShowMessage is False, then always tries to log. Any
    ''' failure while showing or logging is swallowed, so this handler never throws back into its
    ''' caller.
    ''' </summary>
    Public Sub HandleException(ByRef e As Exception, Optional ByVal blnShowMessage As Boolean = True)
        Dim sw As IO.StreamWriter = Nothing
        Try
            Dim strPath As String
            strPath = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)
            If blnShowMessage Then
                Dim strMessage As String
                strMessage = "An unhandled exception has ocurred. Requested action cannot be performed."

                Dim fExcepMsg As ExceptionMessage
                fExcepMsg = New ExceptionMessage()
                fExcepMsg.lblMessage.Text = strMessage & vbCrLf & vbCrLf & _
                    "Message: " & vbCrLf & _
                    e.Message
                fExcepMsg.txtDetails.Text = e.ToString
                fExcepMsg.ShowDialog()
                fExcepMsg.Dispose()
            End If
            ' AppendText creates ErrorLog.txt if it is missing. Each entry is a timestamp with the
            ' product version, the full exception text, and a blank separator line.
            sw = System.IO.File.AppendText(strPath & "\ErrorLog.txt")
            sw.WriteLine(Format(Now(), "dd-MMM-yyyy   hh:mm:ss tt") & "  (Program Version: " & Application.ProductVersion & ")")
            sw.WriteLine(e.ToString())
            sw.WriteLine("")
            sw.Flush()
        Catch ex2 As Exception
            ' swallow this
        Finally
            If (Not (sw Is Nothing)) Then
                sw.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns a DB date for MM/DD/YYYY dates only
    ''' </summary>
    ''' <param name="strDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function DateRight(ByRef strDate As String)
        ' Parses month/day/year. For "3/15/2004", shPos is 1 and the month is "3". strRest is
        ' "15/2004", which gives the day "15". The last four characters give the year 2004, so the
        ' result is DateSerial(2004, 3, 15).
        Dim shDay, shMonth, shYear, shPos As Short
        Try
            shPos = InStr(strDate, "/") - 1
            If shPos = -1 Then
                ' A string with no slash gives DBNull, which can be written straight to a date
                ' column.
                Return DBNull.Value
            End If
            shMonth = CStr(Left(strDate, shPos))

            Dim strRest As String = Mid(strDate, shPos + 2)
            Dim shPos2 As Short = InStr(strRest, "/") - 1
            shDay = CStr(Left(strRest, shPos2))

            ' The year is always read as the last four characters, whatever follows the second
            ' slash.
            shYear = CStr(Right(strDate, 4))

            Return DateSerial(shYear, shMonth, shDay)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Function

    ''' <summary>
    ''' True only when the string contains a slash and its first character is an ASCII digit (48 to
    ''' 57). "12/1" passes, but " 12/1" fails on its leading space. All other inputs fall through to
    ''' the default False.
    ''' </summary>
    Function LikelyDate(ByVal strString As String) As Boolean
        Dim shPos As Short
        Dim chrTemp As Char
        shPos = InStr(strString, "/") - 1
        If shPos = -1 Then
            Return False
        Else
            If Trim(strString) = "" Then
                LikelyDate = False
            Else
                chrTemp = Left(strString, 1)
                If Asc(chrTemp) >= 48 And Asc(chrTemp) <= 57 Then
                    LikelyDate = True
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Each value is a "days, hours, minutes, seconds" string that GetDuration parses. With
    ''' AddDoNotRemind, index 0 is the dash-valued "Do not remind" entry, and index 1 is the zero
    ''' interval.
    ''' </summary>
    Public Sub PopulateReminderCombo(ByRef ThisComboBox As ComboBox, ByVal AddDoNotRemind As Boolean)
        Dim objItem As NamedObject
        Dim arlRems As New ArrayList
        If AddDoNotRemind Then
            objItem = New NamedObject("-, -, -, -", "Do not remind")
            arlRems.Add(objItem)
            objItem = New NamedObject("0, 0, 0, 0", "0 minutes")
            arlRems.Add(objItem)
        End If

        objItem = New NamedObject("0, 0, 1, 0", "1 minute")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 0, 5, 0", "5 minutes")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 0, 10, 0", "10 minutes")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 0, 15, 0", "15 minutes")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 0, 30, 0", "30 minutes")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 1, 0, 0", "1 hour")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 2, 0, 0", "2 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 3, 0, 0", "3 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 4, 0, 0", "4 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 5, 0, 0", "5 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 6, 0, 0", "6 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 7, 0, 0", "7 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 8, 0, 0", "8 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 9, 0, 0", "9 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 10, 0, 0", "10 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 11, 0, 0", "11 hours")
        arlRems.Add(objItem)
        objItem = New NamedObject("0, 12, 0, 0", "12 hours")
        arlRems.Add(objItem)

        objItem = New NamedObject("1, 0, 0, 0", "1 day")
        arlRems.Add(objItem)
        objItem = New NamedObject("2, 0, 0, 0", "2 days")
        arlRems.Add(objItem)
        objItem = New NamedObject("3, 0, 0, 0", "3 days")
        arlRems.Add(objItem)
        objItem = New NamedObject("4, 0, 0, 0", "4 days")
        arlRems.Add(objItem)
        objItem = New NamedObject("5, 0, 0, 0", "5 days")
        arlRems.Add(objItem)
        objItem = New NamedObject("6, 0, 0, 0", "6 days")
        arlRems.Add(objItem)
        objItem = New NamedObject("7, 0, 0, 0", "1 Week")
        arlRems.Add(objItem)
        objItem = New NamedObject("14, 0, 0, 0", "2 Weeks")
        arlRems.Add(objItem)
        objItem = New NamedObject("21, 0, 0, 0", "3 Weeks")
        arlRems.Add(objItem)
        objItem = New NamedObject("28, 0, 0, 0", "4 Weeks")
        arlRems.Add(objItem)

        ' The member names are set before DataSource so that binding uses Name for display and
        ' Value for SelectedValue.
        With ThisComboBox
            .DisplayMember = "Name"
            .ValueMember = "Value"
            .DataSource = arlRems
        End With
    End Sub

    ''' <summary>
    ''' Returns a TimeSpan from the first three comma fields of the selected value. The seconds are
    ''' always 0, and the fourth field is ignored. For "0, 2, 0, 0", the result is TimeSpan(0, 2, 0,
    ''' 0), which is two hours.
    ''' </summary>
    Public Function GetDuration(ByRef ThisComboBox As ComboBox, ByVal blnFirstItemIsInterval As Boolean) As Object
        ' Passing False tells this function that index 0 is the "Do not remind" entry. Its dashes
        ' are never parsed, and it gives DBNull instead.
        If blnFirstItemIsInterval = False And ThisComboBox.SelectedIndex = 0 Then
            Return DBNull.Value
        Else
            Dim strDaysHoursMintues As String
            Dim shDays, shHours, shMinutes, shSeconds As Integer
            Dim shPos As Integer

            strDaysHoursMintues = ThisComboBox.SelectedValue
            shPos = InStr(strDaysHoursMintues, ",")
            shDays = Trim(Mid(strDaysHoursMintues, 1, shPos - 1))
            strDaysHoursMintues = Trim(Mid(strDaysHoursMintues, shPos + 1))
            shPos = InStr(strDaysHoursMintues, ",")
            shHours = Trim(Mid(strDaysHoursMintues, 1, shPos - 1))
            strDaysHoursMintues = Trim(Mid(strDaysHoursMintues, shPos + 1))
            shPos = InStr(strDaysHoursMintues, ",")
            shMinutes = Trim(Mid(strDaysHoursMintues, 1, shPos - 1))
            shSeconds = 0

            Dim tspDuration As New TimeSpan(shDays, shHours, shMinutes, shSeconds)

            Return tspDuration
        End If
    End Function

    ''' <summary>
    ''' Inserts one 'Email' activity row for the contact or reference identified by intMeID. The
    ''' table is chosen by blnIsContact. Returns True only when the insert completes. Otherwise
    ''' HandleException handles the error, and the result stays False.
    ''' </summary>
    Public Function LogThisEmail(ByVal blnIsContact As Boolean, ByVal intMeID As Integer, ByVal strEmailAddress As String) As Boolean
        Dim con As New OleDbConnection(gstrConString)
        Dim cmd As OleDbCommand
        Try
            Dim strSQL As String

            If blnIsContact Then
                strSQL = "INSERT INTO [ActivityLog_Addresses] ("
            Else
                strSQL = "INSERT INTO [ActivityLog_References] ("
            End If

            strSQL &= "[ParentID], [Type], [DateTime], [Description]"
            strSQL &= ") VALUES ("
            strSQL &= "?, 'Email', ?, ?"
            strSQL &= ")"

            con.Open()

            cmd = New OleDb.OleDbCommand(strSQL, con)
            ' OleDb binds "?" placeholders by position, not by name. These three parameters must
            ' stay in the same order as ParentID, DateTime and Description in the column list.
            cmd.Parameters.AddWithValue("@ParentID", intMeID)
            ' Stores the current date without a time of day, as text in the locale's short date
            ' form.
            cmd.Parameters.AddWithValue("@DateTime", CStr(Today))
            cmd.Parameters.AddWithValue("@Description", "Emailed at " & strEmailAddress)
            cmd.ExecuteNonQuery()

            ' Tell the procedure that the SQL operation was successful.
            LogThisEmail = True
        Catch ex As Exception
            HandleException(ex)
        Finally
            If (Not (cmd Is Nothing)) Then
                cmd.Dispose()
            End If

            If (Not (con Is Nothing)) Then
                If con.State = ConnectionState.Open Then
                    con.Close()
                    con.Dispose()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Asks whether to save a window's unsaved changes before it closes. Returns True when the
    ''' window must stay open: the user cancelled, or SaveChanges failed.
    ''' </summary>
    Public Function KeepOpenForChanges(ByVal SaveChanges As Func(Of Boolean)) As Boolean
        Select Case MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            Case MsgBoxResult.Yes
                Return Not SaveChanges()
            Case MsgBoxResult.Cancel
                Return True
        End Select
        ' Reached on No: the window may close without saving.
        Return False
    End Function

    ''' <summary>
    ''' The MeID of the row just inserted on this connection, the identity its INSERT generated.
    ''' </summary>
    Public Function LastMeID(ByVal con As OleDbConnection) As Integer
        ' The connection must already be open and must be the one that ran the INSERT. The reader
        ' is closed before returning, so the caller can run more commands on the same connection.
        Dim rdr As OleDbDataReader = New OleDbCommand("SELECT @@IDENTITY", con).ExecuteReader()
        rdr.Read()
        LastMeID = rdr.GetValue(0)
        rdr.Close()
    End Function

    ''' <summary>
    ''' Hands a web address, a mailto: link or a file to the desktop, as Process.Start does on
    ''' Windows. Mono's shell execute does not reach the desktop's handler, so xdg-open is run for
    ''' it there, with "/" between folders.
    ''' </summary>
    Public Sub OpenWithDesktop(ByVal strTarget As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The target is wrapped in quotes so that a path containing spaces reaches xdg-open as
            ' a single argument.
            Process.Start("xdg-open", """" & Replace(strTarget, "\", "/") & """")
        Else
            Process.Start(strTarget)
        End If
    End Sub

    ''' <summary>
    ''' A click on a toolbar never takes the focus on Windows, so a window's ActiveControl stays the
    ''' field its edit buttons act on. Mono selects a selectable toolbar when it is clicked.
    ''' </summary>
    Public Sub KeepToolBarOutOfFocus(ByVal bar As ToolBar)
        ' SetStyle is protected on Control, so it is invoked through reflection with NonPublic and
        ' Instance binding. Clearing Selectable stops the toolbar from taking the focus.
        GetType(Control).GetMethod("SetStyle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, New Object() {ControlStyles.Selectable, False})
    End Sub
#End Region


    Public Enum MyGridView
        TableView = 0
        CardView = 1
        CardHeader = 9
    End Enum

End Module
