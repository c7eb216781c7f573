' Holds the construction and disposal half of the address form, together with its contact buttons,
' labels, ten calendar date pickers and a local data table. The constructor builds the designer
' layout and then adjusts the toolbar. Dispose releases the designer's component container before
' handing off to the base form.
Imports System.Data.sqlClient
Imports Filo.GlobalSearch
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls


Partial Public Class frmAddressNew
    Inherits System.Windows.Forms.Form

    Public WithEvents btnEmail As System.Windows.Forms.Button
    Public WithEvents btnWeb As System.Windows.Forms.Button
    Public WithEvents lblFax As System.Windows.Forms.Label
    Public WithEvents lblMobile As System.Windows.Forms.Label
    Public WithEvents lblWork1 As System.Windows.Forms.Label
    Public WithEvents lblWork2 As System.Windows.Forms.Label
    Public WithEvents lblCountry As System.Windows.Forms.Label
    Public WithEvents lblHome1 As System.Windows.Forms.Label
    Public WithEvents lblPCode As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Public WithEvents lblHome2 As System.Windows.Forms.Label

    ''' <summary>
    ''' All ten calendar combos are created as field initializers, before the constructor body runs;
    ''' they are not WithEvents, so no Handles clause can attach to them.
    ''' </summary>
    Dim dtpDate1 As New Janus.Windows.CalendarCombo.CalendarCombo
    Dim dtpDate2 As New Janus.Windows.CalendarCombo.CalendarCombo
    Dim dtpDate3 As New Janus.Windows.CalendarCombo.CalendarCombo
    Dim dtpDate4 As New Janus.Windows.CalendarCombo.CalendarCombo
    Dim dtpDate5 As New Janus.Windows.CalendarCombo.CalendarCombo
    Dim dtpDate6 As New Janus.Windows.CalendarCombo.CalendarCombo
    Dim dtpDate7 As New Janus.Windows.CalendarCombo.CalendarCombo
    Dim dtpDate8 As New Janus.Windows.CalendarCombo.CalendarCombo
    Dim dtpDate9 As New Janus.Windows.CalendarCombo.CalendarCombo
    Dim dtpDate10 As New Janus.Windows.CalendarCombo.CalendarCombo

    ''' <summary>
    ''' Starts as an empty DataTable with no columns defined here.
    ''' </summary>
    Dim mdsLocal As New DataTable

    Public Sub New()
        InitializeComponent()
        ' Runs only after InitializeComponent, so ToolBar1 is passed in as the designer setup left
        ' it.
        KeepToolBarOutOfFocus(ToolBar1)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components is released only on an explicit dispose, not during finalization. The Nothing
        ' check covers forms whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always called, whatever the branch above did, so the base form still frees its own
        ' window resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
