''' <summary>
''' Opens as an MDI child of frmTaxProMainForm and, when blnApplyColorTheme is True at load, takes
''' Button5's background image from frmAttaindenceRegForm, stretches it, and makes GroupBox1
''' transparent over it.
''' </summary>
Public Class frmTechnicalSupport

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmTechnicalSupport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnApplyColorTheme = True Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch
            GroupBox1.BackColor = Color.Transparent
        End If
    End Sub

End Class
