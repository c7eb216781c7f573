' Declares the form's text boxes, labels and buttons as public WithEvents fields, so code outside
' the class can read and set them and methods can handle their events through Handles clauses,
' with each field holding Nothing until a control is assigned to it.
Partial Public Class frmNotesNew
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public WithEvents txtAuthor As System.Windows.Forms.TextBox
    Public WithEvents txtISBN As System.Windows.Forms.TextBox
    Public WithEvents txtTitle As System.Windows.Forms.TextBox
    Public WithEvents lblFld1 As System.Windows.Forms.Label
    Public WithEvents lblFld2 As System.Windows.Forms.Label
    Public WithEvents btnWeb As System.Windows.Forms.Button
    Public WithEvents txtPub As System.Windows.Forms.TextBox
    Public WithEvents txtEdNo As System.Windows.Forms.TextBox
    Public WithEvents btnEmail As System.Windows.Forms.Button
    Public WithEvents lblTel2 As System.Windows.Forms.Label
    Public WithEvents lblFld3 As System.Windows.Forms.Label
    Public WithEvents lblFld4 As System.Windows.Forms.Label
    Public WithEvents lblTel1 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
#End Region

End Class
