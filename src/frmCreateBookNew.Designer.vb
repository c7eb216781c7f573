Partial Class frmCreateBookNew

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

    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Public WithEvents cboNotebook As System.Windows.Forms.ComboBox
    Public WithEvents cmdCreate As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cboAddressBook As System.Windows.Forms.ComboBox
    Public WithEvents txtAddressName As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents txtNotebook As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tabAddBook As System.Windows.Forms.TabPage
    Friend WithEvents tabNotebook As System.Windows.Forms.TabPage
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabAddBook = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAddressName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboAddressBook = New System.Windows.Forms.ComboBox
        Me.tabNotebook = New System.Windows.Forms.TabPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNotebook = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboNotebook = New System.Windows.Forms.ComboBox
        Me.cmdCreate = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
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
        Me.TabControl1.Size = New System.Drawing.Size(316, 150)
        Me.TabControl1.TabIndex = 0
        '
        'tabAddBook
        '
        Me.tabAddBook.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.Label1, Me.txtAddressName, Me.Label2, Me.cboAddressBook})
        Me.tabAddBook.Location = New System.Drawing.Point(4, 22)
        Me.tabAddBook.Name = "tabAddBook"
        Me.tabAddBook.Size = New System.Drawing.Size(308, 124)
        Me.tabAddBook.TabIndex = 0
        Me.tabAddBook.Text = "Address Book"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(56, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(236, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Name of the new address book:"
        '
        'txtAddressName
        '
        Me.txtAddressName.Location = New System.Drawing.Point(56, 30)
        Me.txtAddressName.Name = "txtAddressName"
        Me.txtAddressName.Size = New System.Drawing.Size(220, 21)
        Me.txtAddressName.TabIndex = 1
        Me.txtAddressName.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(56, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(236, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Create it in the contacts &group:"
        '
        'cboAddressBook
        '
        Me.cboAddressBook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddressBook.Location = New System.Drawing.Point(56, 82)
        Me.cboAddressBook.Name = "cboAddressBook"
        Me.cboAddressBook.Size = New System.Drawing.Size(220, 21)
        Me.cboAddressBook.TabIndex = 3
        '
        'tabNotebook
        '
        Me.tabNotebook.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox2, Me.Label3, Me.txtNotebook, Me.Label4, Me.cboNotebook})
        Me.tabNotebook.Location = New System.Drawing.Point(4, 22)
        Me.tabNotebook.Name = "tabNotebook"
        Me.tabNotebook.Size = New System.Drawing.Size(308, 124)
        Me.tabNotebook.TabIndex = 1
        Me.tabNotebook.Text = "Notebook"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(12, 14)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(56, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(236, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "&Name of the new notebook:"
        '
        'txtNotebook
        '
        Me.txtNotebook.Location = New System.Drawing.Point(56, 30)
        Me.txtNotebook.Name = "txtNotebook"
        Me.txtNotebook.Size = New System.Drawing.Size(220, 21)
        Me.txtNotebook.TabIndex = 1
        Me.txtNotebook.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(56, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(236, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Create it in the notes &group:"
        '
        'cboNotebook
        '
        Me.cboNotebook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNotebook.Location = New System.Drawing.Point(56, 82)
        Me.cboNotebook.Name = "cboNotebook"
        Me.cboNotebook.Size = New System.Drawing.Size(220, 21)
        Me.cboNotebook.TabIndex = 3
        '
        'cmdCreate
        '
        Me.cmdCreate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCreate.Location = New System.Drawing.Point(166, 166)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(76, 23)
        Me.cmdCreate.TabIndex = 1
        Me.cmdCreate.Text = "C&reate"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(248, 166)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(8, 166)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(76, 23)
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "Help"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmCreateBookNew
        '
        Me.AcceptButton = Me.cmdCreate
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(332, 197)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1, Me.cmdCreate, Me.cmdCancel, Me.btnHelp})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateBookNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Book"
        Me.TabControl1.ResumeLayout(False)
        Me.tabAddBook.ResumeLayout(False)
        Me.tabNotebook.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
