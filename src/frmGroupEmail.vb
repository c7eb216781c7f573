' Lets the user pick which address-book contacts belong to one group email entry, save that
' membership, and open a mail message to the checked contacts. The caller must set IntGroupItemID
' and AddressBookName before the form loads, because Load reads both to fill the list. Load lists
' the contacts from Addresses and ticks those already stored in GroupEmail_Contacts. After that,
' each check change sets mblnChanged and enables Save, which rewrites the whole membership.
' Closing offers to save while changes are pending, and Send builds a mailto list and can log each
' recipient.
Option Explicit On

Imports System.Data.OleDb
Imports System.Text

Partial Public Class frmGroupEmail
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' The handler is attached here rather than through Handles, so unsaved membership changes
		' can cancel the close.
		AddHandler MyBase.Closing, AddressOf frmGroupEmail_Closing
	End Sub

    Private mfrmMainForm As frmMainNew
    ''' <summary>
    ''' Set by ItemCheck once loading is done and cleared only by a save that runs to the end;
    ''' Closing reads it to decide whether to prompt.
    ''' </summary>
    Private mblnChanged As Boolean
    ''' <summary>
    ''' Put into every query as a bare integer, so it stays 0 if the caller never sets it.
    ''' </summary>
    Private mintIntGroupItemID As Integer
    Private mstrAddressBookName As String
    Private mstrState As String
    ''' <summary>
    ''' Stays False while LoadContacts ticks saved members, so those ticks are not counted as user
    ''' changes.
    ''' </summary>
    Private mblnFormLoaded As Boolean

#Region "Public Properties"
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            mfrmMainForm = Value
        End Set
    End Property
    Public WriteOnly Property IntGroupItemID() As Integer
        Set(ByVal Value As Integer)
            mintIntGroupItemID = Value
        End Set
    End Property
    Public WriteOnly Property AddressBookName() As String
        Set(ByVal Value As String)
            mstrAddressBookName = Value
        End Set
    End Property
#End Region
#Region "Form Events"
    ''' <summary>
    ''' Order matters: the ticks made in LoadContacts raise ItemCheck while mblnFormLoaded is still
    ''' False, and Save starts disabled.
    ''' </summary>
    Private Sub frmGroupEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadContacts()
        btnSave.Enabled = False
        mblnFormLoaded = True
    End Sub

    ''' <summary>
    ''' Runs two queries over one connection. The first binds every contact to the list, and the
    ''' second ticks the stored members. Errors go to HandleException, and Finally releases the
    ''' objects.
    ''' </summary>
    Private Sub LoadContacts()
        Dim mcmdMyCommand As OleDbCommand
        Dim mintCount As Integer
        Dim mobjContact As NamedObject
        Dim mcolAddContacts As New ArrayList
        Dim cnnConnection As OleDbConnection
        Dim mrdrReader As OleDbDataReader
        Try
            lblCaption.Text = mstrAddressBookName

            Dim mstrSQL As String = "SELECT [MeID], [Name], [Email] " & _
                    "FROM [Addresses] WHERE [IntGroupID] = " & mintIntGroupItemID & " " & _
                    "ORDER BY [Name] ASC"
            cnnConnection = New System.Data.OleDb.OleDbConnection(gstrConString)
            cnnConnection.Open()
            mcmdMyCommand = New System.Data.OleDb.OleDbCommand(mstrSQL, cnnConnection)
            mrdrReader = mcmdMyCommand.ExecuteReader

            Me.chkLstNames.Items.Clear()
            Do While mrdrReader.Read
                ' Prefixing "" turns DBNull Name or Email into an empty string, but a null MeID
                ' would make CStr throw.
                mobjContact = New NamedObject(CStr(mrdrReader.Item("MeID")), "" & mrdrReader.Item("Name"), "" & mrdrReader.Item("Email"))
                mcolAddContacts.Add(mobjContact)
            Loop

            ' The DataSource is bound after the list is filled. Each item shows its Name, and its
            ' Value carries the MeID text.
            With chkLstNames
                .DisplayMember = "Name"
                .ValueMember = "Value"
                .DataSource = mcolAddContacts
            End With
            ' The first reader is closed so the same connection can run the membership query.
            If mrdrReader IsNot Nothing Then mrdrReader.Close()

            ' Get list of attached contacts

            mstrSQL = "SELECT Addresses.Name, GroupEmail_Contacts.IntGroupItemID, " & _
                "GroupEmail_Contacts.ContactsID " & _
                "FROM Addresses " & _
                "INNER JOIN GroupEmail_Contacts ON Addresses.MeID = GroupEmail_Contacts.ContactsID " & _
                "WHERE GroupEmail_Contacts.IntGroupItemID = " & mintIntGroupItemID
            If mcmdMyCommand IsNot Nothing Then mcmdMyCommand.Dispose()
            mcmdMyCommand = New OleDbCommand(mstrSQL, cnnConnection)
            mrdrReader = mcmdMyCommand.ExecuteReader

            Do While mrdrReader.Read
                ' Saved members are found by contact ID, so contacts that share a display name
                ' are each matched to their own row.
                For mintCount = 0 To chkLstNames.Items.Count - 1
                    ' The string Value is compared with the raw field through VB's loose
                    ' comparison. Each stored member scans the whole list, so 3 members among 50
                    ' contacts take 150 comparisons.
                    If CType(chkLstNames.Items(mintCount), NamedObject).Value = mrdrReader.Item("ContactsID") Then
                        Me.chkLstNames.SetItemChecked(mintCount, True)
                    End If
                Next
            Loop

            ' With no contacts, Send and both select buttons are disabled; Save is already off
            ' from Load.
            If Me.chkLstNames.Items.Count = 0 Then
                btnSendEmail.Enabled = False
                btnSelectAll.Enabled = False
                btnDeSelectAll.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If mcmdMyCommand IsNot Nothing Then mcmdMyCommand.Dispose()
            If mrdrReader IsNot Nothing Then mrdrReader.Close()
            If cnnConnection IsNot Nothing Then
                If cnnConnection.State = ConnectionState.Open Then
                    cnnConnection.Close()
                    cnnConnection.Dispose()
                End If
            End If
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub frmGroupEmail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Changed membership is offered for saving before the form closes.
        If mblnChanged Then
            ' The callback saves, then reports success by whether mblnChanged was cleared, which
            ' happens only when every statement in btnSave_Click succeeded. The outer call's
            ' result becomes e.Cancel.
            e.Cancel = KeepOpenForChanges(Function()
                                              btnSave_Click(btnSave, New System.EventArgs)
                                              Return Not mblnChanged
                                          End Function)
        End If
    End Sub

    ''' <summary>
    ''' Deletes every row for the group and inserts one row per checked item. For example, group 12
    ''' with checked Values 4 and 9 gives DELETE ... WHERE IntGroupItemID = 12, then VALUES (12, 4)
    ''' and (12, 9). The steps share no transaction, so a failure after the delete leaves only the
    ''' rows inserted so far. mblnChanged stays True in that case.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cmdMyCommand As OleDbCommand
        Dim cnnConnection As New System.Data.OleDb.OleDbConnection(gstrConString)
        Dim mstrSQL As String
        Dim mintCount As Short
        Try
            mstrSQL = "DELETE * FROM GroupEmail_Contacts " & _
                    "WHERE IntGroupItemID = " & mintIntGroupItemID
            cnnConnection.Open()

            cmdMyCommand = New System.Data.OleDb.OleDbCommand(mstrSQL, cnnConnection)
            cmdMyCommand.ExecuteNonQuery()

            Dim mstrInsert As String

            mstrInsert = "INSERT INTO GroupEmail_Contacts " & _
                    "(IntGroupItemID, ContactsID) " & _
                    "VALUES (" & mintIntGroupItemID & ", "
            For mintCount = 0 To chkLstNames.CheckedItems.Count - 1
                ' CInt turns the text Value back into a number, so a non-numeric ID throws before
                ' any SQL is built.
                mstrSQL = mstrInsert & CInt(CType(chkLstNames.CheckedItems(mintCount), NamedObject).Value) & ")"
                If cmdMyCommand IsNot Nothing Then cmdMyCommand.Dispose()

                cmdMyCommand = New System.Data.OleDb.OleDbCommand(mstrSQL, cnnConnection)
                cmdMyCommand.ExecuteNonQuery()
            Next

            ' Reached only after every insert succeeds, so a failed save keeps Save enabled and
            ' the close prompt active.
            btnSave.Enabled = False
            mblnChanged = False
        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If cmdMyCommand IsNot Nothing Then cmdMyCommand.Dispose()
            If cnnConnection IsNot Nothing Then
                If cnnConnection.State = ConnectionState.Open Then
                    cnnConnection.Close()
                    cnnConnection.Dispose()
                End If
            End If
        End Try
    End Sub

    Private Sub btnSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendEmail.Click
        ' Stops with a warning before any mail or log work when nothing is checked.
        If chkLstNames.CheckedItems.Count = 0 Then
            MessageBox.Show("Please select one or more names.", "FiLO XP", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim cmdMyCommand As OleDbCommand
        Dim cnnConnection As New System.Data.OleDb.OleDbConnection(gstrConString)
        Dim mobjMember As Object
        Dim msbEmailAddress As New StringBuilder("")
        Dim mstrSQL As String
        Dim mstrInsert As String
        Dim mstrValues As String
        Dim mstrName As String = ""
        Dim myn As MsgBoxResult

        Try
            For Each mobjMember In chkLstNames.CheckedItems
                mstrName = CType(mobjMember, NamedObject).ValueTwo
                ' Contacts without an email address are left out of both the mail list and the
                ' log.
                If Not mstrName.Equals("") Then
                    msbEmailAddress.Append(mstrName)
                    msbEmailAddress.Append("; ")
                End If
            Next

            ' Removes the final "; ", so "a@x; b@y; " becomes "a@x; b@y". When no checked contact
            ' has an address, the mailto has no recipients.
            If msbEmailAddress.Length >= 2 Then msbEmailAddress.Remove(msbEmailAddress.Length - 2, 2)
            OpenWithDesktop("mailto:" & msbEmailAddress.ToString)

        Catch ex As Exception
            HandleException(ex, True)
        End Try

        ' This second Try runs even if opening the mail failed, because the first Try swallows its
        ' exception.
        Try
            If gobjSettings.LogEmails Then
                If gobjSettings.AskIfLogPhoneCallsAndEmails Then
                    myn = MessageBox.Show("Would you like to log this group email?", "FiLO XP", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    ' A DialogResult is compared with MsgBoxResult.No, which works because both
                    ' enums give No the same underlying value. Answering No exits before the
                    ' connection opens.
                    If myn = MsgBoxResult.No Then Exit Sub
                End If

                cnnConnection.Open()

                mstrInsert = "INSERT INTO [ActivityLog_Addresses] ("
                mstrInsert = mstrInsert & "[ParentID], [Type], [DateTime], [Description], [Note]"
                mstrInsert = mstrInsert & ") VALUES ("

                For Each mobjMember In chkLstNames.CheckedItems
                    mstrName = CType(mobjMember, NamedObject).ValueTwo
                    If Not mstrName.Equals("") Then
                        ' The date is put into the SQL as the locale's short-date text, while the
                        ' description goes through the single positional "?" parameter. Under
                        ' OleDb, the parameter name does not affect binding.
                        mstrValues = CInt(CType(mobjMember, NamedObject).Value) & ", " & _
                        "'Email', " & _
                        "'" & CStr(Today) & "', " & _
                        "?, " & _
                        "'Group email'"

                        mstrValues = mstrValues & ")"

                        mstrSQL = mstrInsert & mstrValues

                        cmdMyCommand = New OleDbCommand(mstrSQL, cnnConnection)
                        cmdMyCommand.Parameters.AddWithValue("@Description", "Emailed at " & mstrName)
                        cmdMyCommand.ExecuteNonQuery()
                        ' Each command is disposed per row; Finally disposes the last one again.
                        If cmdMyCommand IsNot Nothing Then cmdMyCommand.Dispose()
                    End If
                Next
            End If
        Catch ex As Exception
            HandleException(ex, True)
        Finally
            If cmdMyCommand IsNot Nothing Then cmdMyCommand.Dispose()
            If cnnConnection IsNot Nothing Then
                If cnnConnection.State = ConnectionState.Open Then
                    cnnConnection.Close()
                    cnnConnection.Dispose()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each SetItemChecked raises ItemCheck, so selecting all marks the form changed and enables
    ''' Save.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim mintCount As Short
        For mintCount = 0 To chkLstNames.Items.Count - 1
            chkLstNames.SetItemChecked(mintCount, True)
        Next
    End Sub

    Private Sub btnDeSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelectAll.Click
        Dim mintCount As Short
        For mintCount = 0 To chkLstNames.Items.Count - 1
            chkLstNames.SetItemChecked(mintCount, False)
        Next
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help file path is gstrPath joined to the provider's HelpNamespace, opened at the
        ' "group emailing" keyword.
        Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "group emailing")
    End Sub
#End Region

#Region "Form Control Events"
    ''' <summary>
    ''' ItemCheck fires before the check state changes, so only the flags are touched here.
    ''' </summary>
    Private Sub chkLstNames_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLstNames.ItemCheck
        If Not mblnFormLoaded Then Exit Sub

        btnSave.Enabled = True
        mblnChanged = True
    End Sub
#End Region

End Class
