' Sets up and fills ten extra-field text boxes on the notes form. ReadExtraFieldNames reads the
' metadata row for the group selected in the main form's button bar. It gives each box its
' caption, left or right alignment and a type tag, and adds a date picker beside each box typed
' "D". ReadExtraFieldData loads the current record's values (lngRecordID) from a separate table
' into the same boxes, and empties them when that record has no row. Both methods build SQL by
' concatenation, fill a DataSet through OleDb with gstrConString, read only the first row and pass
' any exception to HandleException.
Imports System.Data.OleDb
Imports Janus.Windows.GridEX

Partial Public Class frmNotesNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies one metadata row to all ten fields in order: captions, then alignments, then types.
    ''' A failure partway leaves the earlier fields configured and the later ones untouched.
    ''' </summary>
    Private Sub ReadExtraFieldNames()
        Dim objDataAdapter As OleDbDataAdapter
        Dim dtsDataSet As New DataSet
        Dim drwRow As DataRow
        Try
            ' Mid is 1-based, so the key is read from its fifth character on. For example,
            ' "ITEM007" gives "007", CInt gives 7, and the query uses "7". A remainder that is not
            ' numeric makes CInt throw, and the Catch below handles that.
            Dim strSQL As String = "SELECT * FROM [ExtraFieldMetaData] WHERE [IntGroupItemID] = " & _
                CStr(CInt(Mid(frmMainForm.ButtonBar1.SelectedItem.Key, 5)))
            objDataAdapter = New OleDbDataAdapter(strSQL, gstrConString)
            ' Because the adapter was built from a connection string, Fill creates, opens and
            ' closes its own connection.
            objDataAdapter.Fill(dtsDataSet)

            ' With no metadata row, the labels, alignments and widths keep their designer values
            ' and no date pickers are added.
            If dtsDataSet.Tables(0).Rows.Count > 0 Then
                drwRow = dtsDataSet.Tables(0).Rows(0)
                ' Item returns Object, and the implicit conversion to String throws on a DBNull
                ' caption. Unlike ReadExtraFieldData, nothing here turns nulls into empty strings.
                lblExFld1.Text = drwRow.Item("NameField1")
                lblExFld2.Text = drwRow.Item("NameField2")
                lblExFld3.Text = drwRow.Item("NameField3")
                lblExFld4.Text = drwRow.Item("NameField4")
                lblExFld5.Text = drwRow.Item("NameField5")
                lblExFld6.Text = drwRow.Item("NameField6")
                lblExFld7.Text = drwRow.Item("NameField7")
                lblExFld8.Text = drwRow.Item("NameField8")
                lblExFld9.Text = drwRow.Item("NameField9")
                lblExFld10.Text = drwRow.Item("NameField10")
                ' Only an exact "L" gives left alignment. Any other stored value gives right
                ' alignment.
                txtExFld1.TextAlign = IIf(drwRow.Item("AlignField1") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)
                txtExFld2.TextAlign = IIf(drwRow.Item("AlignField2") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)
                txtExFld3.TextAlign = IIf(drwRow.Item("AlignField3") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)
                txtExFld4.TextAlign = IIf(drwRow.Item("AlignField4") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)
                txtExFld5.TextAlign = IIf(drwRow.Item("AlignField5") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)
                txtExFld6.TextAlign = IIf(drwRow.Item("AlignField6") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)
                txtExFld7.TextAlign = IIf(drwRow.Item("AlignField7") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)
                txtExFld8.TextAlign = IIf(drwRow.Item("AlignField8") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)
                txtExFld9.TextAlign = IIf(drwRow.Item("AlignField9") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)
                txtExFld10.TextAlign = IIf(drwRow.Item("AlignField10") = "L", _
                    System.Windows.Forms.HorizontalAlignment.Left, _
                    System.Windows.Forms.HorizontalAlignment.Right)

                ' The type letter is copied into Tag for code that reads it elsewhere. A value
                ' other than "T", "P" or "D" leaves Tag and the layout unchanged.
                Select Case drwRow.Item("TypeField1")
                    Case "T"
                        txtExFld1.Tag = "T"
                    Case "P"
                        txtExFld1.Tag = "P"
                    Case "D"
                        ' The picker takes the box's last 22 pixels. For example, a box at Left 10
                        ' with Width 200 shrinks to 178, and the picker sits at Left 188 with
                        ' Width 22, ending at 210 where the box used to end.
                        txtExFld1.Tag = "D"
                        txtExFld1.Width = txtExFld1.Width - 22
                        With dtpDate1
                            .Left = txtExFld1.Left + txtExFld1.Width
                            .Top = txtExFld1.Top
                            .Width = 22
                        End With
                        ' The picker joins the tab only for date fields. For "T" and "P" fields it
                        ' is never added to tabExtraFields, so it stays off this tab.
                        AddHandler dtpDate1.ValueChanged, AddressOf dtpDate1_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate1)
                End Select

                Select Case drwRow.Item("TypeField2")
                    Case "T"
                        txtExFld2.Tag = "T"
                    Case "P"
                        txtExFld2.Tag = "P"
                    Case "D"
                        txtExFld2.Tag = "D"
                        ' Same layout as field 1, except that the even-numbered fields (2, 4, 6,
                        ' 8, 10) anchor the picker to the top right.
                        txtExFld2.Width = txtExFld2.Width - 22
                        With dtpDate2
                            .Left = txtExFld2.Left + txtExFld2.Width
                            .Top = txtExFld2.Top
                            .Width = 22
                            ' A top-right anchor keeps the picker's position relative to the tab's
                            ' right edge when the tab resizes. The odd-numbered pickers do not set
                            ' Anchor in this method.
                            .Anchor = AnchorStyles.Top Or AnchorStyles.Right
                        End With
                        AddHandler dtpDate2.ValueChanged, AddressOf dtpDate2_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate2)
                End Select

                Select Case drwRow.Item("TypeField3")
                    Case "T"
                        txtExFld3.Tag = "T"
                    Case "P"
                        txtExFld3.Tag = "P"
                    Case "D"
                        txtExFld3.Tag = "D"
                        ' Same pattern as field 1: the box gives up 22 pixels on its right to the
                        ' picker.
                        txtExFld3.Width = txtExFld3.Width - 22
                        With dtpDate3
                            .Left = txtExFld3.Left + txtExFld3.Width
                            .Top = txtExFld3.Top
                            .Width = 22
                        End With
                        AddHandler dtpDate3.ValueChanged, AddressOf dtpDate3_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate3)
                End Select

                Select Case drwRow.Item("TypeField4")
                    Case "T"
                        txtExFld4.Tag = "T"
                    Case "P"
                        txtExFld4.Tag = "P"
                    Case "D"
                        txtExFld4.Tag = "D"
                        ' Same pattern as field 2, including the top-right anchor.
                        txtExFld4.Width = txtExFld4.Width - 22
                        With dtpDate4
                            .Left = txtExFld4.Left + txtExFld4.Width
                            .Top = txtExFld4.Top
                            .Width = 22
                            .Anchor = AnchorStyles.Top Or AnchorStyles.Right
                        End With
                        AddHandler dtpDate4.ValueChanged, AddressOf dtpDate4_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate4)
                End Select

                Select Case drwRow.Item("TypeField5")
                    Case "T"
                        txtExFld5.Tag = "T"
                    Case "P"
                        txtExFld5.Tag = "P"
                    Case "D"
                        txtExFld5.Tag = "D"
                        ' Same 22-pixel split as field 1.
                        txtExFld5.Width = txtExFld5.Width - 22
                        With dtpDate5
                            .Left = txtExFld5.Left + txtExFld5.Width
                            .Top = txtExFld5.Top
                            .Width = 22
                        End With
                        AddHandler dtpDate5.ValueChanged, AddressOf dtpDate5_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate5)
                End Select

                Select Case drwRow.Item("TypeField6")
                    Case "T"
                        txtExFld6.Tag = "T"
                    Case "P"
                        txtExFld6.Tag = "P"
                    Case "D"
                        txtExFld6.Tag = "D"
                        ' Same as field 2: the picker is anchored top right.
                        txtExFld6.Width = txtExFld6.Width - 22
                        With dtpDate6
                            .Left = txtExFld6.Left + txtExFld6.Width
                            .Top = txtExFld6.Top
                            .Width = 22
                            .Anchor = AnchorStyles.Top Or AnchorStyles.Right
                        End With
                        AddHandler dtpDate6.ValueChanged, AddressOf dtpDate6_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate6)
                End Select

                Select Case drwRow.Item("TypeField7")
                    Case "T"
                        txtExFld7.Tag = "T"
                    Case "P"
                        txtExFld7.Tag = "P"
                    Case "D"
                        txtExFld7.Tag = "D"
                        ' Same 22-pixel split as field 1.
                        txtExFld7.Width = txtExFld7.Width - 22
                        With dtpDate7
                            .Left = txtExFld7.Left + txtExFld7.Width
                            .Top = txtExFld7.Top
                            .Width = 22
                        End With
                        AddHandler dtpDate7.ValueChanged, AddressOf dtpDate7_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate7)
                End Select

                Select Case drwRow.Item("TypeField8")
                    Case "T"
                        txtExFld8.Tag = "T"
                    Case "P"
                        txtExFld8.Tag = "P"
                    Case "D"
                        txtExFld8.Tag = "D"
                        ' Same as field 2, with the top-right anchor.
                        txtExFld8.Width = txtExFld8.Width - 22
                        With dtpDate8
                            .Left = txtExFld8.Left + txtExFld8.Width
                            .Top = txtExFld8.Top
                            .Width = 22
                            .Anchor = AnchorStyles.Top Or AnchorStyles.Right
                        End With
                        AddHandler dtpDate8.ValueChanged, AddressOf dtpDate8_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate8)
                End Select

                Select Case drwRow.Item("TypeField9")
                    Case "T"
                        txtExFld9.Tag = "T"
                    Case "P"
                        txtExFld9.Tag = "P"
                    Case "D"
                        txtExFld9.Tag = "D"
                        ' Same 22-pixel split as field 1.
                        txtExFld9.Width = txtExFld9.Width - 22
                        With dtpDate9
                            .Left = txtExFld9.Left + txtExFld9.Width
                            .Top = txtExFld9.Top
                            .Width = 22
                        End With
                        AddHandler dtpDate9.ValueChanged, AddressOf dtpDate9_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate9)
                End Select

                Select Case drwRow.Item("TypeField10")
                    Case "T"
                        txtExFld10.Tag = "T"
                    Case "P"
                        txtExFld10.Tag = "P"
                    Case "D"
                        txtExFld10.Tag = "D"
                        ' Same as field 2, with the top-right anchor. This is the last of the ten
                        ' type checks.
                        txtExFld10.Width = txtExFld10.Width - 22
                        With dtpDate10
                            .Left = txtExFld10.Left + txtExFld10.Width
                            .Top = txtExFld10.Top
                            .Width = 22
                            .Anchor = AnchorStyles.Top Or AnchorStyles.Right
                        End With
                        AddHandler dtpDate10.ValueChanged, AddressOf dtpDate10_ValueChanged
                        tabExtraFields.Controls.Add(dtpDate10)
                End Select
            End If

        Catch objException As Exception
            ' Covers both query errors and conversion errors. The fields set before the failure
            ' stay as they are.
            HandleException(objException, True)
        Finally
            ' dtsDataSet is created at its declaration, so it is always set here. objDataAdapter
            ' is Nothing if the SQL build or the adapter constructor threw, which is why it is
            ' checked.
            If (dtsDataSet IsNot Nothing) Then dtsDataSet.Dispose()
            If (objDataAdapter IsNot Nothing) Then objDataAdapter.Dispose()
            If (drwRow IsNot Nothing) Then drwRow = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Looks up one row keyed on the form's lngRecordID and copies columns Field1 to Field10 into
    ''' the matching boxes. It changes only the Text of the boxes, never their layout or tags.
    ''' </summary>
    Private Sub ReadExtraFieldData()
        Dim objDataAdapter As OleDbDataAdapter
        Dim dtsDataSet As New DataSet
        Dim drwRow As DataRow
        Try
            ' lngRecordID is compared with ReferencesID. If no row matches, the Else branch below
            ' runs.
            Dim strSQL As String = "SELECT * FROM [ExtraFieldsReferences] WHERE [ReferencesID] = " & _
                CStr(lngRecordID)
            objDataAdapter = New OleDbDataAdapter(strSQL, gstrConString)
            objDataAdapter.Fill(dtsDataSet)

            ' Only the first matching row is used. Any further rows with the same ReferencesID are
            ' ignored.
            If dtsDataSet.Tables(0).Rows.Count > 0 Then
                drwRow = dtsDataSet.Tables(0).Rows(0)
                ' Concatenating with "" turns a DBNull column into an empty string instead of
                ' throwing. Non-null values become their string form.
                txtExFld1.Text = "" & drwRow.Item("Field1")
                txtExFld2.Text = "" & drwRow.Item("Field2")
                txtExFld3.Text = "" & drwRow.Item("Field3")
                txtExFld4.Text = "" & drwRow.Item("Field4")
                txtExFld5.Text = "" & drwRow.Item("Field5")
                txtExFld6.Text = "" & drwRow.Item("Field6")
                txtExFld7.Text = "" & drwRow.Item("Field7")
                txtExFld8.Text = "" & drwRow.Item("Field8")
                txtExFld9.Text = "" & drwRow.Item("Field9")
                txtExFld10.Text = "" & drwRow.Item("Field10")
            Else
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

        Catch objException As Exception
            ' A failed query leaves the boxes with whatever text they had before this call.
            HandleException(objException, True)
        Finally
            ' As in ReadExtraFieldNames, the DataSet always exists here, but the adapter may be
            ' Nothing if the SQL build threw before it was created.
            If (dtsDataSet IsNot Nothing) Then dtsDataSet.Dispose()
            If (objDataAdapter IsNot Nothing) Then objDataAdapter.Dispose()
            If (drwRow IsNot Nothing) Then drwRow = Nothing
        End Try
    End Sub

End Class
