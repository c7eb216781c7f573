' Declares, for the address entry form, a label and text boxes as public WithEvents fields, so
' that Handles clauses in this class can bind to their events and code outside the form can reach
' them.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.DateAndTime
Imports VB = Microsoft.VisualBasic


#End Region

Partial Public Class frmAddressNew
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents txtDial_4 As System.Windows.Forms.TextBox
    Public WithEvents txtAddress As System.Windows.Forms.TextBox
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Public WithEvents txtFax As System.Windows.Forms.TextBox
    Public WithEvents txtDial_3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each suffixed dial box is a separate field, not an element of an array.
    ''' </summary>
    Public WithEvents txtDial_0 As System.Windows.Forms.TextBox
    Public WithEvents txtCountry As System.Windows.Forms.TextBox

#End Region


End Class
