' Builds the CMenuDial context menu of phone numbers for the record selected in GridEX1 and opens
' a call form for the number the user picks. FillTelephoneNumbersMenu reads the fixed phone
' columns, then the extra fields whose metadata type is "P". It uses strDisplayedGroup to choose
' between the References and Addresses tables. Each menu item's text has the form "Label:
' number", and the click handlers pass that text to DialNumber. DialNumber parses that text and
' also reads every current item of CMenuDial, so the menu must be filled before any handler runs.
Option Strict Off
Option Explicit On

Partial Public Class frmMainNew
	Inherits System.Windows.Forms.Form
	
	
	
    Public Sub FillTelephoneNumbersMenu()
        Dim com As OleDb.OleDbCommand
        Dim conn As OleDb.OleDbConnection
        Dim dr As OleDb.OleDbDataReader

        Dim str As String
        Dim colFlname As Collection
        Dim colTypes As Collection
        Try

            ' Clearing the menu first means that an empty grid, or a record with no numbers,
            ' leaves no entries from the previously selected row.
            CMenuDial.MenuItems.Clear()
            ' An empty grid has no current row to read, so the method exits here; the Finally
            ' block still runs, with every object still Nothing.
            If GridEX1.RowCount = 0 Then
                Exit Sub
            End If
            'get data from References table for selected record and

            If strDisplayedGroup = "NotesGroup" Then
                ' The value in grid column index 6 is matched against MeID. The notes group reads
                ' the two phone columns from References, and every other group reads the five
                ' phone columns from Addresses.
                str = "SELECT [Phone_1], [Phone_2] FROM [References] WHERE [MeID] = " & CInt(GridEX1.GetValue(GridEX1.RootTable.Columns(6)))

            Else
                str = "SELECT [Phone Home], [Phone_Home_1], [Phone 1], [Phone 2], [Mobile] FROM [Addresses] WHERE [MeID] = " & CInt(GridEX1.GetValue(GridEX1.RootTable.Columns(6)))


            End If
            'Open DB
            conn = New OleDb.OleDbConnection(gstrConString)
            conn.Open()

            'Execute code 
            com = New OleDb.OleDbCommand(str, conn)
            ' The first reader holds only the columns of the chosen table, so only the loop that
            ' matches that table may read it.
            dr = com.ExecuteReader

            With Me.CMenuDial

                If strDisplayedGroup = "NotesGroup" Then

                    While dr.Read

                        ' Concatenating with "" turns a DBNull into an empty string, so both null
                        ' and blank numbers are skipped. The two spaces after the colon are the
                        ' separator that DialNumber splits on.
                        If Trim("" & dr.Item("Phone_1")) <> "" Then
                            .MenuItems.Add("Phone 1:  " & dr.Item("Phone_1"), AddressOf mnuWork_1_Click)
                        End If
                        If Trim("" & dr.Item("Phone_2")) <> "" Then
                            .MenuItems.Add("Phone 2:  " & dr.Item("Phone_2"), AddressOf mnuWork_2_Click)
                        End If

                    End While

                    ' Jumps past the Addresses loop, whose column names do not exist in the
                    ' References reader.
                    GoTo SkipAdresses

                End If

                While dr.Read


                    If Trim("" & dr.Item("Phone Home")) <> "" Then
                        .MenuItems.Add("Home 1:  " & dr.Item("Phone Home"), AddressOf mnuHome_1_Click)
                    End If


                    If Trim("" & dr.Item("Phone_Home_1")) <> "" Then
                        .MenuItems.Add("Home 2:  " & dr.Item("Phone_Home_1"), AddressOf mnuHome_2_Click)
                    End If


                    If Trim("" & dr.Item("Phone 1")) <> "" Then
                        .MenuItems.Add("Work 1:  " & dr.Item("Phone 1"), AddressOf mnuWork_1_Click)
                    End If


                    If Trim("" & dr.Item("Phone 2")) <> "" Then
                        .MenuItems.Add("Work 2:  " & dr.Item("Phone 2"), AddressOf mnuWork_2_Click)
                    End If


                    If Trim("" & dr.Item("Mobile")) <> "" Then
                        .MenuItems.Add("Mobile:  " & dr.Item("Mobile"), AddressOf mnuMobile_Click)
                    End If

                End While

SkipAdresses:
                ' The reader and command are released before the next command runs on the same
                ' connection, because OleDb does not allow a second reader while one is still
                ' open.
                If Not dr Is Nothing Then dr.Close()

                If (Not com Is Nothing) Then com.Dispose()



                'get data from ExtraFieldMetaData
                str = "SELECT * FROM [ExtraFieldMetaData] WHERE [IntGroupItemID] = " & CInt(Mid$(abrListItem.Key, 5))

                com = New OleDb.OleDbCommand(str, conn)
                dr = com.ExecuteReader


                ' Each collection is 1-based, so Item(n) lines up with the column NameFieldn or
                ' TypeFieldn, and later with Fieldn.
                colFlname = New Collection
                colTypes = New Collection


                'Read data into collection
                While dr.Read
                    colFlname.Add(dr.Item("NameField1"))
                    colFlname.Add(dr.Item("NameField2"))
                    colFlname.Add(dr.Item("NameField3"))
                    colFlname.Add(dr.Item("NameField4"))
                    colFlname.Add(dr.Item("NameField5"))
                    colFlname.Add(dr.Item("NameField6"))
                    colFlname.Add(dr.Item("NameField7"))
                    colFlname.Add(dr.Item("NameField8"))
                    colFlname.Add(dr.Item("NameField9"))
                    colFlname.Add(dr.Item("NameField10"))
                    colTypes.Add(dr.Item("TypeField1"))
                    colTypes.Add(dr.Item("TypeField2"))
                    colTypes.Add(dr.Item("TypeField3"))
                    colTypes.Add(dr.Item("TypeField4"))
                    colTypes.Add(dr.Item("TypeField5"))
                    colTypes.Add(dr.Item("TypeField6"))
                    colTypes.Add(dr.Item("TypeField7"))
                    colTypes.Add(dr.Item("TypeField8"))
                    colTypes.Add(dr.Item("TypeField9"))
                    colTypes.Add(dr.Item("TypeField10"))
                    ' Only the first metadata row is used; the later rows are ignored.
                    Exit While
                End While

                If strDisplayedGroup = "NotesGroup" Then
                    str = "SELECT * FROM [ExtraFieldsReferences] WHERE [ReferencesID] = " & CInt(GridEX1.GetValue(GridEX1.RootTable.Columns(6)))
                Else
                    str = "SELECT * FROM [ExtraFieldsAddresses] WHERE [AddressesID] = " & CInt(GridEX1.GetValue(GridEX1.RootTable.Columns(6)))
                End If

                If Not dr Is Nothing Then dr.Close()

                If (Not com Is Nothing) Then com.Dispose()

                'Add data to contextmenu
                com = New OleDb.OleDbCommand(str, conn)
                dr = com.ExecuteReader
                ' Only the first extra-fields row is read, because of the Exit While at the end of
                ' the loop. If the metadata query returned no row, colTypes is empty, so reading
                ' Item(1) raises an error that the Catch passes to HandleException.
                While dr.Read

                    ' The `And` operator evaluates both sides, so the type code is checked even
                    ' when the field is blank. A field is shown only when its type is "P", and its
                    ' menu label is the configured field name.
                    If Not (Trim("" & dr.Item("Field1")) = "") And colTypes.Item(1) = "P" Then

                        .MenuItems.Add(colFlname.Item(1) & ":  " & dr.Item("Field1"), AddressOf mnutxtExFld1_Click)
                    End If


                    If Not (Trim("" & dr.Item("Field2")) = "") And colTypes.Item(2) = "P" Then

                        .MenuItems.Add(colFlname.Item(2) & ":  " & dr.Item("Field2"), AddressOf mnutxtExFld2_Click)

                    End If

                    If Not (Trim("" & dr.Item("Field3")) = "") And colTypes.Item(3) = "P" Then

                        .MenuItems.Add(colFlname.Item(3) & ":  " & dr.Item("Field3"), AddressOf mnutxtExFld3_Click)

                    End If

                    If Not (Trim("" & dr.Item("Field4")) = "") And colTypes.Item(4) = "P" Then

                        .MenuItems.Add(colFlname.Item(4) & ":  " & dr.Item("Field4"), AddressOf mnutxtExFld4_Click)

                    End If

                    If Not (Trim("" & dr.Item("Field5")) = "") And colTypes.Item(5) = "P" Then

                        .MenuItems.Add(colFlname.Item(5) & ":  " & dr.Item("Field5"), AddressOf mnutxtExFld5_Click)

                    End If

                    If Not (Trim("" & dr.Item("Field6")) = "") And colTypes.Item(6) = "P" Then

                        .MenuItems.Add(colFlname.Item(6) & ":  " & dr.Item("Field6"), AddressOf mnutxtExFld6_Click)

                    End If

                    If Not (Trim("" & dr.Item("Field7")) = "") And colTypes.Item(7) = "P" Then

                        .MenuItems.Add(colFlname.Item(7) & ":  " & dr.Item("Field7"), AddressOf mnutxtExFld7_Click)

                    End If

                    If Not (Trim("" & dr.Item("Field8")) = "") And colTypes.Item(8) = "P" Then

                        .MenuItems.Add(colFlname.Item(8) & ":  " & dr.Item("Field8"), AddressOf mnutxtExFld8_Click)

                    End If


                    If Not (Trim("" & dr.Item("Field9")) = "") And colTypes.Item(9) = "P" Then

                        .MenuItems.Add(colFlname.Item(9) & ":  " & dr.Item("Field9"), AddressOf mnutxtExFld9_Click)

                    End If

                    If Not (Trim("" & dr.Item("Field10")) = "") And colTypes.Item(10) = "P" Then

                        .MenuItems.Add(colFlname.Item(10) & ":  " & dr.Item("Field10"), AddressOf mnutxtExFld10_Click)

                    End If

                    Exit While

                End While
            End With


        Catch ex As Exception
            ' Errors are reported through HandleException instead of being rethrown, so the menu
            ' keeps whatever items were added before the failure.
            HandleException(ex, False)
        Finally
            If (Not dr Is Nothing) Then dr.Close()

            If (Not com Is Nothing) Then com.Dispose()

            If (Not conn Is Nothing) Then

                ' The connection is closed and disposed only when it is still open.
                If conn.State = ConnectionState.Open Then
                    conn.Close()

                    conn.Dispose()
                End If
            End If
        End Try
    End Sub
	
	
	Protected Sub mnuHome_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Option Strict Off allows sender.text to be late-bound, which yields the full "Label:
        ' number" text of the clicked item.
        DialNumber("CallHome1", sender.text)
    End Sub
	
	Protected Sub mnuHome_2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallHome2", sender.text)
    End Sub
	
	Protected Sub mnuWork_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallWork1", sender.text)
    End Sub
	
	Protected Sub mnuWork_2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallWork2", sender.text)
    End Sub
	
	Protected Sub mnuMobile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallMobile", sender.text)
    End Sub
	
	Protected Sub mnutxtExFld1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Every extra field passes the same "CallPhone" kind, whichever field was clicked.
        DialNumber("CallPhone", sender.text)
    End Sub
	
	Protected Sub mnutxtExFld2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallPhone", sender.text)
    End Sub
	
	Protected Sub mnutxtExFld3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallPhone", sender.text)
    End Sub
	
	
	Protected Sub mnutxtExFld4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallPhone", sender.text)
    End Sub
	
	
	Protected Sub mnutxtExFld5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallPhone", sender.text)
    End Sub
	
	
	Protected Sub mnutxtExFld6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallPhone", sender.text)
    End Sub
	
	
	Protected Sub mnutxtExFld7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallPhone", sender.text)
    End Sub
	
	
	Protected Sub mnutxtExFld8_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallPhone", sender.text)
    End Sub
	
	
	Protected Sub mnutxtExFld9_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallPhone", sender.text)
    End Sub
	
	
	Protected Sub mnutxtExFld10_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialNumber("CallPhone", sender.text)
    End Sub
	
    Sub DialNumber(ByVal strDialWhere As String, ByVal strNumber As String)
        Dim frm As New frmNewCallNew

        Try
            'take numbers from menu
            Dim mnu As MenuItem
            Dim ndx As Short
            Dim strFlname As String

            ' Keeps only the text after the first ":  ". For example, in "Work 1:  555" the
            ' separator starts at position 7, so Mid from position 10 returns "555".
            strNumber = Mid(strNumber, InStr(strNumber, ":  ") + 3)

            With frm

                'fill combo
                For Each mnu In CMenuDial.MenuItems
                    ' Every item added by FillTelephoneNumbersMenu contains the separator, so the
                    ' combo box receives every number currently on the menu, not just the one
                    ' clicked.
                    ndx = InStr(mnu.Text, ":  ")

                    If ndx > 0 Then
                        .cmbNumber.Items.Add(Mid(mnu.Text, ndx + 3))
                    End If
                Next
                'get name
                'get Id

                If strDisplayedGroup = "NotesGroup" Then
                    ' The notes group identifies the record by its Title column and marks the call
                    ' as not being for a contact. The other groups use the Name column and mark
                    ' the call as being for a contact.
                    strFlname = GetFormattedName(CStr(GridEX1.GetValue(GridEX1.RootTable.Columns("Title"))))
                    .DialWho = CStr(GridEX1.GetValue(GridEX1.RootTable.Columns("Title")))

                    .IsContact = False

                Else
                    strFlname = GetFormattedName(CStr(GridEX1.GetValue(GridEX1.RootTable.Columns("Name"))))
                    .DialWho = CStr(GridEX1.GetValue(GridEX1.RootTable.Columns("Name")))
                    .IsContact = True

                End If
                .MeID = CInt(GridEX1.GetValue(GridEX1.RootTable.Columns("MeID")))
                ' A name longer than 27 characters is cut to its first 27 characters followed by
                ' "...". For example, a 30-character name shows 27 characters and then "...", and
                ' the result is always prefixed with a space.
                .lblName.Text = " " & IIf(Len(strFlname) > 27, Microsoft.VisualBasic.Left(strFlname, 27) & "...", strFlname)
                .DialWhat = strNumber

                ' The form is disposed in Finally as soon as ShowForm returns.
                .ShowForm()

            End With

        Catch ex As Exception
            HandleException(ex, False)
        Finally
            If Not (frm Is Nothing) Then
                frm.Dispose()
            End If
        End Try
    End Sub
	
	
    Private Sub GridEX1_SizingColumn(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.SizingColumnEventArgs) Handles GridEX1.SizingColumn
        ' Stores the column that is being resized in the form-level field
        ' GridEXColumnColumn_Resize.
        GridEXColumnColumn_Resize = e.Column
    End Sub

End Class
