' Fills the extra-fields tab of the address form from two database tables. ReadExtraFieldNames
' reads the metadata row for the group item selected in the main form's button bar. From it, the
' method sets each of the ten extra text boxes' caption, text alignment and type tag, and adds a
' narrow date picker beside any field typed as a date. ReadExtraFieldData reads the stored values
' of the same ten fields for the address in lngRecordID and writes them into those text boxes, or
' blanks them when no row exists. Both methods act only through the form's controls and pass any
' error to HandleException.
Option Strict Off
Option Explicit On

Partial Public Class frmAddressNew
    Inherits System.Windows.Forms.Form

#Region "ExtraFields"
    ''' <summary>
    ''' Configures the ten extra-field controls from metadata. Only the first matching row is used,
    ''' and when no row matches, the labels, alignments and tags keep whatever values they already
    ''' had.
    ''' </summary>
    Private Sub ReadExtraFieldNames()

        ' Declared without New so the Finally block can test it for Nothing when an exception
        ' occurs before the adapter is created.
        Dim adodb As OleDb.OleDbDataAdapter
        Dim mySet As New DataSet()
        Dim strSQL As String

        Try
            ' The group item ID is the number formed by the selected button's key from its fifth
            ' character on. For a key whose text from position five is "12", the filter becomes
            ' [IntGroupItemID] = 12. If that text is not numeric, CInt throws and the Catch block
            ' handles it before any control changes.
            strSQL = "SELECT * " & _
                     "FROM [ExtraFieldMetaData] " & _
                     "WHERE [IntGroupItemID] = " & CInt(Mid(frmMainForm.ButtonBar1.SelectedItem.Key, 5))

            ' Built from a connection string, the adapter opens and closes its own connection
            ' during Fill, so no separate connection object is managed here.
            adodb = New OleDb.OleDbDataAdapter(strSQL, gstrConString)
            adodb.Fill(mySet)

            ' Checking the row count keeps Rows(0) from throwing when the group has no metadata.
            If mySet.Tables(0).Rows.Count > 0 Then
                With mySet.Tables(0).Rows(0)

                    ' CStr on a database null throws, so a missing caption name ends the method
                    ' through the Catch block. The later labels, alignments and date pickers are
                    ' then left unset.
                    lblExFld1.Text = CStr(.Item("NameField1"))
                    lblExFld2.Text = CStr(.Item("NameField2"))
                    lblExFld3.Text = CStr(.Item("NameField3"))
                    lblExFld4.Text = CStr(.Item("NameField4"))
                    lblExFld5.Text = CStr(.Item("NameField5"))
                    lblExFld6.Text = CStr(.Item("NameField6"))
                    lblExFld7.Text = CStr(.Item("NameField7"))
                    lblExFld8.Text = CStr(.Item("NameField8"))
                    lblExFld9.Text = CStr(.Item("NameField9"))
                    lblExFld10.Text = CStr(.Item("NameField10"))

                    ' Only the exact value "L" gives left alignment; any other stored code, such
                    ' as "R" or an empty string, right-aligns the box. The Object returned by IIf
                    ' is converted to the alignment enum implicitly because Option Strict is off.
                    txtExFld1.TextAlign = IIf(.Item("AlignField1") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)
                    txtExFld2.TextAlign = IIf(.Item("AlignField2") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)
                    txtExFld3.TextAlign = IIf(.Item("AlignField3") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)
                    txtExFld4.TextAlign = IIf(.Item("AlignField4") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)
                    txtExFld5.TextAlign = IIf(.Item("AlignField5") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)
                    txtExFld6.TextAlign = IIf(.Item("AlignField6") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)
                    txtExFld7.TextAlign = IIf(.Item("AlignField7") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)
                    txtExFld8.TextAlign = IIf(.Item("AlignField8") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)
                    txtExFld9.TextAlign = IIf(.Item("AlignField9") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)
                    txtExFld10.TextAlign = IIf(.Item("AlignField10") = "L", HorizontalAlignment.Left, HorizontalAlignment.Right)

                    ' The tag records the field's type on its text box for other code to read. A
                    ' type code other than T, P or D leaves the tag unchanged and adds no date
                    ' picker.
                    Select Case .Item("TypeField1")
                        Case "T"
                            txtExFld1.Tag = "T"
                        Case "P"
                            txtExFld1.Tag = "P"
                        Case "D"
                            txtExFld1.Tag = "D"
                            ' For example, a text box at Left 100 with Width 150 shrinks to 128,
                            ' and the picker is placed at Left 228 with Width 22. Together they
                            ' end at 250, the box's original right edge, on the same row.
                            txtExFld1.Width = txtExFld1.Width - 22
                            With dtpDate1
                                .Left = txtExFld1.Left + txtExFld1.Width
                                .Top = txtExFld1.Top
                                .Width = 22
                            End With
                            ' The handler and the tab's control collection receive the picker only
                            ' in the date case, so pickers of non-date fields are never shown or
                            ' wired to their ValueChanged handlers.
                            AddHandler dtpDate1.ValueChanged, AddressOf Me.dtpDate1_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate1)
                    End Select

                    ' Fields 2 to 10 repeat the same pattern with their own text box and picker.
                    ' Only the pickers for even-numbered fields also get a Top-Left anchor.
                    Select Case .Item("TypeField2")
                        Case "T"
                            txtExFld2.Tag = "T"
                        Case "P"
                            txtExFld2.Tag = "P"
                        Case "D"
                            txtExFld2.Tag = "D"
                            txtExFld2.Width = txtExFld2.Width - 22
                            With dtpDate2
                                .Left = txtExFld2.Left + txtExFld2.Width
                                .Top = txtExFld2.Top
                                .Width = 22
                                .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                            End With
                            AddHandler dtpDate2.ValueChanged, AddressOf Me.dtpDate2_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate2)
                    End Select

                    Select Case .Item("TypeField3")
                        Case "T"
                            txtExFld3.Tag = "T"
                        Case "P"
                            txtExFld3.Tag = "P"
                        Case "D"
                            txtExFld3.Tag = "D"
                            txtExFld3.Width = txtExFld3.Width - 22
                            With dtpDate3
                                .Left = txtExFld3.Left + txtExFld3.Width
                                .Top = txtExFld3.Top
                                .Width = 22
                            End With
                            AddHandler dtpDate3.ValueChanged, AddressOf Me.dtpDate3_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate3)
                    End Select

                    Select Case .Item("TypeField4")
                        Case "T"
                            txtExFld4.Tag = "T"
                        Case "P"
                            txtExFld4.Tag = "P"
                        Case "D"
                            txtExFld4.Tag = "D"
                            txtExFld4.Width = txtExFld4.Width - 22
                            With dtpDate4
                                .Left = txtExFld4.Left + txtExFld4.Width
                                .Top = txtExFld4.Top
                                .Width = 22
                                .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                            End With
                            AddHandler dtpDate4.ValueChanged, AddressOf Me.dtpDate4_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate4)
                    End Select

                    Select Case .Item("TypeField5")
                        Case "T"
                            txtExFld5.Tag = "T"
                        Case "P"
                            txtExFld5.Tag = "P"
                        Case "D"
                            txtExFld5.Tag = "D"
                            txtExFld5.Width = txtExFld5.Width - 22
                            With dtpDate5
                                .Left = txtExFld5.Left + txtExFld5.Width
                                .Top = txtExFld5.Top
                                .Width = 22
                            End With
                            AddHandler dtpDate5.ValueChanged, AddressOf Me.dtpDate5_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate5)
                    End Select

                    Select Case .Item("TypeField6")
                        Case "T"
                            txtExFld6.Tag = "T"
                        Case "P"
                            txtExFld6.Tag = "P"
                        Case "D"
                            txtExFld6.Tag = "D"
                            txtExFld6.Width = txtExFld6.Width - 22
                            With dtpDate6
                                .Left = txtExFld6.Left + txtExFld6.Width
                                .Top = txtExFld6.Top
                                .Width = 22
                                .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                            End With
                            AddHandler dtpDate6.ValueChanged, AddressOf Me.dtpDate6_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate6)
                    End Select

                    Select Case .Item("TypeField7")
                        Case "T"
                            txtExFld7.Tag = "T"
                        Case "P"
                            txtExFld7.Tag = "P"
                        Case "D"
                            txtExFld7.Tag = "D"
                            txtExFld7.Width = txtExFld7.Width - 22
                            With dtpDate7
                                .Left = txtExFld7.Left + txtExFld7.Width
                                .Top = txtExFld7.Top
                                .Width = 22
                            End With
                            AddHandler dtpDate7.ValueChanged, AddressOf Me.dtpDate7_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate7)
                    End Select

                    Select Case .Item("TypeField8")
                        Case "T"
                            txtExFld8.Tag = "T"
                        Case "P"
                            txtExFld8.Tag = "P"
                        Case "D"
                            txtExFld8.Tag = "D"
                            txtExFld8.Width = txtExFld8.Width - 22
                            With dtpDate8
                                .Left = txtExFld8.Left + txtExFld8.Width
                                .Top = txtExFld8.Top
                                .Width = 22
                                .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                            End With
                            AddHandler dtpDate8.ValueChanged, AddressOf Me.dtpDate8_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate8)
                    End Select

                    Select Case .Item("TypeField9")
                        Case "T"
                            txtExFld9.Tag = "T"
                        Case "P"
                            txtExFld9.Tag = "P"
                        Case "D"
                            txtExFld9.Tag = "D"
                            txtExFld9.Width = txtExFld9.Width - 22
                            With dtpDate9
                                .Left = txtExFld9.Left + txtExFld9.Width
                                .Top = txtExFld9.Top
                                .Width = 22
                            End With
                            AddHandler dtpDate9.ValueChanged, AddressOf Me.dtpDate9_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate9)
                    End Select

                    Select Case .Item("TypeField10")
                        Case "T"
                            txtExFld10.Tag = "T"
                        Case "P"
                            txtExFld10.Tag = "P"
                        Case "D"
                            txtExFld10.Tag = "D"
                            txtExFld10.Width = txtExFld10.Width - 22
                            With dtpDate10
                                .Left = txtExFld10.Left + txtExFld10.Width
                                .Top = txtExFld10.Top
                                .Width = 22
                                .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                            End With
                            AddHandler dtpDate10.ValueChanged, AddressOf Me.dtpDate10_ValueChanged
                            tabExtraFields.Controls.Add(dtpDate10)
                    End Select

                End With
            End If

        Catch ex As Exception
            ' Any error from building the query, filling the set or converting a column ends the
            ' method here. Controls set before the failure keep their new values, while later ones
            ' are left untouched.
            HandleException(ex, True)
        Finally
            ' The data set exists from its declaration, but the adapter is still Nothing if
            ' building the SQL threw, hence the check before each Dispose.
            If Not (mySet Is Nothing) Then mySet.Dispose()
            If Not (adodb Is Nothing) Then adodb.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the saved values of the ten extra fields for the address identified by lngRecordID,
    ''' mapping columns Field1 to Field10 onto the text boxes of the same number.
    ''' </summary>
    Private Sub ReadExtraFieldData()

        Dim adodb As OleDb.OleDbDataAdapter
        Dim mySet As New DataSet()
        Dim strSQL As String

        Try
            ' The record ID is appended as a number. Only the first returned row is read, even if
            ' several rows share the ID.
            strSQL = "SELECT * " & _
                     "FROM [ExtraFieldsAddresses] " & _
                     "WHERE [AddressesID] = " & lngRecordID

            adodb = New OleDb.OleDbDataAdapter(strSQL, gstrConString)
            adodb.Fill(mySet)

            ' A zero row count means this address has no extra-field row yet, which is handled by
            ' blanking rather than treated as an error.
            If mySet.Tables(0).Rows.Count > 0 Then
                With mySet.Tables(0).Rows(0)
                    ' Concatenating with an empty string turns a database null into "" instead of
                    ' throwing, unlike the CStr calls used for captions, so a partly filled row
                    ' loads without error.
                    txtExFld1.Text = "" & .Item("Field1")
                    txtExFld2.Text = "" & .Item("Field2")
                    txtExFld3.Text = "" & .Item("Field3")
                    txtExFld4.Text = "" & .Item("Field4")
                    txtExFld5.Text = "" & .Item("Field5")
                    txtExFld6.Text = "" & .Item("Field6")
                    txtExFld7.Text = "" & .Item("Field7")
                    txtExFld8.Text = "" & .Item("Field8")
                    txtExFld9.Text = "" & .Item("Field9")
                    txtExFld10.Text = "" & .Item("Field10")
                End With
            Else
                ' Clearing every box when no row exists keeps a previously shown address's values
                ' from remaining visible on a record with no extra data.
                txtExFld1.Text = ""
                txtExFld2.Text = ""
                txtExFld3.Text = ""
                txtExFld4.Text = ""
                txtExFld5.Text = ""
                txtExFld6.Text = ""
                txtExFld7.Text = ""
                txtExFld8.Text = ""
                txtExFld9.Text = ""
                txtExFld10.Text = ""
            End If

        Catch ex As Exception
            ' After a failure, boxes assigned before the error show the new values, and the rest
            ' keep what they held before, possibly from another record.
            HandleException(ex, True)
        Finally
            ' Runs on success and failure alike. The adapter may be Nothing if the query string
            ' could not be built, so it is checked before disposal.
            If Not (mySet Is Nothing) Then mySet.Dispose()
            If Not (adodb Is Nothing) Then adodb.Dispose()
        End Try

    End Sub

#End Region

#Region " Windows Form Designer generated code "

#End Region

End Class
