' The program's typed reports, printed and previewed by frmPrintNew. Each prints the rows of the
' table frmPrintNew gives it (References for notes, Addresses for contacts): the list reports
' the main columns, one line per entry; the detailed reports, on the same table, every field of
' the entry.

Public Class crNotes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Protected Overrides ReadOnly Property TableName() As String
        Get
            Return "References"
        End Get
    End Property

    Protected Overrides ReadOnly Property Columns() As String()
        Get
            Return New String() {"Title", "Date", "Field 1", "Field 2", "Field 3", "Field 4"}
        End Get
    End Property
End Class

Public Class crNotesDet
    Inherits crNotes

    Protected Overrides ReadOnly Property Columns() As String()
        Get
            Return New String() {"Title", "Date", "Field 1", "Field 2", "Field 3", "Field 4", _
                                 "Phone_1", "Phone_2", "Email", "Web", "MoreNotes"}
        End Get
    End Property

    Protected Overrides ReadOnly Property Detailed() As Boolean
        Get
            Return True
        End Get
    End Property
End Class

Public Class crContacts
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Protected Overrides ReadOnly Property TableName() As String
        Get
            Return "Addresses"
        End Get
    End Property

    Protected Overrides ReadOnly Property Columns() As String()
        Get
            Return New String() {"Name", "Phone Home", "Phone 1", "Phone 2", "Mobile"}
        End Get
    End Property
End Class

Public Class crContactsDet
    Inherits crContacts

    Protected Overrides ReadOnly Property Columns() As String()
        Get
            Return New String() {"Name", "Address", "City", "Country", "Post Code", "Phone Home", "Phone_Home_1", _
                                 "Phone 1", "Phone 2", "Mobile", "Fax", "Email", "Web", "MoreNotes"}
        End Get
    End Property

    Protected Overrides ReadOnly Property Detailed() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
