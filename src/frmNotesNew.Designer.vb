Partial Public Class frmNotesNew
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        KeepToolBarOutOfFocus(ToolBar1)

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tbrLog As System.Windows.Forms.ToolBar
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblNoRecordNotification As System.Windows.Forms.Label
    Friend WithEvents btnUndo As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep6_tb1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDial As System.Windows.Forms.ToolBarButton
    Friend WithEvents cboGridFilter As System.Windows.Forms.ComboBox
    Friend WithEvents Sep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUp As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDown As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GridLog As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnHelp As System.Windows.Forms.ToolBarButton
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents tabLog As System.Windows.Forms.TabPage
    Public WithEvents txtDial_0 As System.Windows.Forms.TextBox
    Public WithEvents txtDial_1 As System.Windows.Forms.TextBox
    Public WithEvents txtWeb As System.Windows.Forms.TextBox
    Friend WithEvents tabExtraFields As System.Windows.Forms.TabPage
    Public WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblToolBarDivider_1 As System.Windows.Forms.Label
    Friend WithEvents lblToolBarDivider_0 As System.Windows.Forms.Label
    Public WithEvents txtExFld9 As System.Windows.Forms.TextBox
    Friend WithEvents hlpHelp As System.Windows.Forms.HelpProvider
    Public WithEvents txtExFld1 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld2 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld4 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld10 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld3 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld8 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld7 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld6 As System.Windows.Forms.TextBox
    Friend WithEvents lblExFld9 As System.Windows.Forms.Label
    Public WithEvents txtExFld5 As System.Windows.Forms.TextBox
    Friend WithEvents lblExFld1 As System.Windows.Forms.Label
    Friend WithEvents lblExFld2 As System.Windows.Forms.Label
    Friend WithEvents lblExFld4 As System.Windows.Forms.Label
    Friend WithEvents lblExFld10 As System.Windows.Forms.Label
    Friend WithEvents lblExFld3 As System.Windows.Forms.Label
    Friend WithEvents lblExFld8 As System.Windows.Forms.Label
    Friend WithEvents lblExFld7 As System.Windows.Forms.Label
    Friend WithEvents lblExFld6 As System.Windows.Forms.Label
    Friend WithEvents lblExFld5 As System.Windows.Forms.Label
#End Region

    Friend WithEvents dtpDate1 As New System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate2 As New System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate3 As New System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate4 As New System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate5 As New System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate6 As New System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate7 As New System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate8 As New System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate9 As New System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDate10 As New System.Windows.Forms.DateTimePicker
    Friend mdsLocal As New System.Data.DataTable

End Class
