' Declares public menu fields whose events can be handled across the partial form class.
Imports Janus.Windows.GridEX

Partial Public Class frmMainNew
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuRegister As System.Windows.Forms.MenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MainMenu
End Class
