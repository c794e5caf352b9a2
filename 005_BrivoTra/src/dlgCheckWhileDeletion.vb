''' <summary>
''' Password gate shown before a deletion. It reports the user's choice only through the shared flag
''' ExitWithoutDeletion: OK sets it False after a case-insensitive match with
''' AssesseeDeletionPassword, and Cancel sets it True. Styling reuses background images and hover
''' helpers from frmAttaindenceRegForm.
''' </summary>
Public Class dlgCheckWhileDeletion

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When DeleteSecurity is False, OK does nothing: the flag is unchanged and the dialog
        ' stays open.
        If DeleteSecurity = True Then
            ' UCase on both sides makes the check case-insensitive, so "abc" matches "ABC".
            If UCase(txtPassword.Text) = UCase(AssesseeDeletionPassword) Then
                ExitWithoutDeletion = False
                Me.Close()
            Else
                ' On a wrong password the dialog stays open and the flag keeps its earlier value.
                MsgBox("Incorrect Password.", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ExitWithoutDeletion = True
        Me.Close()
    End Sub

    Private Sub btnOK_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnOK)
    End Sub

    Private Sub btnOK_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnOK)
    End Sub

    Private Sub btnCancel_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnCancel)
    End Sub

    Private Sub btnCancel_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnCancel)
    End Sub
    Private Sub dlgCheckWhileDeletion_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Backgrounds are copied from frmAttaindenceRegForm only when the color theme is enabled.
        If blnApplyColorTheme = True Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            btnOK.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Clearing the box on each load means an earlier entry never carries over.
        txtPassword.Text = Nothing
    End Sub
End Class
