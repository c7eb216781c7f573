Partial Public Class frmAddressNew
    Inherits System.Windows.Forms.Form

    Public WithEvents txtDial_2 As System.Windows.Forms.TextBox
    Public WithEvents txtPCode As System.Windows.Forms.TextBox
    Friend WithEvents CMenuEdit As System.Windows.Forms.ContextMenu
    Public WithEvents txtCity As System.Windows.Forms.TextBox
    Public WithEvents txtDial_1 As System.Windows.Forms.TextBox
    Public WithEvents txtWeb As System.Windows.Forms.TextBox
    Public WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents mnuCM_CopyAddress As System.Windows.Forms.MenuItem
    Friend WithEvents lblToolBarDivider_1 As System.Windows.Forms.Label
    Friend WithEvents lblToolBarDivider_0 As System.Windows.Forms.Label
    Friend WithEvents hlpHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Public WithEvents txtExFld1 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld2 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld4 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld3 As System.Windows.Forms.TextBox
    Friend WithEvents imgLstTbarFormat As System.Windows.Forms.ImageList
    Public WithEvents txtExFld8 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld7 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld6 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld5 As System.Windows.Forms.TextBox
    Friend WithEvents lblExFld1 As System.Windows.Forms.Label
    Friend WithEvents lblExFld2 As System.Windows.Forms.Label
    Friend WithEvents lblExFld4 As System.Windows.Forms.Label
    Friend WithEvents lblExFld3 As System.Windows.Forms.Label
    Friend WithEvents lblExFld8 As System.Windows.Forms.Label
    Friend WithEvents lblExFld7 As System.Windows.Forms.Label
    Friend WithEvents lblExFld6 As System.Windows.Forms.Label
    Friend WithEvents lblExFld5 As System.Windows.Forms.Label
    Friend WithEvents lblExFld10 As System.Windows.Forms.Label
    Friend WithEvents lblExFld9 As System.Windows.Forms.Label
    Public WithEvents txtExFld10 As System.Windows.Forms.TextBox
    Public WithEvents txtExFld9 As System.Windows.Forms.TextBox
End Class
