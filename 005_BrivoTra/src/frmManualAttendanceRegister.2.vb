' Themes this form by copying background images from controls on frmAttaindenceRegForm onto its
' surface, panel and buttons, only when TPFormMain.blnApplyColorTheme is True.
Option Strict Off
Option Explicit On

Partial Public Class frmManualAttendanceRegister
    Inherits System.Windows.Forms.Form

    Private Sub FormSettings()
        ' With the flag off nothing is assigned, so each control keeps its current background
        ' image.
        If TPFormMain.blnApplyColorTheme = True Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            ' All six action buttons share Button6's image.
            Me.btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnSaveCodes.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.cmdClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.cmdFillLeave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.cmdSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnImportAttendance.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
    End Sub

End Class
