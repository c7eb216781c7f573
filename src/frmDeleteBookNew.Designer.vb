Partial Class frmDeleteBookNew
	Inherits System.Windows.Forms.Form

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

	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cboAddBook As System.Windows.Forms.ComboBox
	Public WithEvents cboNotebook As System.Windows.Forms.ComboBox
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Friend WithEvents btnHelp As System.Windows.Forms.Button
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents tabNotebook As System.Windows.Forms.TabPage
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	Friend WithEvents tabAddBook As System.Windows.Forms.TabPage

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.tabAddBook = New System.Windows.Forms.TabPage
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.cboAddBook = New System.Windows.Forms.ComboBox
		Me.tabNotebook = New System.Windows.Forms.TabPage
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.cboNotebook = New System.Windows.Forms.ComboBox
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.btnHelp = New System.Windows.Forms.Button
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
		Me.TabControl1.SuspendLayout()
		Me.tabAddBook.SuspendLayout()
		Me.tabNotebook.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabControl1
		'
		Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabAddBook, Me.tabNotebook})
		Me.TabControl1.Location = New System.Drawing.Point(8, 8)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(316, 120)
		Me.TabControl1.TabIndex = 0
		'
		'tabAddBook
		'
		Me.tabAddBook.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.Label1, Me.cboAddBook})
		Me.tabAddBook.Location = New System.Drawing.Point(4, 22)
		Me.tabAddBook.Name = "tabAddBook"
		Me.tabAddBook.Size = New System.Drawing.Size(308, 94)
		Me.tabAddBook.TabIndex = 0
		Me.tabAddBook.Text = "Address Book"
		'
		'PictureBox1
		'
		Me.PictureBox1.Location = New System.Drawing.Point(12, 14)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
		Me.PictureBox1.TabIndex = 2
		Me.PictureBox1.TabStop = False
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(56, 14)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(236, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "&Select the address book to delete:"
		'
		'cboAddBook
		'
		Me.cboAddBook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAddBook.Location = New System.Drawing.Point(56, 34)
		Me.cboAddBook.Name = "cboAddBook"
		Me.cboAddBook.Size = New System.Drawing.Size(236, 21)
		Me.cboAddBook.TabIndex = 1
		'
		'tabNotebook
		'
		Me.tabNotebook.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox2, Me.Label2, Me.cboNotebook})
		Me.tabNotebook.Location = New System.Drawing.Point(4, 22)
		Me.tabNotebook.Name = "tabNotebook"
		Me.tabNotebook.Size = New System.Drawing.Size(308, 94)
		Me.tabNotebook.TabIndex = 1
		Me.tabNotebook.Text = "Notebook"
		'
		'PictureBox2
		'
		Me.PictureBox2.Location = New System.Drawing.Point(12, 14)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
		Me.PictureBox2.TabIndex = 2
		Me.PictureBox2.TabStop = False
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(56, 14)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(236, 16)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "&Select the notebook to delete:"
		'
		'cboNotebook
		'
		Me.cboNotebook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboNotebook.Location = New System.Drawing.Point(56, 34)
		Me.cboNotebook.Name = "cboNotebook"
		Me.cboNotebook.Size = New System.Drawing.Size(236, 21)
		Me.cboNotebook.TabIndex = 1
		'
		'cmdDelete
		'
		Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdDelete.Location = New System.Drawing.Point(166, 136)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.Size = New System.Drawing.Size(76, 23)
		Me.cmdDelete.TabIndex = 1
		Me.cmdDelete.Text = "&Delete"
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdCancel.Location = New System.Drawing.Point(248, 136)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(76, 23)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "Cancel"
		'
		'btnHelp
		'
		Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnHelp.Location = New System.Drawing.Point(8, 136)
		Me.btnHelp.Name = "btnHelp"
		Me.btnHelp.Size = New System.Drawing.Size(76, 23)
		Me.btnHelp.TabIndex = 3
		Me.btnHelp.Text = "Help"
		'
		'HelpProvider1
		'
		Me.HelpProvider1.HelpNamespace = "Filo.chm"
		'
		'frmDeleteBookNew
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(332, 167)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1, Me.cmdDelete, Me.cmdCancel, Me.btnHelp})
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDeleteBookNew"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Delete Book"
		Me.TabControl1.ResumeLayout(False)
		Me.tabAddBook.ResumeLayout(False)
		Me.tabNotebook.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
