''' <summary>
''' A book's extra fields, set up in frmSetupExtraFields and read by the contact window.
''' </summary>
Public Class ExtraFieldsTests

    ''' <summary>Opens the set-up dialog of book 1 and hands it to answer while it is shown.</summary>
    Private Shared Sub SetUp(ByVal answer As Func(Of frmSetupExtraFields, Boolean))
        ' Book 1, 'Address Book', is the one whose fields are set; Using disposes the dialog once
        ' ShowDialog returns.
        Using frmFields As New frmSetupExtraFields
            frmFields.IntGroupItemID = 1
            frmFields.BookName = "Address Book"
            ' Only the set-up dialog is handed to answer; any other window gets False.
            Answering(Function(f) TypeOf f Is frmSetupExtraFields AndAlso answer(CType(f, frmSetupExtraFields)),
                      Sub() frmFields.ShowDialog())
        End Using
    End Sub

    <Fact>
    Public Sub SavedFieldsAreStoredReshownAndNameTheContactsFields()
        NewDatabase()
        ' Field 1 is a date, field 2 a right-aligned phone number, and field 3 is left as it
        ' opens.
        SetUp(Function(f)
                  f.txtName1.Text = "Birthday"
                  f.cboType1.Text = "Date"
                  f.txtName2.Text = "Pager"
                  f.cboType2.Text = "Phone"
                  f.cboAlign2.Text = "Right"
                  Return Press(f, "Save")
              End Function)

        Dim row As DataRow = Query("SELECT * FROM ExtraFieldMetaData WHERE IntGroupItemID = 1").Rows(0)
        ' Types and alignments are stored as one-letter codes: Date as D, Phone as P, Right as R;
        ' the untouched alignments are L and the empty third field has type T.
        Assert.Equal({"Birthday", "D", "L", "Pager", "P", "R", "", "T", "L"},
                     {row("NameField1"), row("TypeField1"), row("AlignField1"), row("NameField2"), row("TypeField2"),
                      row("AlignField2"), row("NameField3"), row("TypeField3"), row("AlignField3")})

        Dim shown As String = Nothing
        SetUp(Function(f)
                  ' Reopening maps the codes back to the names shown, so D, P and R show as Date,
                  ' Phone and Right.
                  shown = f.txtName1.Text & "/" & f.cboType1.Text & "/" & f.txtName2.Text & "/" & f.cboType2.Text & "/" & f.cboAlign2.Text
                  Return Press(f, "Cancel")
              End Function)
        Assert.Equal("Birthday/Date/Pager/Phone/Right", shown)

        ' A new contact of the book, opened from the main window as File > New does.
        Dim labels As String = Nothing
        ' No window is answered here; the action runs on the started main window, where the new
        ' contact carries each field's name as its label and its type code as Tag.
        Assert.True(StartupTests.Start(Function(f) False,
                                       Sub(m)
                                           m.mnuNew.PerformClick()
                                           Dim frmContact As frmAddressNew = Application.OpenForms.OfType(Of frmAddressNew).Single()
                                           labels = frmContact.lblExFld1.Text & "/" & frmContact.txtExFld1.Tag & "/" &
                                                    frmContact.lblExFld2.Text & "/" & frmContact.txtExFld2.Tag
                                           frmContact.Close()
                                       End Sub))
        Assert.Equal("Birthday/D/Pager/P", labels)
    End Sub

End Class
