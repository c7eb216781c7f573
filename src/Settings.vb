' Holds the application's settings in memory as pass-through properties, loads them from the
' Windows registry in ReadSettings and writes them back in SaveSettings. Machine-wide values such
' as user name, company, prefixes, country, area code and the dialer choice sit in the
' application's key under HKEY_LOCAL_MACHINE\Software. Per-user values sit in the same path under
' HKEY_CURRENT_USER, and Organizer view values sit in an Organizer subkey of the per-user key.
' Flags are stored as "Yes"/"No" text and numbers as text, so loading converts them back and uses
' a default wherever a value is missing. SaveSettings also writes the user name, company and
' password-prompt flags to the IntSetting table of the database reached through gstrConString.
' Until ReadSettings has run, the fields hold only empty strings, zeros and False.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports System.Data.OleDb
Friend Class Settings
    ''' <summary>
    ''' An empty value means DataPath falls back to the database in the executable's folder, so ""
    ''' is a meaningful setting here, not a blank.
    ''' </summary>
    Private mvarDataPath As String 'local copy
    Private mvarDialingPrefix As String 'local copy
    Private mvarWithholdingPrefix As String 'local copy
    Private mvarAlternateNetworkPrefix As String 'local copy
    Private mvarAlternateNetworkName As String 'local copy
    Private m_blnUseWindowsDialer As Boolean 'local copy
    Private mblnLogPhoneCalls As Boolean 'local copy
    Private mblnAskIfLogPhoneCallsAndEmails As Boolean 'local copy
    Private mblnLogEmails As Boolean
    Private mvarRegisteredUser As String 'local copy
    Private mvarRegisteredCompany As String 'local copy
    Dim lngReturn As Integer
    Private mvarSerialNo As String 'local copy
    Private mvarNativeCountry As String 'local copy
    Private mvarCountry_Code As String 'local copy
    Private mvarArea_Code As String 'local copy
    ''' <summary>
    ''' Stored exactly as given. ReadSettings sets "Y" when the per-user key is absent and "Yes"
    ''' when only this value is missing.
    ''' </summary>
    Private mvarLocation_Warning As String 'local copy
    Private mblnAskPasswordAtStartUp As Boolean
    Private mblnAskPasswordFromWithin As Boolean

    'organizer folders
    Private m_strWorkWeekDays As String
    ''' <summary>
    ''' Saved as text and read back with CShort. The default is 0.
    ''' </summary>
    Private m_shtFirstDayOfWeek As Short
    Private m_strDayStartTime As String
    Private m_strDayEndTime As String
    ''' <summary>
    ''' Saved as text and read back with CShort. The default is 3.
    ''' </summary>
    Private m_shtAppointmentInterval As Short
    Private m_blnCompressWeekendDays As Boolean
    Private m_blnShowTimeAsClocks As Boolean
    ''' <summary>
    ''' Backs StartUpOrganizerView. It is saved and loaded as text, and the default is 0.
    ''' </summary>
    Private m_shtStartUpView As Short
    Private m_blnShowOrganizerAtStartup As Boolean

    Public Property Location_Warning() As String
        Get
            Location_Warning = mvarLocation_Warning
        End Get
        Set(ByVal value As String)
            mvarLocation_Warning = Value
        End Set
    End Property

    Public Property Area_Code() As String
        Get
            Area_Code = mvarArea_Code
        End Get
        Set(ByVal value As String)
            mvarArea_Code = Value
        End Set
    End Property

    Public Property Country_Code() As String
        Get
            Country_Code = mvarCountry_Code
        End Get
        Set(ByVal value As String)
            ' Leading and trailing spaces are trimmed on every assignment, so the stored code
            ' never carries padding from a text box.
            mvarCountry_Code = Trim(Value)
        End Set
    End Property
    Public Property AlternateNetworkName() As String
        Get
            AlternateNetworkName = mvarAlternateNetworkName
        End Get
        Set(ByVal value As String)
            mvarAlternateNetworkName = Value
        End Set
    End Property
    Public Property AlternateNetworkPrefix() As String
        Get
            AlternateNetworkPrefix = mvarAlternateNetworkPrefix
        End Get
        Set(ByVal value As String)
            mvarAlternateNetworkPrefix = Value
        End Set
    End Property
    Public Property WithholdingPrefix() As String
        Get
            WithholdingPrefix = mvarWithholdingPrefix
        End Get
        Set(ByVal value As String)
            mvarWithholdingPrefix = Value
        End Set
    End Property
    Public Property DialingPrefix() As String
        Get
            DialingPrefix = mvarDialingPrefix
        End Get
        Set(ByVal value As String)
            mvarDialingPrefix = Value
        End Set
    End Property
    Public Property UseWindowsDialer() As Boolean
        Get
            UseWindowsDialer = m_blnUseWindowsDialer
        End Get
        Set(ByVal value As Boolean)
            m_blnUseWindowsDialer = Value
        End Set
    End Property
    Public Property RegisteredUser() As String
        Get
            RegisteredUser = mvarRegisteredUser
        End Get
        Set(ByVal value As String)
            ' An empty name is replaced, so the getter never returns "". Assigning "" stores "User
            ' Name".
            If Value = "" Then
                mvarRegisteredUser = "User Name"
            Else
                mvarRegisteredUser = Value
            End If

        End Set
    End Property

    Public Property RegisteredCompany() As String
        Get
            RegisteredCompany = mvarRegisteredCompany
        End Get
        Set(ByVal value As String)
            mvarRegisteredCompany = Value
        End Set
    End Property

    Public Property NativeCountry() As String
        Get
            NativeCountry = mvarNativeCountry
        End Get
        Set(ByVal value As String)
            ' Trimmed like Country_Code, so " USA " is stored as "USA".
            mvarNativeCountry = Trim(Value)
        End Set
    End Property


    Public Property SerialNo() As String
        Get
            SerialNo = mvarSerialNo
        End Get
        Set(ByVal value As String)
            mvarSerialNo = Value
        End Set
    End Property

    Public Property AskPasswordAtStartUp() As Boolean
        Get
            AskPasswordAtStartUp = mblnAskPasswordAtStartUp
        End Get
        Set(ByVal value As Boolean)
            mblnAskPasswordAtStartUp = Value
        End Set
    End Property

    Public Property AskPasswordFromWithin() As Boolean
        Get
            AskPasswordFromWithin = mblnAskPasswordFromWithin
        End Get
        Set(ByVal value As Boolean)
            mblnAskPasswordFromWithin = Value
        End Set
    End Property

    Public Property LogPhoneCalls() As Boolean
        Get
            LogPhoneCalls = mblnLogPhoneCalls
        End Get
        Set(ByVal value As Boolean)
            mblnLogPhoneCalls = Value
        End Set
    End Property

    Public Property LogEmails() As Boolean
        Get
            LogEmails = mblnLogEmails
        End Get
        Set(ByVal value As Boolean)
            mblnLogEmails = Value
        End Set
    End Property

    Public Property AskIfLogPhoneCallsAndEmails() As Boolean
        Get
            AskIfLogPhoneCallsAndEmails = mblnAskIfLogPhoneCallsAndEmails
        End Get
        Set(ByVal value As Boolean)
            mblnAskIfLogPhoneCallsAndEmails = Value
        End Set
    End Property

    Public Property DataPath() As String
        Get
            ' With no stored path, the result is the running assembly's folder plus
            ' gstrConstDatabaseName. For example, an assembly in C:\App gives "C:\App\" followed
            ' by that name. The field itself stays empty, so the default is recomputed on every
            ' read.
            If mvarDataPath = "" Then
                DataPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
                DataPath = DataPath & "\" & gstrConstDatabaseName
            Else
                DataPath = mvarDataPath
            End If
        End Get
        Set(ByVal value As String)
            mvarDataPath = Value
        End Set
    End Property

    Public Property DataFileName() As String
        Get
            Dim strData As String
            Dim shtSlash As Short
            ' A "/", as Mono's file dialogs give, separates folders as "\" does.
            strData = Replace(DataPath, "/", "\")
            ' Strips everything up to each separator in turn. For "C:\Data\x.mdb", the first pass
            ' cuts at position 3 to "Data\x.mdb" and the next cuts at 5 to "x.mdb". A final pass
            ' finds no separator, so Mid(…,1) leaves the string unchanged and ends the loop. A
            ' path with no separator is returned whole.
            shtSlash = InStr(strData, "\")
            Do While shtSlash > 0
                shtSlash = InStr(strData, "\")
                strData = Mid(strData, shtSlash + 1)
            Loop
            DataFileName = strData
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property DataFileFolder() As String
        Get
            Dim strFolder As String
            Dim shtSlash As Short
            Dim strData As String
            strData = DataPath
            ' Strips the path down to its last part, as DataFileName does, but on DataPath without
            ' turning "/" into "\".
            shtSlash = InStr(strData, "\")
            Do While shtSlash > 0
                shtSlash = InStr(strData, "\")
                strData = Mid(strData, shtSlash + 1)
            Loop
            DataFileName = strData
            ' The folder is the path minus the file name and its separator. For "C:\Data\x.mdb"
            ' (13 characters) and "x.mdb" (5), Left keeps 13 - 5 - 1 = 7 characters, giving
            ' "C:\Data". The length comes from the DataFileName getter, which also accepts "/", so
            ' a path using "/" gives the same lengths.
            strFolder = Left(DataPath, Len(DataPath) - Len(DataFileName) - 1)
            DataFileFolder = strFolder
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    'Organizer Folders
    Public Property WorkWeekDays() As String
        Get
            WorkWeekDays = m_strWorkWeekDays
        End Get
        Set(value As String)
            m_strWorkWeekDays = value
        End Set
    End Property

    Public Property FirstDayOfWeek() As Short
        Get
            FirstDayOfWeek = m_shtFirstDayOfWeek
        End Get
        Set(ByVal Value As Short)
            m_shtFirstDayOfWeek = Value
        End Set
    End Property

    Public Property DayStartTime() As String
        Get
            DayStartTime = m_strDayStartTime
        End Get
        Set(ByVal Value As String)
            m_strDayStartTime = Value
        End Set
    End Property

    Public Property DayEndTime() As String
        Get
            DayEndTime = m_strDayEndTime
        End Get
        Set(ByVal Value As String)
            m_strDayEndTime = Value
        End Set
    End Property

    Public Property AppointmentInterval() As Short
        Get
            AppointmentInterval = m_shtAppointmentInterval
        End Get
        Set(ByVal Value As Short)
            m_shtAppointmentInterval = Value
        End Set
    End Property

    Public Property CompressWeekendDays() As Boolean
        Get
            CompressWeekendDays = m_blnCompressWeekendDays
        End Get
        Set(ByVal Value As Boolean)
            m_blnCompressWeekendDays = Value
        End Set
    End Property

    Public Property ShowTimeAsClocks() As Boolean
        Get
            ShowTimeAsClocks = m_blnShowTimeAsClocks
        End Get
        Set(ByVal Value As Boolean)
            m_blnShowTimeAsClocks = Value
        End Set
    End Property

    Public Property StartUpOrganizerView() As Short
        Get
            StartUpOrganizerView = m_shtStartUpView
        End Get
        Set(ByVal Value As Short)
            m_shtStartUpView = Value
        End Set
    End Property

    Public Property ShowOrganizerAtStartup() As Boolean
        Get
            ShowOrganizerAtStartup = m_blnShowOrganizerAtStartup
        End Get
        Set(ByVal Value As Boolean)
            m_blnShowOrganizerAtStartup = Value
        End Set
    End Property
    ''' <summary>
    ''' Fills every property from the three registry keys, or from defaults where a key or value is
    ''' missing. It then copies the user name and company into the globals gstrRegisteredUser and
    ''' gstrRegisteredCompany. Any exception stops loading at that point and goes to
    ''' HandleException, so properties not yet reached keep their earlier values and the globals are
    ''' not updated.
    ''' </summary>
    Public Sub ReadSettings()
        Dim regkey As RegistryKey
        Dim regkeyUser As RegistryKey
        Dim regkeyOrganizer As RegistryKey
        Try
            ' Name, company, prefixes, country, area code and the dialer choice are machine-wide
            ' and live under HKEY_LOCAL_MACHINE. The key is opened read-only. When it is absent,
            ' creating it is attempted (this needs sufficient rights) and the defaults below are used.
            regkey = Registry.LocalMachine.OpenSubKey("Software\Melvivik Systems\FiLO XP", False)
            If regkey Is Nothing Then
                Try
                    ' The new key is closed straight away and not reopened, so regkey stays
                    ' Nothing. Rights errors are swallowed so that the defaults below still load
                    ' for a user who cannot write to HKEY_LOCAL_MACHINE.
                    Registry.LocalMachine.CreateSubKey("Software\Melvivik Systems\FiLO XP").Close()
                Catch exAccess As UnauthorizedAccessException
                Catch exSecurity As System.Security.SecurityException
                End Try
                RegisteredUser = "Your Name"
                RegisteredCompany = ""
                DialingPrefix = ""
                WithholdingPrefix = ""
                NativeCountry = "USA"
                Country_Code = "1"
                ' This area code default applies only when the whole key is missing. A key that
                ' exists without an AreaCode value yields "310" below.
                Area_Code = "905"
                UseWindowsDialer = False
            Else
                With regkey 'regkey represents the local machine keys
                    ' This relies on Option Strict Off. GetValue returns Nothing for a missing
                    ' value, and the late-bound comparison treats Nothing as equal to
                    ' vbNullString, so a missing or empty value picks the default.
                    RegisteredUser = IIf(.GetValue("Name") = vbNullString, "Your Name", .GetValue("Name"))
                    RegisteredCompany = IIf(.GetValue("Company") = vbNullString, "", .GetValue("Company"))
                    DialingPrefix = IIf(.GetValue("DialingPrefix") = vbNullString, "", .GetValue("DialingPrefix"))
                    WithholdingPrefix = IIf(.GetValue("WithholdingPrefix") = vbNullString, "", .GetValue("WithholdingPrefix"))
                    NativeCountry = IIf(.GetValue("NativeCountry") = vbNullString, "USA", .GetValue("NativeCountry"))
                    Country_Code = IIf(.GetValue("CountryCode") = vbNullString, "1", .GetValue("CountryCode"))
                    Area_Code = IIf(.GetValue("AreaCode") = vbNullString, "310", .GetValue("AreaCode"))
                    ' Only the exact text "Yes" turns the dialer on. Missing or any other text
                    ' gives False.
                    UseWindowsDialer = IIf(.GetValue("UseWindowsDialer") = "Yes", True, False)
                End With
            End If
            ' Opened writable, and created when absent. This creation has no local catch, so a
            ' failure here goes to the outer handler and skips the per-user and Organizer
            ' settings.
            regkeyUser = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP", True)
            If regkeyUser Is Nothing Then
                Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP").Close()
                ' An empty DataPath makes the getter fall back to the default database location.
                DataPath = ""
                AlternateNetworkPrefix = ""
                AlternateNetworkName = ""
                LogPhoneCalls = True
                AskIfLogPhoneCallsAndEmails = False
                LogEmails = True
                Location_Warning = "Y"
                ShowOrganizerAtStartup = False
            Else
                With regkeyUser 'regkeyuser represents the currentuser keys which is this filo user
                    DataPath = IIf(.GetValue("DataPath") = vbNullString, "", .GetValue("DataPath"))
                    AlternateNetworkPrefix = IIf(.GetValue("AlternateNetworkPrefix") = vbNullString, "", .GetValue("AlternateNetworkPrefix"))
                    AlternateNetworkName = IIf(.GetValue("AlternateNetworkName") = vbNullString, "", .GetValue("AlternateNetworkName"))
                    ' A missing value compares unequal to "Yes", so these flags default to False
                    ' when the key exists but the value does not. This differs from the True
                    ' defaults used when the whole key is missing.
                    LogPhoneCalls = IIf(.GetValue("LogPhoneCalls") = "Yes", True, False)
                    AskIfLogPhoneCallsAndEmails = IIf(.GetValue("AskIfLogPhoneCallsAndEmails") = "Yes", True, False)
                    LogEmails = IIf(.GetValue("LogEmails") = "Yes", True, False)
                    Location_Warning = IIf(.GetValue("Location_Warning") = vbNullString, "Yes", .GetValue("Location_Warning"))
                    ShowOrganizerAtStartup = IIf(.GetValue("ShowOrganizerAtStartup") = "Yes", True, False)
                End With
            End If
            ' Unlike the other keys, the Organizer key is not created while loading. When it is
            ' missing, only the defaults are applied.
            regkeyOrganizer = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP\Organizer", True)
            If regkeyOrganizer Is Nothing Then
                WorkWeekDays = "1111100"
                FirstDayOfWeek = 0
                DayStartTime = "9:00 AM"
                DayEndTime = "5:00 PM"
                AppointmentInterval = 3
                CompressWeekendDays = True
                ShowTimeAsClocks = True
                StartUpOrganizerView = 0
            Else
                With regkeyOrganizer 'regkeyorganizer represents the currentuserorganizer keys which is this filo user
                    WorkWeekDays = IIf(.GetValue("WorkWeekDays") = vbNullString, "1111100", .GetValue("WorkWeekDays"))
                    ' IIf evaluates both branches, so CShort runs even when the value is missing.
                    ' CShort(Nothing) gives 0, which is harmless. Stored text that is not a number
                    ' raises an exception, which ends loading in the outer handler.
                    FirstDayOfWeek = IIf(.GetValue("FirstDayOfWeek") = vbNullString, 0, CShort(.GetValue("FirstDayOfWeek")))
                    DayStartTime = IIf(.GetValue("DayStartTime") = vbNullString, "9:00 AM", .GetValue("DayStartTime"))
                    DayEndTime = IIf(.GetValue("DayEndTime") = vbNullString, "5:00 PM", .GetValue("DayEndTime"))
                    AppointmentInterval = IIf(.GetValue("AppointmentInterval") = vbNullString, 3, CShort(.GetValue("AppointmentInterval")))
                    ' The sense is inverted compared with the other flags. Only an exact "No"
                    ' gives False, so a missing value leaves weekend compression and clock display
                    ' on.
                    CompressWeekendDays = IIf(.GetValue("CompressWeekendDays") = "No", False, True)
                    ShowTimeAsClocks = IIf(.GetValue("ShowTimeAsClocks") = "No", False, True)
                    StartUpOrganizerView = IIf(.GetValue("StartUpOrganizerView") = vbNullString, 0, CShort(.GetValue("StartUpOrganizerView")))
                End With
            End If

            ' These globals are set only after all three keys have been read without an exception.
            gstrRegisteredUser = RegisteredUser
            gstrRegisteredCompany = RegisteredCompany

        Catch ex As Exception
            HandleException(ex, True)
        Finally
            ' Each key is closed only if it was opened. The HKEY_LOCAL_MACHINE key may still be
            ' Nothing after the create-without-reopen path above.
            If regkey IsNot Nothing Then
                regkey.Close()
            End If
            If regkeyUser IsNot Nothing Then
                regkeyUser.Close()
            End If
            If regkeyOrganizer IsNot Nothing Then
                regkeyOrganizer.Close()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Writes the settings in a fixed order: four database updates first, then the machine key, the
    ''' per-user key and the Organizer key. An exception at any step goes to HandleException and
    ''' skips every later step. For example, a database failure leaves the registry untouched.
    ''' </summary>
    Public Sub SaveSettings()
        Dim regkey As RegistryKey
        Dim regkeyUser As RegistryKey
        Dim regkeyOrganizer As RegistryKey
        Dim strSQL As String
        Dim objCommand As OleDbCommand
        Dim objConnection As OleDbConnection
        objConnection = New OleDb.OleDbConnection(gstrConString)
        Try
            '- their internet related data - now stored in the central database not the registry !
            strSQL = "UPDATE [IntSetting] SET [Value] = ? WHERE [Name] = 'UserCompanyName'"
            ' Opened inside the Try, so a failure to open is reported through HandleException like
            ' the other errors.
            objConnection.Open()
            objCommand = New OleDbCommand(strSQL, objConnection)
            ' Concatenating with "" turns a Nothing property into an empty string, so the
            ' parameter always carries a string.
            objCommand.Parameters.Add(New OleDbParameter("@Value", "" & RegisteredCompany))
            objCommand.ExecuteNonQuery()
            strSQL = "UPDATE [IntSetting] SET [Value] = ? WHERE [Name] = 'UserName'"
            objCommand = New OleDbCommand(strSQL, objConnection)
            objCommand.Parameters.Add(New OleDbParameter("@Value", "" & RegisteredUser))
            objCommand.ExecuteNonQuery()

            ' Only the literals "YES" or "NO" are placed into the SQL text, so no user input is
            ' inlined here. These flags use upper case, unlike the "Yes"/"No" written to the
            ' registry.
            strSQL = "UPDATE [IntSetting] SET [Extra] = '" & IIf(AskPasswordAtStartUp, "YES", "NO") & "' WHERE [Name] = 'Password'"
            objCommand = New OleDbCommand(strSQL, objConnection)
            objCommand.ExecuteNonQuery()

            ' The password row carries two flags. AskPasswordAtStartUp goes into Extra,
            ' AskPasswordFromWithin into Extra1. Neither flag is read back by ReadSettings.
            strSQL = "UPDATE [IntSetting] SET [Extra1] = '" & IIf(AskPasswordFromWithin, "YES", "NO") & "' WHERE [Name] = 'Password'"
            objCommand = New OleDbCommand(strSQL, objConnection)
            objCommand.ExecuteNonQuery()

            '- global settings
            regkey = Registry.LocalMachine.OpenSubKey("Software\Melvivik Systems\FiLO XP", True)
            ' The key returned by CreateSubKey is closed, so the key is reopened writable before
            ' values are set. Writing under HKEY_LOCAL_MACHINE fails without sufficient rights.
            ' That exception goes to the handler, and the per-user and Organizer keys are then not
            ' written.
            If regkey Is Nothing Then
                Registry.LocalMachine.CreateSubKey("Software\Melvivik Systems\FiLO XP").Close()
                regkey = Registry.LocalMachine.OpenSubKey("Software\Melvivik Systems\FiLO XP", True)
            End If
            With regkey
                ' The "" & prefix passes a string instead of Nothing, which RegistryKey.SetValue
                ' would reject.
                .SetValue("Name", "" & RegisteredUser)
                .SetValue("Company", "" & RegisteredCompany)
                .SetValue("DialingPrefix", "" & DialingPrefix)
                .SetValue("WithholdingPrefix", "" & WithholdingPrefix)
                .SetValue("NativeCountry", "" & NativeCountry)
                .SetValue("CountryCode", "" & Country_Code)
                .SetValue("AreaCode", "" & Area_Code)
                ' Written as "Yes"/"No" to match the exact "Yes" test in ReadSettings.
                .SetValue("UseWindowsDialer", "" & IIf(UseWindowsDialer, "Yes", "No"))
            End With

            '- user specific settings
            regkeyUser = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP", True)
            If regkeyUser Is Nothing Then
                Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP").Close()
                regkeyUser = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP", True)
            End If
            With regkeyUser
                ' The DataPath getter returns the computed default when the field is empty. After
                ' a save, the registry therefore holds the full default path, and later loads use
                ' that stored path rather than recomputing it.
                .SetValue("DataPath", "" & DataPath)
                .SetValue("AlternateNetworkPrefix", "" & AlternateNetworkPrefix)
                .SetValue("AlternateNetworkName", "" & AlternateNetworkName)
                .SetValue("Location_Warning", "" & Location_Warning)
                ' Each flag is written as "Yes" or "No", which ReadSettings maps back to True or
                ' False.
                .SetValue("LogPhoneCalls", "" & IIf(LogPhoneCalls, "Yes", "No"))
                .SetValue("AskIfLogPhoneCallsAndEmails", "" & IIf(AskIfLogPhoneCallsAndEmails, "Yes", "No"))
                .SetValue("LogEmails", "" & IIf(LogEmails, "Yes", "No"))
                .SetValue("ShowOrganizerAtStartup", "" & IIf(ShowOrganizerAtStartup, "Yes", "No"))
            End With

            '- Organizer settings
            regkeyOrganizer = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP\Organizer", True)
            If regkeyOrganizer Is Nothing Then
                Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\Organizer").Close()
                regkeyOrganizer = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP\Organizer", True)
            End If
            With regkeyOrganizer
                ' The backing fields are written directly, which matches the properties since they
                ' add no logic. Short values become text, so an interval of 3 is stored as "3" and
                ' read back by CShort.
                .SetValue("WorkWeekDays", "" & m_strWorkWeekDays)

                .SetValue("FirstDayOfWeek", "" & m_shtFirstDayOfWeek)
                .SetValue("DayStartTime", "" & m_strDayStartTime)
                .SetValue("DayEndTime", "" & m_strDayEndTime)
                .SetValue("AppointmentInterval", "" & m_shtAppointmentInterval)
                ' Always written explicitly as "Yes" or "No". ReadSettings treats anything but
                ' "No" as True for these two flags.
                .SetValue("CompressWeekendDays", "" & IIf(m_blnCompressWeekendDays, "Yes", "No"))
                .SetValue("ShowTimeAsClocks", "" & IIf(m_blnShowTimeAsClocks, "Yes", "No"))
                .SetValue("StartUpOrganizerView", "" & m_shtStartUpView)

            End With
        Catch ex As Exception
            HandleException(ex, True)
        Finally

            If regkey IsNot Nothing Then
                regkey.Close()
            End If
            If regkeyUser IsNot Nothing Then
                regkeyUser.Close()
            End If
            If regkeyOrganizer IsNot Nothing Then
                regkeyOrganizer.Close()
            End If

            ' The connection is closed only if it reached the open state, so a failed Open does
            ' not cause a second error here.
            If objConnection IsNot Nothing Then
                If objConnection.State = ConnectionState.Open Then
                    objConnection.Close()
                End If
            End If

            ' Only the command created last is disposed here.
            If objCommand IsNot Nothing Then
                objCommand.Dispose()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Returns the fixed text "Settings" for callers that need this class's name as a string.
    ''' </summary>
    Function MyName() As String
        MyName = "Settings"
    End Function

End Class
