<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	Public WithEvents chkDetail As System.Windows.Forms.CheckBox
	Public WithEvents optPrint_2 As System.Windows.Forms.RadioButton
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents optPrint_1 As System.Windows.Forms.RadioButton
	Public WithEvents optPrint_0 As System.Windows.Forms.RadioButton
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents cmdPreview As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents btnHelp As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
