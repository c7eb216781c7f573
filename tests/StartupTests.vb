Imports Microsoft.Win32

''' <summary>
''' The program started as a user starts it, through Sub Main, on a fresh data file.
''' </summary>
Public Class StartupTests

    Private Shared ReadOnly Today As String = Month(Now) & "/" & DateAndTime.Day(Now) & "/" & Year(Now)

    ''' <summary>
    ''' Runs Sub Main; answer acts on each window shown, and the main window is handed to inspect
    ''' and closed. Returns whether the main window was shown.
    ''' </summary>
    Friend Shared Function Start(ByVal answer As Func(Of Form, Boolean), Optional ByVal inspect As Action(Of frmMainNew) = Nothing) As Boolean
        Dim blnShown As Boolean
        fSplash = New frmSplashNew
        Registry.CurrentUser.CreateSubKey(ProgramKey).SetValue("DataPath", gobjSettings.DataPath)
        Answering(Function(f)
                      ' The main window is in front once no dialog of its start is open any more.
                      If TypeOf f Is frmMainNew Then
                          blnShown = True
                          If inspect IsNot Nothing Then inspect(CType(f, frmMainNew))
                          f.Close()
                          Return True
                      End If
                      Return answer(f)
                  End Function, AddressOf modMain.Main)
        Return blnShown
    End Function

    Private Shared Function Trial() As DataRow
        Return Query("SELECT * FROM IntSetting WHERE Name = 'RegisteredVersion'").Rows(0)
    End Function

    <Fact>
    Public Sub FirstStartOpensTheFirstBookAndStartsTheTrial()
        NewDatabase()
        Dim strCaption As String = Nothing, intGroups As Integer
        Assert.True(Start(Function(f) False, Sub(m)
                                                  strCaption = m.lblCaption.Text
                                                  intGroups = m.ButtonBar1.Groups.Count
                                              End Sub))
        Assert.Equal("Address Book", Trim(strCaption))
        Assert.Equal(2, intGroups)
        Assert.Equal(Today, Trial()("Extra"))
        Assert.False(fSplash.Visible)
    End Sub

    <Fact>
    Public Sub LaterStartKeepsTheTrialStart()
        NewDatabase()
        Dim strStarted As String = Format(Now.AddDays(-10), "M/d/yyyy")
        Query("UPDATE IntSetting SET Extra = ?, Extra1 = ? WHERE Name = 'RegisteredVersion'", strStarted, strStarted)
        Assert.True(Start(Function(f) False))
        Assert.Equal(strStarted, Trial()("Extra"))
        Assert.Equal(Today, Trial()("Extra1"))
    End Sub

    <Fact>
    Public Sub ExpiredTrialAsksForRegistrationAndEndsWhenRefused()
        NewDatabase()
        Dim strStarted As String = Format(Now.AddDays(-61), "M/d/yyyy")
        Query("UPDATE IntSetting SET Extra = ?, Extra1 = ? WHERE Name = 'RegisteredVersion'", strStarted, strStarted)
        Dim blnAsked, blnError As Boolean
        Assert.False(Start(Function(f)
                               If TypeOf f Is frmRegisterNew Then blnAsked = True
                               If TypeOf f Is ExceptionMessage Then blnError = True
                               Return Press(f, "Cancel") OrElse Press(f, "OK")
                           End Function))
        Assert.True(blnAsked)
        Assert.False(blnError)
        Assert.Equal("EXPIRED", Trial()("Extra1"))
    End Sub

End Class
