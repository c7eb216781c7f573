Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Data.OleDb
''' <summary>
''' Lets the user set up the ten extra fields of one address book or notebook: a name, a type
''' (text, phone or date) and an alignment for each, stored in the book's ExtraFieldMetaData row.
''' The contact and note windows show the names on their extra-fields tab, and the main window
''' lists phone-type fields in its Dial menu.
''' </summary>
Public Class frmSetupExtraFields

    ' =========================================================================================
    ' File:        frmSetupExtraFields.VB
    '
    ' What it does: This form lets the user set up the extra fields of a book.
    ' =========================================================================================


    Dim mIntIntGroupItemID As Integer
    Dim mstrBookName As String
    Dim mblnNewRecord As Boolean

    ' The controls of the ten rows: field N is item N - 1.
    Dim mtxtNames() As TextBox
    Dim mcboTypes() As ComboBox
    Dim mcboAligns() As ComboBox

    ' The codes stored for the entries of the type and alignment lists, in the order of the
    ' entries. The readers compare them case-sensitively, so they stay upper case.
    Dim mstrTypeCodes() As String = {"T", "P", "D"}
    Dim mstrAlignCodes() As String = {"L", "R"}


    Public Sub New()
        MyBase.New()

        InitializeComponent()

        mtxtNames = New TextBox() {txtName1, txtName2, txtName3, txtName4, txtName5, _
            txtName6, txtName7, txtName8, txtName9, txtName10}
        mcboTypes = New ComboBox() {cboType1, cboType2, cboType3, cboType4, cboType5, _
            cboType6, cboType7, cboType8, cboType9, cboType10}
        mcboAligns = New ComboBox() {cboAlign1, cboAlign2, cboAlign3, cboAlign4, cboAlign5, _
            cboAlign6, cboAlign7, cboAlign8, cboAlign9, cboAlign10}
    End Sub

    ''' <summary>
    ''' These setters are write-only and must be called before the form is shown, because Load reads
    ''' the values they store.
    ''' </summary>
    Public WriteOnly Property IntGroupItemID() As Long
        Set(ByVal Value As Long)
            mIntIntGroupItemID = Value
        End Set
    End Property

    Public WriteOnly Property BookName() As String
        Set(ByVal Value As String)
            mstrBookName = Value
        End Set
    End Property

    Private Sub frmSetupExtraFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' The book name is shown inside single quotes.
        lblCaption.Text = "Extra Fields for '" & mstrBookName & "'"

        ' A field the book has not set up yet is a left-aligned text field.
        For i = 0 To 9
            mcboTypes(i).SelectedIndex = 0
            mcboAligns(i).SelectedIndex = 0
        Next

        LoadFieldData()

    End Sub

    ' =========================================================================================
    'Name: LoadFieldData
    '
    'Purpose:   look up the extra field definitions of the book
    '
    'receives: n/a
    '
    'returns: n/a
    ' =========================================================================================
    Private Sub LoadFieldData()

        Dim daMain As OleDbDataAdapter
        Dim dsMain As New DataSet
        Dim rowTemp1 As DataRow
        Dim intIndex As Integer
        Dim i As Integer

        Try

            daMain = New OleDbDataAdapter("SELECT * FROM [ExtraFieldMetaData] WHERE [IntGroupItemID] = ?", gstrConString)
            daMain.SelectCommand.Parameters.AddWithValue("@IntGroupItemID", mIntIntGroupItemID)
            daMain.Fill(dsMain)

            ' A book without a row gets one when it is saved. Only the first row is used, as the
            ' readers do.
            If dsMain.Tables(0).Rows.Count <= 0 Then ' there is no record
                mblnNewRecord = True
                Exit Sub
            End If

            mblnNewRecord = False
            rowTemp1 = dsMain.Tables(0).Rows(0)

            For i = 1 To 10
                ' Concatenating with an empty string turns a null into an empty name.
                mtxtNames(i - 1).Text = "" & rowTemp1("NameField" & i)

                ' An unknown code leaves the list at its first entry.
                intIndex = Array.IndexOf(mstrTypeCodes, "" & rowTemp1("TypeField" & i))
                If intIndex >= 0 Then mcboTypes(i - 1).SelectedIndex = intIndex

                intIndex = Array.IndexOf(mstrAlignCodes, "" & rowTemp1("AlignField" & i))
                If intIndex >= 0 Then mcboAligns(i - 1).SelectedIndex = intIndex
            Next

        Catch ex As Exception
            HandleException(ex, True)
        Finally

            If dsMain Is Nothing = False Then
                dsMain.Dispose()
            End If

            If daMain Is Nothing = False Then
                daMain.Dispose()
            End If

        End Try
    End Sub

    ' =========================================================================================
    'Name: btnSave_Click
    '
    'Purpose:   Save record 
    '
    'receives: n/a
    '
    'returns: n/a
    ' =========================================================================================
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim SQL As String
        Dim strColumns As String = ""
        Dim strValues As String = ""
        Dim Cn As OleDbConnection
        Dim cmdMain As OleDbCommand
        Dim i As Integer

        Cn = New OleDbConnection(gstrConString)

        Try

            Cn.Open()

            cmdMain = New OleDbCommand()
            cmdMain.Connection = Cn

            ' OleDb binds "?" markers by position, so the parameters are added in the order of the
            ' columns, with the book's id last in both the INSERT and the UPDATE.
            For i = 1 To 10
                If mblnNewRecord = True Then
                    strColumns = strColumns & "[NameField" & i & "], [TypeField" & i & "], [AlignField" & i & "], "
                    strValues = strValues & "?, ?, ?, "
                Else
                    strColumns = strColumns & "[NameField" & i & "] = ?, [TypeField" & i & "] = ?, [AlignField" & i & "] = ?, "
                End If

                ' An unused field is stored with an empty name, not a null, because the readers
                ' assign the names straight to labels.
                cmdMain.Parameters.AddWithValue("@NameField" & i, Trim(mtxtNames(i - 1).Text))
                cmdMain.Parameters.AddWithValue("@TypeField" & i, mstrTypeCodes(mcboTypes(i - 1).SelectedIndex))
                cmdMain.Parameters.AddWithValue("@AlignField" & i, mstrAlignCodes(mcboAligns(i - 1).SelectedIndex))
            Next
            cmdMain.Parameters.AddWithValue("@IntGroupItemID", mIntIntGroupItemID)

            If mblnNewRecord = True Then
                SQL = "INSERT INTO [ExtraFieldMetaData] (" & strColumns & "[IntGroupItemID]) VALUES (" & strValues & "?)"
            Else
                ' The last ", " of the SET list is cut off before the WHERE clause.
                SQL = "UPDATE [ExtraFieldMetaData] SET " & Strings.Left(strColumns, Len(strColumns) - 2) & " WHERE [IntGroupItemID] = ?"
            End If

            cmdMain.CommandText = SQL
            cmdMain.ExecuteNonQuery()

            ' The dialog closes only after the save succeeds. After an exception it stays open with
            ' the user's entries intact.
            Me.Close()

        Catch ex As Exception
            HandleException(ex, True)
        Finally

            If Not Cn Is Nothing Then
                If Cn.State = ConnectionState.Open Then
                    Cn.Close()
                    Cn.Dispose()
                End If
            End If

            If cmdMain Is Nothing = False Then
                cmdMain.Dispose()
            End If

        End Try

    End Sub

    ' =========================================================================================
    'Name: btnHelp_Click
    '
    'Purpose:   Handles help button clicking
    '
    'receives: n/a
    '
    'returns: n/a
    ' =========================================================================================
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "custom fields")
    End Sub
End Class
