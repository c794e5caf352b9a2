Imports System.Data.SqlClient
''' <summary>
''' Settings > SQL Server User Management: the SQL Server logins that other computers use to
''' reach the program's database with SQL Server authentication (Settings > Server Settings).
''' It lists them, adds a login with access to this database, changes a password and removes
''' one, through the server's own procedures.
''' </summary>
Public Class frmSQLServerUser

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' The login list is filled each time the form loads, so it shows the server's logins as they
    ''' stand at that moment.
    ''' </summary>
    Private Sub frmSQLServerUser_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadLogins()
    End Sub

    ''' <summary>
    ''' Clears the list before reading, so the reload after every add, change or remove does not
    ''' duplicate entries; when the read fails, the list stays empty.
    ''' </summary>
    Private Sub LoadLogins()
        Try
            lstLogins.Items.Clear()
            CheckDatabaseConnection()
            ' Reads the server catalog rather than the program's tables, so every
            ' SQL-authentication login of the instance is listed, not only those with access to
            ' this database. The server's own logins, whose names start with ##, are left out.
            sqlCmdTPForms = New SqlCommand("Select name From sys.sql_logins Where name Not Like '##%' Order By name", cnTpForms)
            Using rdrLogin As SqlDataReader = sqlCmdTPForms.ExecuteReader
                While rdrLogin.Read
                    lstLogins.Items.Add(rdrLogin(0).ToString)
                End While
            End Using
            sqlCmdTPForms = Nothing
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmSQLServerUser - LoadLogins", True)
        End Try
    End Sub

    Private Sub lstLogins_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstLogins.SelectedIndexChanged
        ' Picking a login copies its name into the box that Change Password and Remove act on. The
        ' password boxes are emptied so a password typed for one login is not applied to another.
        ' When the selection is cleared (index -1), the name box keeps its text.
        If lstLogins.SelectedIndex <> -1 Then txtLoginName.Text = lstLogins.Text
        txtPassword.Text = ""
        txtConfirmPassword.Text = ""
    End Sub

    ''' <summary>
    ''' Shared gate of the three buttons. Read-only users without admin level are refused first,
    ''' then a blank login name. With blnNeedPassword True (add, change password) the password must
    ''' be non-blank and equal its confirmation. Remove passes False, so its password boxes are
    ''' ignored. The name is trimmed but the password is not, so leading or trailing spaces count as
    ''' part of the password.
    ''' </summary>
    Private Function CheckEntries(ByVal blnNeedPassword As Boolean) As Boolean
        If blnReadOnly = True And blnAdminLevel = False Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Return False
        End If
        If Trim(txtLoginName.Text) = "" Then
            MsgBox("Enter the login name.", MsgBoxStyle.Information)
            txtLoginName.Focus()
            Return False
        End If
        If blnNeedPassword Then
            If txtPassword.Text = "" Then
                MsgBox("Enter the password.", MsgBoxStyle.Information)
                txtPassword.Focus()
                Return False
            End If
            If txtPassword.Text <> txtConfirmPassword.Text Then
                MsgBox("The password and its confirmation differ.", MsgBoxStyle.Information)
                txtConfirmPassword.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Every batch gets the same three parameters whether it uses them or not: the trimmed login
    ''' name, the password as typed, and the database of the open connection.
    ''' </summary>
    Private Sub RunProcedures(ByVal strSql As String, ByVal strDone As String)
        Try
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(strSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@Login", Trim(txtLoginName.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@Password", txtPassword.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Database", cnTpForms.Database)
            sqlCmdTPForms.ExecuteNonQuery()
            sqlCmdTPForms = Nothing
            ' Reached only when ExecuteNonQuery returned without an exception, so the done message
            ' follows a batch the server accepted.
            MsgBox(strDone, MsgBoxStyle.Information)
        Catch ex As SqlException
            ' The server refuses, for example, a login that exists or a weak password; its
            ' message says why.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmSQLServerUser - RunProcedures", True)
        End Try
        ' Runs after success and after failure, so the list always reflects the server afterwards.
        LoadLogins()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not CheckEntries(True) Then Exit Sub
        ' The order matters: the login must exist before it can be made a user of this database,
        ' and the user must exist before it can join db_owner. The new login's default database is
        ' the one this program is connected to.
        RunProcedures("Exec sp_addlogin @loginame=@Login, @passwd=@Password, @defdb=@Database" & vbCrLf & _
                      "Exec sp_grantdbaccess @loginame=@Login" & vbCrLf & _
                      "Exec sp_addrolemember @rolename='db_owner', @membername=@Login", "Login added.")
    End Sub

    Private Sub btnChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePassword.Click
        If Not CheckEntries(True) Then Exit Sub
        ' With @old Null the password is set without the old one, which the server allows only to
        ' a connection that may alter logins.
        RunProcedures("Exec sp_password @old=Null, @new=@Password, @loginame=@Login", "Password changed.")
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If Not CheckEntries(False) Then Exit Sub
        If MsgBox("Remove the login " & Trim(txtLoginName.Text) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' The database user of that name is removed first, only when one exists here, so the login
        ' is not left mapped to a user of this database when it is dropped.
        RunProcedures("If Exists (Select 1 From sys.database_principals Where name=@Login) Exec sp_revokedbaccess @name_in_db=@Login" & vbCrLf & _
                      "Exec sp_droplogin @loginame=@Login", "Login removed.")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
