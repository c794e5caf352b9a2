' Applies an optional colour theme to this form by reusing background images already set on
' controls of frmAttaindenceRegForm, so both forms share one look; when the flag is off, the
' designer appearance stays.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmWeeklyPaymentDetails
    Inherits System.Windows.Forms.Form

    Private Sub FormSettings()
        ' Only this shared flag decides, and nothing here restores the original images if it is
        ' later turned off.
        If TPFormMain.blnApplyColorTheme = True Then
            Me.Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.Panel1.BackgroundImageLayout = ImageLayout.Stretch
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch
            Me.Panel3.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.Panel3.BackgroundImageLayout = ImageLayout.Stretch
            ' A transparent panel lets whatever lies behind it show through.
            Me.Panel2.BackColor = Color.Transparent
            Me.btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.ContextMenuStrip1.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
    End Sub
End Class
