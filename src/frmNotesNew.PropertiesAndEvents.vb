' Loads one note record into this form and keeps the form tied to its place in the main window.
' The main form must set FormMainInstance, RecordID, NewRecord, ParentGroup and ParentListItem
' before the form loads, because loading reads the record by ID and takes field labels from the
' parent item's key. Activation reselects the matching group and item in the main form's
' ButtonBar. Closing asks about unsaved changes when State is non-empty, then saves the window
' settings and the log grid layout.
Imports JanusVB = Janus.Windows.GridEX
Imports Janus.Windows.GridEX
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Drawing.Printing

Imports System.Text.RegularExpressions

Partial Public Class frmNotesNew
    Inherits System.Windows.Forms.Form


#Region "Declarations"

#End Region

#Region "Instance Methods"
    ''' <summary>
    ''' Write-only reference to the main form. It is used on load for the window title, on
    ''' activation for ButtonBar selection and on close to save the grid layout.
    ''' </summary>
    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set
    End Property
    Public Property ParentListItem() As Janus.Windows.ButtonBar.ButtonBarItem
        Get
            ParentListItem = mabrParentListItem
        End Get
        Set(ByVal Value As Janus.Windows.ButtonBar.ButtonBarItem)
            mabrParentListItem = Value
        End Set
    End Property
    Public Property ParentGroup() As Janus.Windows.ButtonBar.ButtonBarGroup
        Get
            ParentGroup = mabrParentGroup
        End Get
        Set(ByVal Value As Janus.Windows.ButtonBar.ButtonBarGroup)
            mabrParentGroup = Value
        End Set
    End Property
    ''' <summary>
    ''' Passed as the MeID parameter when DoNotes reads the References table.
    ''' </summary>
    Public Property RecordID() As Integer
        Get
            RecordID = lngRecordID
        End Get
        Set(ByVal Value As Integer)
            lngRecordID = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty value makes the Closing handler ask about pending changes before the form
    ''' closes.
    ''' </summary>
    Public Property State() As String
        Get
            State = mstrState
        End Get
        Set(ByVal Value As String)
            mstrState = Value
        End Set
    End Property

    Public Property GridEXRowIndex() As Integer
        Get
            GridEXRowIndex = lngGridEXRowIndex
        End Get
        Set(ByVal Value As Integer)
            lngGridEXRowIndex = Value
        End Set
    End Property
    Public Property ChangedByUser() As Boolean
        Get
            ChangedByUser = bChangedByUser
        End Get
        Set(ByVal Value As Boolean)
            bChangedByUser = Value
        End Set
    End Property
    ''' <summary>
    ''' When True, DoNotes skips the database read and fills default values instead.
    ''' </summary>
    Public Property NewRecord() As Boolean
        Get
            NewRecord = blnNewRecord
        End Get
        Set(ByVal Value As Boolean)
            blnNewRecord = Value
        End Set
    End Property
#End Region

#Region "Form Events"


    ''' <summary>
    ''' Labels and combos are prepared before DoNotes fills the controls. mblnFormLoaded is set only
    ''' after the record and window settings are in place.
    ''' </summary>
    Private Sub frmNotesNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddFontComboItems()
        ReadExtraFieldNames()
        ReadMainFieldNames()
        FillGridFilterCombo()
        DoNotes()
        SetWindowSettings()
        mblnFormLoaded = True
        ShowLog("ALL")
    End Sub


    Private Sub frmNotesNew_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtTitle.Focus()
        ' Make sure that when the form becomes active, the corresponding group and list item are also selected

        Try
            With (frmMainForm)

                ' Keys are compared so the main form is only changed when its selection differs
                ' from this form's owner.
                If mabrParentGroup.Key <> .ButtonBar1.SelectedGroup.Key Then
                    .ButtonBar1.SelectedGroup = mabrParentGroup
                End If

                If mabrParentListItem.Key <> .ButtonBar1.SelectedItem.Key Then
                    .ButtonBar1.SelectedItem = mabrParentListItem
                    ' The main form handles the item click with True. Me.Activate then brings this
                    ' form back to the front.
                    .OwnButtonBarItemClickEventHandler(mabrParentListItem, True)
                    Me.Activate()
                End If
            End With
        Catch ex As Exception
            ' Failures here are reported through HandleException and never thrown, including when
            ' the parent group or item is unset.
            HandleException(ex, True)
        End Try

    End Sub

    Private Sub frmNotesNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmNotesNew_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' SaveRecord is handed over as the save action. KeepOpenForChanges returns True to cancel
        ' the close.
        If mstrState <> "" Then e.Cancel = KeepOpenForChanges(AddressOf SaveRecord)
    End Sub

    Private Sub frmNotesNew_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        SaveWindowSettings()
        'Save Gridlayout
        frmMainForm.SaveGridLayout(GridLog, "GridNotLog.gxl")


    End Sub

#End Region

#Region "DoNotes"
    Private Sub DoNotes()
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        Try

            ' OleDb binds ? placeholders by position, so "@MeID" is only a label. The value bound
            ' is lngRecordID.
            Dim sSQL As String = "SELECT * FROM [References] WHERE [MeID] = ?"

            da = New OleDbDataAdapter(sSQL, gstrConString)
            da.SelectCommand.Parameters.AddWithValue("@MeID", lngRecordID)

            ' Raised while the controls are filled by code. It is cleared in Finally even if the
            ' load fails.
            mblnDoNotFireTextChange = True

            If Not blnNewRecord Then
                da.Fill(ds)
                If ds.Tables(0).Rows.Count > 0 Then

                    ' Concatenating with "" turns a DBNull column into an empty string instead of
                    ' raising an error.
                    txtTitle.Text = "" & ds.Tables(0).Rows(0).Item("Title")
                    ' A missing date shows today's date rather than leaving the picker empty.
                    If IsDBNull(ds.Tables(0).Rows(0).Item("Date")) Then
                        jccDate.Value = Today
                    Else
                        jccDate.Value = CDate(ds.Tables(0).Rows(0).Item("Date"))
                    End If
                    txtAuthor.Text = "" & ds.Tables(0).Rows(0).Item("Field 1")
                    txtISBN.Text = "" & ds.Tables(0).Rows(0).Item("Field 2")
                    txtPub.Text = "" & ds.Tables(0).Rows(0).Item("Field 3")
                    txtEdNo.Text = "" & ds.Tables(0).Rows(0).Item("Field 4")
                    txtDial_0.Text = "" & ds.Tables(0).Rows(0).Item("Phone_1")
                    txtDial_1.Text = "" & ds.Tables(0).Rows(0).Item("Phone_2")
                    txtEmail.Text = "" & ds.Tables(0).Rows(0).Item("Email")
                    txtWeb.Text = "" & ds.Tables(0).Rows(0).Item("Web")
                    ' The notes are stored either as RTF or as plain text. A value starting
                    ' "{\rtf1..." goes to Rtf, and anything else, including an empty value, goes
                    ' to Text.
                    If Microsoft.VisualBasic.Left("" & ds.Tables(0).Rows(0).Item("MoreNotes"), 5) = "{\rtf" Then
                        txtNotes.Rtf = "" & ds.Tables(0).Rows(0).Item("MoreNotes")
                    Else
                        txtNotes.Text = "" & ds.Tables(0).Rows(0).Item("MoreNotes")
                    End If

                    ReadExtraFieldData()
                    AddNumbersToDialMenu()
                    ' The title comes from the main form's current grid row, not from the row read
                    ' here.
                    Me.Text = frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns("Title"))
                End If

                da.Dispose()

            Else

                ' A new note starts with today's date and a web prefix. Buttons stay disabled
                ' because there is no saved record yet.
                jccDate.Value = Today
                txtWeb.Text = "http://"
                Me.Text = "New Note"
                DisableButtons()
            End If


        Catch ex As Exception
            HandleException(ex, True)

        Finally
            mblnDoNotFireTextChange = False
            ' Runs on every path, so both the data set and the adapter are released.
            If Not ds Is Nothing Then ds.Dispose()
            If Not da Is Nothing Then da.Dispose()


        End Try

    End Sub
#End Region

#Region "ReadMainFieldNames"
    Private Sub ReadMainFieldNames()
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        ' The group ID is everything from the fifth character of the item key onward, so a key
        ' "abcd42" gives 42. CInt runs outside the Try, so a non-numeric remainder raises to the
        ' caller.
        Dim lngGroupID As Integer = CInt(Mid(mabrParentListItem.Key, 5))

        ' For zero or negative IDs the labels keep their existing text.
        If lngGroupID <= 0 Then Exit Sub

        Dim dr As OleDbDataReader

        Try
            Dim sSQL As String = "SELECT * FROM [IntGroupItem] WHERE [MeID] = ?"

            cnn = New OleDbConnection(gstrConString)
            cnn.Open()
            cmd = New OleDbCommand(sSQL, cnn)
            cmd.Parameters.AddWithValue("@MeID", lngGroupID)
            dr = cmd.ExecuteReader()

            ' Each row overwrites the labels, so if several rows match, the last one wins. A null
            ' or empty name falls back to a generic label, such as "Field 1" or "Tel 1" for the
            ' phone fields.
            While dr.Read()
                If dr("MainField1Name") Is DBNull.Value OrElse dr("MainField1Name") = "" Then
                    lblFld1.Text = "Field 1"
                Else
                    lblFld1.Text = dr("MainField1Name")
                End If
                If dr("MainField2Name") Is DBNull.Value OrElse dr("MainField2Name") = "" Then
                    lblFld2.Text = "Field 2"
                Else
                    lblFld2.Text = dr("MainField2Name")
                End If
                If dr("MainField3Name") Is DBNull.Value OrElse dr("MainField3Name") = "" Then
                    lblFld3.Text = "Field 3"
                Else
                    lblFld3.Text = dr("MainField3Name")
                End If
                If dr("MainField4Name") Is DBNull.Value OrElse dr("MainField4Name") = "" Then
                    lblFld4.Text = "Field 4"
                Else
                    lblFld4.Text = dr("MainField4Name")
                End If
                If dr("MainField5Name") Is DBNull.Value OrElse dr("MainField5Name") = "" Then
                    lblTel1.Text = "Tel 1"
                Else
                    lblTel1.Text = dr("MainField5Name")
                End If
                If dr("MainField6Name") Is DBNull.Value OrElse dr("MainField6Name") = "" Then
                    lblTel2.Text = "Tel 2"
                Else
                    lblTel2.Text = dr("MainField6Name")
                End If
            End While

        Catch ex As Exception
            HandleException(ex, False)

        Finally
            ' The reader is closed whether or not it was fully read. The connection is closed and
            ' disposed only if it is open, and the cursor is reset on every path.
            If Not cmd Is Nothing Then cmd.Dispose()
            If Not dr Is Nothing Then dr.Close()
            If Not cnn Is Nothing AndAlso cnn.State = ConnectionState.Open Then
                cnn.Close()
                cnn.Dispose()
            End If
            Me.Cursor = Cursors.Default

        End Try

    End Sub
#End Region

End Class
