Imports System.Data.SqlClient
''' <summary>
''' Settings > Master: sets, changes or removes the password that dlgCheckWhileDeletion asks for
''' before a deletion. It is kept in [Password For Deletion] and in AssesseeDeletionPassword /
''' DeleteSecurity, which the start-up reads from that table.
''' </summary>
Public Class frmSetDeletionPassword

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmSetDeletionPassword_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ClearBoxes()
    End Sub

    Private Sub ClearBoxes()
        txtCurrentPassword.Text = ""
        txtNewPassword.Text = ""
        txtConfirmPassword.Text = ""
        ' There is nothing to confirm while no password is set.
        txtCurrentPassword.Enabled = DeleteSecurity
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If blnReadOnly = True And blnAdminLevel = False Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The current password is compared as dlgCheckWhileDeletion compares it, ignoring case.
            If DeleteSecurity And UCase(txtCurrentPassword.Text) <> UCase(AssesseeDeletionPassword) Then
                MsgBox("Incorrect Password.", MsgBoxStyle.Information)
                txtCurrentPassword.Focus()
                Exit Sub
            End If
            If txtNewPassword.Text <> txtConfirmPassword.Text Then
                MsgBox("The new password and its confirmation differ.", MsgBoxStyle.Information)
                txtConfirmPassword.Focus()
                Exit Sub
            End If
            If txtNewPassword.Text = "" Then
                If Not DeleteSecurity Then
                    MsgBox("Enter the new password.", MsgBoxStyle.Information)
                    txtNewPassword.Focus()
                    Exit Sub
                End If
                If MsgBox("A blank password removes the password check on deletion. Continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
            SaveDeletionPassword(txtNewPassword.Text)
            MsgBox(IIf(txtNewPassword.Text = "", "Deletion password removed.", "Deletion password saved."), MsgBoxStyle.Information)
            ClearBoxes()
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmSetDeletionPassword - btnSave_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' One row is kept; a blank password leaves the table empty, so the start-up finds none.
    ''' </summary>
    Friend Sub SaveDeletionPassword(ByVal strPassword As String)
        CheckDatabaseConnection()
        StrSql = "Delete From [Password For Deletion]"
        If strPassword <> "" Then StrSql = StrSql & vbCrLf & "Insert Into [Password For Deletion] (Password) Values (@Password)"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@Password", strPassword)
        sqlCmdTPForms.ExecuteNonQuery()
        AssesseeDeletionPassword = strPassword
        DeleteSecurity = (strPassword <> "")
        StrSql = Nothing
        sqlCmdTPForms = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
