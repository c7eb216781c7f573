' Lets the user rename the main field labels stored on one IntGroupItem record, found by its MeID,
' for either an address book or a notebook. The caller must set the write-only properties before
' the form loads. Load reads the book type, display name and record ID to lay out the form, then
' calls LoadFieldData to fill the text boxes from the database. btnSave_Click writes the trimmed
' names back with a positional-parameter UPDATE and puts the mode's default name in place of any
' blank box. Address books use nine fields and notebooks use six.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Public Class frmDefineMainFieldNames

    ' =========================================================================================
    ' File:        frmDefineMainFieldNames.VB
    '
    ' What it does: This form lets the user change main field names.
    ' =========================================================================================


    Dim frmMainForm As frmMainNew
    ''' <summary>
    ''' Record key used in the SELECT in LoadFieldData and in the WHERE clause of the UPDATE in
    ''' btnSave_Click; it is set through IntGroupItemID.
    ''' </summary>
    Dim mIntIntGroupItemID As Integer
    Dim mstrAddBookNotebookName As String
    ''' <summary>
    ''' Chooses between the nine-field address-book layout and defaults and the six-field notebook
    ''' ones; it starts as False, so a form whose caller never sets it behaves as a notebook.
    ''' </summary>
    Dim mblnIsAnAddressBook As Boolean
    ''' <summary>
    ''' Set by LoadFieldData according to whether the SELECT returned a row for the current ID.
    ''' </summary>
    Dim mblnNewRecord As Boolean


    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            frmMainForm = Value
        End Set
    End Property

    ''' <summary>
    ''' The value is a Long but is stored in an Integer field; with Option Strict Off the narrowing
    ''' is implicit, and a value outside the Integer range raises an OverflowException on
    ''' assignment.
    ''' </summary>
    Public WriteOnly Property IntGroupItemID() As Long
        Set(ByVal Value As Long)
            mIntIntGroupItemID = Value
        End Set
    End Property

    Public WriteOnly Property AddBookNotebookName() As String
        Set(ByVal Value As String)
            mstrAddBookNotebookName = Value
        End Set
    End Property

    Public WriteOnly Property IsAnAddressBook() As Boolean
        Set(ByVal Value As Boolean)
            mblnIsAnAddressBook = Value
        End Set
    End Property

    Private Sub frmDefineMainFieldNames_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Define Main Field Names"

        ' In notebook mode, fields 5 and 6 are labelled as telephones and fields 7 to 9 and their
        ' number labels are hidden; the group box, buttons and form are then shrunk so the empty
        ' space goes away. The address-book layout is the designer layout left unchanged.
        If mblnIsAnAddressBook = False Then ' this is a notebook
            lblFld1.Text = "(Field 1)"
            lblFld2.Text = "(Field 2)"
            lblFld3.Text = "(Field 3)"
            lblFld4.Text = "(Field 4)"
            lblFld5.Text = "(Tel 1)"
            lblFld6.Text = "(Tel 2)"
            lblFld7.Text = ""
            lblFld8.Text = ""
            lblFld9.Text = ""

            txtFld7.Visible = False
            txtFld8.Visible = False
            txtFld9.Visible = False

            lblNumber7.Visible = False
            lblNumber8.Visible = False
            lblNumber9.Visible = False

            GroupBox1.Height = 259

            ' The buttons move up by 100 and the form shrinks by 98, which keeps the buttons at
            ' the same distance from the form's new bottom edge within two pixels.
            btnHelp.Top = (btnHelp.Top) - 100
            btnSave.Top = (btnSave.Top) - 100
            btnCancel.Top = (btnCancel.Top) - 100

            Me.Height = (Me.Height) - 98

        End If

        lblCaption.Text = "Change Field Names for '" & mstrAddBookNotebookName & "'"

        ' Runs after the layout changes and uses the same mode flag to pick which default names
        ' fill blank fields.
        LoadFieldData()

    End Sub

    ' =========================================================================================
    'Name: LoadFieldData
    '
    'Purpose:   look up field name data
    '
    'receives: n/a
    '
    'returns: n/a
    ' =========================================================================================
    Private Sub LoadFieldData()

        Dim daMain As OleDbDataAdapter
        Dim dsMain As New DataSet
        Dim cmdMain As OleDbCommand
        Dim SQL As String
        Dim Cn As OleDbConnection
        Dim rowTemp1 As DataRow

        Cn = New OleDbConnection(gstrConString)

        Try

            ' The DataAdapter is built from the connection string, so Fill opens and closes its
            ' own connection; the results land in a disconnected DataSet.
            SQL = "SELECT * FROM [IntGroupItem] WHERE [MeID] = " & mIntIntGroupItemID
            daMain = New OleDbDataAdapter(SQL, gstrConString)
            daMain.Fill(dsMain)

            ' Zero rows means no names are stored yet for this ID.
            If dsMain.Tables(0).Rows.Count <= 0 Then ' there is no record
                mblnNewRecord = True
            Else
                mblnNewRecord = False
            End If

            ' A missing record gets a detached new row so the same lookup code below can run on
            ' it; its columns hold DBNull, so every box gets its default name.
            If mblnNewRecord = True Then
                rowTemp1 = dsMain.Tables(0).NewRow()
            Else
                rowTemp1 = dsMain.Tables(0).Rows(0)
            End If

            If mblnIsAnAddressBook = True Then

                ' OrElse short-circuits, so a DBNull value is never compared with a string; under
                ' Option Strict Off the comparison is late-bound. For example, a stored
                ' MainField1Name that is NULL or "" shows "City/State".
                If rowTemp1("MainField1Name") Is System.DBNull.Value OrElse rowTemp1("MainField1Name") = "" Then
                    txtFld1.Text = "City/State"
                Else
                    txtFld1.Text = rowTemp1("MainField1Name")
                End If

                If rowTemp1("MainField2Name") Is System.DBNull.Value OrElse rowTemp1("MainField2Name") = "" Then
                    txtFld2.Text = "Country"
                Else
                    txtFld2.Text = rowTemp1("MainField2Name")
                End If

                If rowTemp1("MainField3Name") Is System.DBNull.Value OrElse rowTemp1("MainField3Name") = "" Then
                    txtFld3.Text = "Post Code/Zip"
                Else
                    txtFld3.Text = rowTemp1("MainField3Name")
                End If

                If rowTemp1("MainField4Name") Is System.DBNull.Value OrElse rowTemp1("MainField4Name") = "" Then
                    txtFld4.Text = "Tel Home 1"
                Else
                    txtFld4.Text = rowTemp1("MainField4Name")
                End If

                If rowTemp1("MainField5Name") Is System.DBNull.Value OrElse rowTemp1("MainField5Name") = "" Then
                    txtFld5.Text = "Tel Home 2"
                Else
                    txtFld5.Text = rowTemp1("MainField5Name")
                End If

                If rowTemp1("MainField6Name") Is System.DBNull.Value OrElse rowTemp1("MainField6Name") = "" Then
                    txtFld6.Text = "Tel Work 1"
                Else
                    txtFld6.Text = rowTemp1("MainField6Name")
                End If

                If rowTemp1("MainField7Name") Is System.DBNull.Value OrElse rowTemp1("MainField7Name") = "" Then
                    txtFld7.Text = "Tel Work 2"
                Else
                    txtFld7.Text = rowTemp1("MainField7Name")
                End If

                If rowTemp1("MainField8Name") Is System.DBNull.Value OrElse rowTemp1("MainField8Name") = "" Then
                    txtFld8.Text = "Mobile"
                Else
                    txtFld8.Text = rowTemp1("MainField8Name")
                End If

                If rowTemp1("MainField9Name") Is System.DBNull.Value OrElse rowTemp1("MainField9Name") = "" Then
                    txtFld9.Text = "Fax"
                Else
                    txtFld9.Text = rowTemp1("MainField9Name")
                End If

            Else ' this is a notebook

                ' The notebook defaults differ from the address-book ones and match those in
                ' btnSave_Click, so a box left at its default saves the same text it showed.
                If rowTemp1("MainField1Name") Is System.DBNull.Value OrElse rowTemp1("MainField1Name") = "" Then
                    txtFld1.Text = "Field 1"
                Else
                    txtFld1.Text = rowTemp1("MainField1Name")
                End If

                If rowTemp1("MainField2Name") Is System.DBNull.Value OrElse rowTemp1("MainField2Name") = "" Then
                    txtFld2.Text = "Field 2"
                Else
                    txtFld2.Text = rowTemp1("MainField2Name")
                End If

                If rowTemp1("MainField3Name") Is System.DBNull.Value OrElse rowTemp1("MainField3Name") = "" Then
                    txtFld3.Text = "Field 3"
                Else
                    txtFld3.Text = rowTemp1("MainField3Name")
                End If

                If rowTemp1("MainField4Name") Is System.DBNull.Value OrElse rowTemp1("MainField4Name") = "" Then
                    txtFld4.Text = "Field 4"
                Else
                    txtFld4.Text = rowTemp1("MainField4Name")
                End If

                If rowTemp1("MainField5Name") Is System.DBNull.Value OrElse rowTemp1("MainField5Name") = "" Then
                    txtFld5.Text = "Tel 1"
                Else
                    txtFld5.Text = rowTemp1("MainField5Name")
                End If

                If rowTemp1("MainField6Name") Is System.DBNull.Value OrElse rowTemp1("MainField6Name") = "" Then
                    txtFld6.Text = "Tel 2"
                Else
                    txtFld6.Text = rowTemp1("MainField6Name")
                End If

                ' Only six names apply to notebooks, so the last three boxes are disabled here as
                ' well as hidden by Load.
                txtFld7.Enabled = False
                txtFld8.Enabled = False
                txtFld9.Enabled = False

            End If

        Catch ex As Exception
            ' On failure the error goes to HandleException, and the boxes keep whatever values
            ' were filled before the exception.
            HandleException(ex, True)
        Finally

            If cmdMain Is Nothing = False Then
                cmdMain.Dispose()
            End If


            ' The connection is closed and disposed only if it is open at this point.
            If Not Cn Is Nothing Then
                If Cn.State = ConnectionState.Open Then
                    Cn.Close()
                    Cn.Dispose()
                End If
            End If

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
        Dim Cn As OleDbConnection
        Dim cmdMain As OleDbCommand
        Dim blnGoAheadAndSave As Boolean

        If SomethingEntered() = False Then
        End If

        Cn = New OleDbConnection(gstrConString)

        Try

            ' An explicit Open is needed here because ExecuteNonQuery, unlike DataAdapter.Fill,
            ' does not open the connection itself.
            Cn.Open()

            cmdMain = New OleDbCommand()
            cmdMain.Connection = Cn

            ' OleDb binds "?" placeholders by position, not by parameter name, so the AddWithValue
            ' calls must stay in the same order as the columns in the SET clause.
            If mblnIsAnAddressBook = True Then
                SQL = "UPDATE [IntGroupItem] SET [MainField1Name] = ?, [MainField2Name] = ?, [MainField3Name] = ?, " & _
                "[MainField4Name] = ?, [MainField5Name] = ?, [MainField6Name] = ?, "

                SQL = SQL & "[MainField7Name] = ?, [MainField8Name] = ?, [MainField9Name] = ? "

                ' Each box is trimmed, and a blank result is replaced by the mode's default. For
                ' example, "  " in box 1 saves "City/State", and " Suburb " saves "Suburb". A
                ' blank box therefore never stores an empty string.
                cmdMain.Parameters.AddWithValue("@MainField1Name", IIf(Trim(txtFld1.Text) <> "", Trim(txtFld1.Text), "City/State"))
                cmdMain.Parameters.AddWithValue("@MainField2Name", IIf(Trim(txtFld2.Text) <> "", Trim(txtFld2.Text), "Country"))
                cmdMain.Parameters.AddWithValue("@MainField3Name", IIf(Trim(txtFld3.Text) <> "", Trim(txtFld3.Text), "Post Code/Zip"))
                cmdMain.Parameters.AddWithValue("@MainField4Name", IIf(Trim(txtFld4.Text) <> "", Trim(txtFld4.Text), "Tel Home 1"))
                cmdMain.Parameters.AddWithValue("@MainField5Name", IIf(Trim(txtFld5.Text) <> "", Trim(txtFld5.Text), "Tel Home 2"))
                cmdMain.Parameters.AddWithValue("@MainField6Name", IIf(Trim(txtFld6.Text) <> "", Trim(txtFld6.Text), "Tel Work 1"))
                cmdMain.Parameters.AddWithValue("@MainField7Name", IIf(Trim(txtFld7.Text) <> "", Trim(txtFld7.Text), "Tel Work 2"))
                cmdMain.Parameters.AddWithValue("@MainField8Name", IIf(Trim(txtFld8.Text) <> "", Trim(txtFld8.Text), "Mobile"))
                cmdMain.Parameters.AddWithValue("@MainField9Name", IIf(Trim(txtFld9.Text) <> "", Trim(txtFld9.Text), "Fax"))
            Else ' this is a notebook
                ' The notebook UPDATE sets only columns 1 to 6, so MainField7Name to
                ' MainField9Name keep their stored values.
                SQL = "UPDATE [IntGroupItem] SET [MainField1Name] = ?, [MainField2Name] = ?, [MainField3Name] = ?, " & _
                "[MainField4Name] = ?, [MainField5Name] = ?, [MainField6Name] = ? "

                ' Blank notebook boxes fall back to the same defaults LoadFieldData shows; for
                ' example, a blank box 5 saves "Tel 1".
                cmdMain.Parameters.AddWithValue("@MainField1Name", IIf(Trim(txtFld1.Text) <> "", Trim(txtFld1.Text), "Field 1"))
                cmdMain.Parameters.AddWithValue("@MainField2Name", IIf(Trim(txtFld2.Text) <> "", Trim(txtFld2.Text), "Field 2"))
                cmdMain.Parameters.AddWithValue("@MainField3Name", IIf(Trim(txtFld3.Text) <> "", Trim(txtFld3.Text), "Field 3"))
                cmdMain.Parameters.AddWithValue("@MainField4Name", IIf(Trim(txtFld4.Text) <> "", Trim(txtFld4.Text), "Field 4"))
                cmdMain.Parameters.AddWithValue("@MainField5Name", IIf(Trim(txtFld5.Text) <> "", Trim(txtFld5.Text), "Tel 1"))
                cmdMain.Parameters.AddWithValue("@MainField6Name", IIf(Trim(txtFld6.Text) <> "", Trim(txtFld6.Text), "Tel 2"))
            End If

            ' The trailing space at the end of the SET clause separates it from WHERE; the ID is
            ' an Integer, so it is appended as a plain number.
            SQL = SQL & "WHERE [MeID] = " & mIntIntGroupItemID

            cmdMain.CommandText = SQL
            cmdMain.ExecuteNonQuery()

            ' The form closes only after ExecuteNonQuery returns without an exception.
            Me.Close()

        Catch ex As Exception
            ' If the open or the update fails, the exception skips Me.Close, so the form stays
            ' open with the user's entries in place for another try.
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
    'Name: SomethingEntered
    '
    'Purpose:   return false if nothing was entered in the control values else return true.
    '
    'receives: n/a
    '
    'returns: True if something was entered
    ' =========================================================================================
    Private Function SomethingEntered() As Boolean

        ' Checks boxes 1 to 9 in order and returns True at the first box that is not blank after
        ' trimming. If every box is blank, the preset False is returned. Boxes 7 to 9 are checked
        ' even when Load has hidden them.
        SomethingEntered = False

        If Trim(txtFld1.Text) <> "" Then
            Return True
        End If
        If Trim(txtFld2.Text) <> "" Then
            Return True
        End If
        If Trim(txtFld3.Text) <> "" Then
            Return True
        End If
        If Trim(txtFld4.Text) <> "" Then
            Return True
        End If
        If Trim(txtFld5.Text) <> "" Then
            Return True
        End If
        If Trim(txtFld6.Text) <> "" Then
            Return True
        End If
        If Trim(txtFld7.Text) <> "" Then
            Return True
        End If
        If Trim(txtFld8.Text) <> "" Then
            Return True
        End If
        If Trim(txtFld9.Text) <> "" Then
            Return True
        End If

    End Function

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
        ' Opens the help file whose path is gstrPath joined with HelpProvider1's namespace, at its
        ' keyword index positioned on "change field names".
        Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "change field names")
    End Sub
End Class
