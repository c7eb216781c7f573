' Login window that paints a gradient header over the top 46 pixels, with a 3-pixel coloured band
' just under it, and opens the help index at the login keyword. The password box's masking
' character is set when the form loads.
Imports System.Drawing.Drawing2D

Public Class frmLogin

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPassword.PasswordChar = Chr(149)
    End Sub

    Private Sub frmLogin_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim rect As Rectangle
        Dim lgbTop As LinearGradientBrush
        Dim lgbBottom As LinearGradientBrush

        'gradient for title bar
        rect = New Rectangle(0, 0, 400, 46)
        lgbTop = New LinearGradientBrush(rect, Color.FromArgb(255, 106, 106, 247), Color.FromArgb(255, 255, 255, 255), LinearGradientMode.ForwardDiagonal)

        'gradient for colored band
        rect = New Rectangle(0, 46, 400, 3)
        lgbBottom = New LinearGradientBrush(rect, Color.FromArgb(255, 255, 128, 0), Color.FromArgb(255, 255, 255, 255), LinearGradientMode.Horizontal)

        ' Both brushes are created on every paint event and disposed in Finally, so their native
        ' handles are released even when a fill throws.
        Try

            e.Graphics.FillRectangle(lgbTop, 0, 0, 400, 46)
            e.Graphics.FillRectangle(lgbBottom, 0, 46, 400, 3)

        Finally
            If Not (lgbTop Is Nothing) Then lgbTop.Dispose()
            If Not (lgbBottom Is Nothing) Then lgbBottom.Dispose()
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

      ' The help file path is the HelpProvider's namespace appended to gstrPath.
      Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, HelpNavigator.KeywordIndex, "login")

    End Sub
End Class
