Partial Class frmSaveCatalogueNew
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.cboAddBook = New System.Windows.Forms.ComboBox
        Me.cboNotebook = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optAddBook = New System.Windows.Forms.RadioButton
        Me.optNotebook = New System.Windows.Forms.RadioButton
        Me.btnHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(348, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "&Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(348, 44)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "&Cancel"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtTitle})
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(14, 126)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(317, 52)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "As (Title)"
        '
        'txtTitle
        '
        Me.txtTitle.AcceptsReturn = True
        Me.txtTitle.AutoSize = False
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTitle.Location = New System.Drawing.Point(38, 19)
        Me.txtTitle.MaxLength = 0
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitle.Size = New System.Drawing.Size(261, 20)
        Me.txtTitle.TabIndex = 14
        Me.txtTitle.Text = ""
        '
        'cboAddBook
        '
        Me.cboAddBook.BackColor = System.Drawing.SystemColors.Window
        Me.cboAddBook.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAddBook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddBook.Enabled = False
        Me.cboAddBook.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAddBook.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAddBook.Location = New System.Drawing.Point(134, 63)
        Me.cboAddBook.Name = "cboAddBook"
        Me.cboAddBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAddBook.Size = New System.Drawing.Size(166, 21)
        Me.cboAddBook.TabIndex = 18
        '
        'cboNotebook
        '
        Me.cboNotebook.BackColor = System.Drawing.SystemColors.Window
        Me.cboNotebook.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNotebook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNotebook.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNotebook.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNotebook.Location = New System.Drawing.Point(134, 22)
        Me.cboNotebook.Name = "cboNotebook"
        Me.cboNotebook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNotebook.Size = New System.Drawing.Size(166, 21)
        Me.cboNotebook.TabIndex = 17
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.optAddBook, Me.optNotebook, Me.cboAddBook, Me.cboNotebook})
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(14, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(317, 100)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Save in"
        '
        'optAddBook
        '
        Me.optAddBook.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optAddBook.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optAddBook.Location = New System.Drawing.Point(16, 63)
        Me.optAddBook.Name = "optAddBook"
        Me.optAddBook.Size = New System.Drawing.Size(96, 24)
        Me.optAddBook.TabIndex = 20
        Me.optAddBook.Text = "Address book"
        '
        'optNotebook
        '
        Me.optNotebook.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optNotebook.Checked = True
        Me.optNotebook.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optNotebook.Location = New System.Drawing.Point(16, 23)
        Me.optNotebook.Name = "optNotebook"
        Me.optNotebook.Size = New System.Drawing.Size(96, 24)
        Me.optNotebook.TabIndex = 19
        Me.optNotebook.TabStop = True
        Me.optNotebook.Text = "Notebook"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(348, 90)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 18
        Me.btnHelp.Text = "Help"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Filo.chm"
        '
        'frmSaveCatalogueNew
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(436, 189)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnHelp, Me.GroupBox1, Me.cmdSave, Me.cmdCancel, Me.Frame1})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaveCatalogueNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save"
        Me.Frame1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optNotebook As System.Windows.Forms.RadioButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Public WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents cboNotebook As System.Windows.Forms.ComboBox
    Public WithEvents cboAddBook As System.Windows.Forms.ComboBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents optAddBook As System.Windows.Forms.RadioButton
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
End Class
