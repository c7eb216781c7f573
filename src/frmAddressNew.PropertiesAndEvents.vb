' Loads one address record into the form, or sets defaults for a new one, and keeps the form in
' step with the main window's button bar. Load runs a fixed sequence: it fills helper lists,
' relabels fields for the contact's group, then fills the controls, and only then marks the form
' as loaded. Activated reselects this form's group and item on the main form's bar. Closing may
' ask to save pending changes through SaveRecord before the window settings and the grid layout
' are saved.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports Janus.Windows.GridEX.EditControls
Imports System.Data.OleDb

Partial Public Class frmAddressNew
    Inherits System.Windows.Forms.Form

#Region "Local variables"
#End Region
#Region "Properties"
    ''' <summary>
    ''' Keeps the main form reference; DoAddresses (for an existing record) and the Closed handler
    ''' use it, so it must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            Me.frmMainForm = Value
        End Set
    End Property

    'How is the mdiform able to map the new user control to the right place on the menu/toolbar if the user custom control is removed
    Public Property ParentListItem() As Janus.Windows.ButtonBar.ButtonBarItem
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Janus.Windows.ButtonBar.ButtonBarItem)
            ' ReadMainFieldNames parses the group id from this item's Key starting at its fifth
            ' character, and Activated compares the Key with the main form's selection, so it must
            ' be set before Load.
            mabrParentListItem = Value
        End Set
    End Property
    Public Property ParentGroup() As Janus.Windows.ButtonBar.ButtonBarGroup
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Janus.Windows.ButtonBar.ButtonBarGroup)
            ' Activated compares this group's Key with the main form's selected group and
            ' reselects it when they differ.
            mabrParentGroup = Value
        End Set
    End Property

    ''' <summary>
    ''' MeID of the Addresses row that DoAddresses loads when NewRecord is False.
    ''' </summary>
    Public Property RecordID() As Integer
        Get
            Return lngRecordID
        End Get
        Set(ByVal Value As Integer)
            lngRecordID = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty state makes Closing offer to save through KeepOpenForChanges; an empty string
    ''' lets the form close without asking.
    ''' </summary>
    Public Property State() As String
        Get
            Return mstrState
        End Get
        Set(ByVal Value As String)
            mstrState = Value
        End Set
    End Property

    Public Property GridEXRowIndex() As Integer
        Get
            Return lngGridEXRowIndex
        End Get
        Set(ByVal Value As Integer)
            lngGridEXRowIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' DoAddresses sets this back to False after filling the controls, so values put in by loading
    ''' do not count as user edits.
    ''' </summary>
    Public Property ChangedByUser() As Boolean
        Get
            Return bChangedByUser
        End Get
        Set(ByVal Value As Boolean)
            bChangedByUser = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, DoAddresses skips the database read and fills defaults instead.
    ''' </summary>
    Public Property NewRecord() As Boolean
        Get
            Return blnNewRecord
        End Get
        Set(ByVal Value As Boolean)
            blnNewRecord = Value
        End Set
    End Property
#End Region

#Region "Events"
    ''' <summary>
    ''' mblnFormLoaded is set only after every loading step, so it stays False while the controls
    ''' are being filled.
    ''' </summary>
    Private Sub frmAddressNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddFontComboItems()
        ReadExtraFieldNames()
        ReadMainFieldNames()
        FillGridFilterCombo()
        DoAddresses()
        SetWindowSettings()
        mblnFormLoaded = True
        ShowLog("ALL")
    End Sub

    Private Sub frmAddressNew_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Dim frm As frmMainNew
        txtName.Focus()
        Try
            frm = frmMainForm

            ' Compares by Key and changes the main bar's selection only when it differs, so the
            ' bar shows this form's group.
            If mabrParentGroup.Key <> frm.ButtonBar1.SelectedGroup.Key Then
                frm.ButtonBar1.SelectedGroup = mabrParentGroup
            End If
            If mabrParentListItem.Key <> frm.ButtonBar1.SelectedItem.Key Then
                'optional code - may want to disable this
                frm.ButtonBar1.SelectedItem = mabrParentListItem
                ' Runs the main form's click handler for this item, then Activate brings this form
                ' forward again; once the keys match, a later Activated event skips this branch.
                frm.OwnButtonBarItemClickEventHandler(mabrParentListItem, True)
                Activate()
            End If
            frm = Nothing
        Catch exp As Exception
            ' Any failure here, including an unset parent group or item, is passed to
            ' HandleException instead of stopping activation.
            HandleException(exp, False)
        End Try
    End Sub
    Private Sub frmAddressNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Escape goes through Close, so the Closing handler can still ask about unsaved changes.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmAddressNew_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' KeepOpenForChanges is given SaveRecord as its save routine, and its result decides
        ' whether closing is cancelled; window settings are saved only when the close goes ahead.
        If mstrState <> "" Then e.Cancel = KeepOpenForChanges(AddressOf SaveRecord)
        If Not e.Cancel Then SaveWindowSettings()
    End Sub
    ''' <summary>
    ''' Runs only after Closing was not cancelled, and saves GridLog's layout under a fixed file
    ''' name.
    ''' </summary>
    Private Sub frmAddressNew_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        'save the gridex layout
        frmMainForm.SaveGridLayout(GridLog, "GridConLog.gxl")
    End Sub

#End Region

#Region "Custom Methods"

    ''' <summary>
    ''' Reads the Addresses row for lngRecordID into the controls and sets up the extra fields and
    ''' dial menu, or for a new record disables buttons and fills defaults.
    ''' </summary>
    Private Sub DoAddresses()

        Dim sSql As String
        Dim Ad As oleDbDataAdapter
        Dim Ds As New DataSet
        Try

            If Not blnNewRecord Then
                sSql = "SELECT * FROM [Addresses] WHERE [MeID] = " & lngRecordID
                Ad = New oleDbDataAdapter(sSql, gstrConString)
                Ad.Fill(Ds)
                ' When no row matches, the controls stay empty, but ReadExtraFieldData and
                ' AddNumbersToDialMenu still run.
                If Ds.Tables(0).Rows.Count > 0 Then
                    ' Prefixing "" turns a DBNull column into an empty string instead of failing
                    ' on the conversion.
                    txtName.Text = "" & Ds.Tables(0).Rows(0).Item("Name")
                    txtAddress.Text = "" & Ds.Tables(0).Rows(0).Item("Address")
                    txtCity.Text = "" & Ds.Tables(0).Rows(0).Item("City")
                    txtCountry.Text = "" & Ds.Tables(0).Rows(0).Item("Country")
                    txtPCode.Text = "" & Ds.Tables(0).Rows(0).Item("Post Code")
                    txtDial_0.Text = "" & Ds.Tables(0).Rows(0).Item("Phone Home")
                    txtDial_1.Text = "" & Ds.Tables(0).Rows(0).Item("Phone_Home_1")
                    txtDial_2.Text = "" & Ds.Tables(0).Rows(0).Item("Phone 1")
                    txtDial_3.Text = "" & Ds.Tables(0).Rows(0).Item("Phone 2")
                    txtDial_4.Text = "" & Ds.Tables(0).Rows(0).Item("Mobile")
                    txtFax.Text = "" & Ds.Tables(0).Rows(0).Item("Fax")
                    txtEmail.Text = "" & Ds.Tables(0).Rows(0).Item("Email")
                    txtWeb.Text = "" & Ds.Tables(0).Rows(0).Item("Web")

                    ' Notes can be stored either as RTF or as plain text; a value starting "{\rtf"
                    ' goes into Rtf so it is formatted, and anything else is set as Text.
                    If Strings.Left("" & Ds.Tables(0).Rows(0).Item("MoreNotes"), 5) = "{\rtf" Then
                        txtNotes.Rtf = "" & Ds.Tables(0).Rows(0).Item("MoreNotes")
                    Else
                        txtNotes.Text = "" & Ds.Tables(0).Rows(0).Item("MoreNotes")
                    End If

                    ' The caption comes from the Name column of the main grid's current row, not
                    ' from the row just read.
                    Me.Text = CStr(frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns("Name")))
                End If
                ReadExtraFieldData()
                AddNumbersToDialMenu()
            Else
                ' New record: there is no data to read, so the form only gets a title and default
                ' values.
                DisableButtons()
                Me.Text = "New Contact"
                txtWeb.Text = "http://"
                txtCountry.Text = gobjSettings.NativeCountry
            End If
            ' Reset last, after every control assignment above.
            bChangedByUser = False
        Catch exp As Exception
            HandleException(exp, True)
        Finally
            ' Runs on success and on error alike; Ad is still unset for a new record, so it is
            ' tested before Dispose.
            If Not Ds Is Nothing Then Ds.Dispose()
            If Not Ad Is Nothing Then Ad.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the default field labels with the custom names stored in IntGroupItem for the
    ''' contact's group, and falls back to fixed defaults for each name that is null or empty.
    ''' </summary>
    Private Sub ReadMainFieldNames()
        Const msstrWork1 As String = "Tel Work 1"
        Const msstrWork2 As String = "Tel Work 2"
        Const msstrHome1 As String = "Tel Home 1"
        Const msstrHome2 As String = "Tel Home 2"
        Const msstrCity As String = "City/State"
        Const msstrCountry As String = "Country"
        Const msstrPCode As String = "Post Code/Zip"
        Const msstrMobile As String = "Mobile"
        Const msstrFax As String = "Fax"

        Dim strSQL As String
        Dim OleDbCom As OleDbCommand
        Dim oleDbReadr As OleDbDataReader
        Dim OleDbCon As OleDbConnection
        Dim groupID As Integer

        ' A key whose text from the fifth character is "7" gives group 7; zero or a negative id
        ' leaves the labels as they are.
        groupID = CInt(Mid$(mabrParentListItem.Key, 5))

        If groupID <= 0 Then Exit Sub

        Try
            strSQL = "SELECT * FROM [IntGroupItem] WHERE [MeID] = " & groupID
            OleDbCon = New OleDbConnection(gstrConString)
            OleDbCon.Open()
            OleDbCom = New OleDbCommand(strSQL, OleDbCon)
            oleDbReadr = OleDbCom.ExecuteReader

            ' Each row read overwrites every label, so if several rows matched, the last row's
            ' names would remain.
            While oleDbReadr.Read

                ' OrElse stops before the string comparison when the value is DBNull.
                If oleDbReadr.Item("MainField1Name") Is System.DBNull.Value OrElse oleDbReadr.Item("MainField1Name") = "" Then
                    lblCity.Text = msstrCity
                Else
                    lblCity.Text = oleDbReadr.Item("MainField1Name")
                End If
                If oleDbReadr.Item("MainField2Name") Is System.DBNull.Value OrElse oleDbReadr.Item("MainField2Name") = "" Then
                    lblCountry.Text = msstrCountry
                Else
                    lblCountry.Text = oleDbReadr.Item("MainField2Name")
                End If

                If oleDbReadr.Item("MainField3Name") Is System.DBNull.Value OrElse oleDbReadr.Item("MainField3Name") = "" Then
                    lblPCode.Text = msstrPCode
                Else
                    lblPCode.Text = oleDbReadr.Item("MainField3Name")
                End If
                If oleDbReadr.Item("MainField4Name") Is System.DBNull.Value OrElse oleDbReadr.Item("MainField4Name") = "" Then
                    lblHome1.Text = msstrHome1
                Else
                    lblHome1.Text = oleDbReadr.Item("MainField4Name")
                End If
                If oleDbReadr.Item("MainField5Name") Is System.DBNull.Value OrElse oleDbReadr.Item("MainField5Name") = "" Then
                    lblHome2.Text = msstrHome2
                Else
                    lblHome2.Text = oleDbReadr.Item("MainField5Name")
                End If
                If oleDbReadr.Item("MainField6Name") Is System.DBNull.Value OrElse oleDbReadr.Item("MainField6Name") = "" Then
                    lblWork1.Text = msstrWork1
                Else
                    lblWork1.Text = oleDbReadr.Item("MainField6Name")
                End If
                If oleDbReadr.Item("MainField7Name") Is System.DBNull.Value OrElse oleDbReadr.Item("MainField7Name") = "" Then
                    lblWork2.Text = msstrWork2
                Else
                    lblWork2.Text = oleDbReadr.Item("MainField7Name")
                End If
                If oleDbReadr.Item("MainField8Name") Is System.DBNull.Value OrElse oleDbReadr.Item("MainField8Name") = "" Then
                    lblMobile.Text = msstrMobile
                Else
                    lblMobile.Text = oleDbReadr.Item("MainField8Name")
                End If
                If oleDbReadr.Item("MainField9Name") Is System.DBNull.Value OrElse oleDbReadr.Item("MainField9Name") = "" Then
                    lblFax.Text = msstrFax
                Else
                    lblFax.Text = oleDbReadr.Item("MainField9Name")
                End If
            End While
        Catch exp As Exception
            HandleException(exp, False)
        Finally
            If Not OleDbCom Is Nothing Then OleDbCom.Dispose()
            ' The reader is closed before its connection is closed and disposed below.
            If Not oleDbReadr Is Nothing Then oleDbReadr.Close()
            If Not OleDbCon Is Nothing Then
                If OleDbCon.State = ConnectionState.Open Then
                    OleDbCon.Close()
                    OleDbCon.Dispose()
                End If
            End If
            ' Puts the cursor back to the default whether or not reading succeeded.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
