Imports System.Data.OleDb
Imports System.Math

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region " Mouse Events for Fill From Att Regi & Opening Balance Buttons"

    ''' <summary>
    ''' MouseHover fires only after the pointer rests on the button, not on entry, so the highlight
    ''' appears after a pause; the MouseLeave handler resets it.
    ''' </summary>
    Private Sub btnFillFromAttendanceRegister_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnFillFromAttendanceRegister.MouseHover
        ' The theme flag is read on every event, so changing it applies without reopening this
        ' screen.
        If TPFormMain.blnApplyColorTheme = True Then
            ' Reading My.Forms creates a default instance of the attendance register form if none
            ' exists yet, so hovering can construct that form without showing it.
            My.Forms.frmAttaindenceRegForm.BtnMouseoverEffect(btnFillFromAttendanceRegister)
        End If
    End Sub
    Private Sub btnFillFromAttendanceRegister_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnFillFromAttendanceRegister.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.btmMouseLeaveEffect(btnFillFromAttendanceRegister)
        End If
    End Sub

    Private Sub btnDefinedOpeningBalance_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefinedOpeningBalance.MouseHover
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.BtnMouseoverEffect(btnDefinedOpeningBalance)
        End If
    End Sub
    Private Sub btnDefinedOpeningBalance_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefinedOpeningBalance.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.btmMouseLeaveEffect(btnDefinedOpeningBalance)
        End If
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.MouseHover
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.BtnMouseoverEffect(btnDelete)
        End If
    End Sub
    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.btmMouseLeaveEffect(btnDelete)
        End If
    End Sub

#End Region

End Class
