Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmEnterPrizePermissionSettings
    Inherits System.Windows.Forms.Form

#Region "Refactor Code of Enter prize Permission setting"

    ''' <summary>
    ''' Maintains the application's login users and, per user, their access level for each deductor,
    ''' using two FarPoint Spread sheets over the shared connection cnTpForms. Clicking column 2 of
    ''' the user list first saves any pending user edits, then fills the permissions sheet from
    ''' DeductorInfo left-joined to that user's [User Permissions] rows and shows the permissions
    ''' panel. Apply replaces the user's permission rows with the ticked rows, and Save User
    ''' rewrites the whole [Login Details] table from the user sheet. The flags blnUserChanged and
    ''' blnUserPermissionChanged mark pending edits, and the shared StrSql, sqlCmdTPForms and
    ''' sqlReaderTPForms fields are reset in each Finally block.
    ''' </summary>
    Private Sub sprUserList_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprUserList.ButtonClicked
        Try
            Dim lst As ListBox
            Dim PermissionCombo As ComboBoxCellType
            Dim i As Integer

            Me.Cursor = Cursors.WaitCursor
            ' The flush runs before the column test, so clicking a button in any column saves
            ' pending user edits.
            If blnUserChanged = True Then
                btnSaveUser_Click(sender, e)
            End If
            ' Only the button in column 2 opens the permissions panel.
            If e.Column <> 2 Then
                Exit Sub
            End If


            lst = New ListBox
            PermissionCombo = New ComboBoxCellType
            PermissionCombo.Editable = False

            ' "Admin" is always the first choice, followed by each entry of cboPermissionLevels.
            ' Because Editable is False, column 3 accepts only these values.
            lst.Items.Add("Admin")
            For i = 0 To cboPermissionLevels.Items.Count - 1
                lst.Items.Add(cboPermissionLevels.Items.Item(i))
            Next
            PermissionCombo.ListControl = lst
            sprUserpermissions_Sheet1.Columns(3).CellType = PermissionCombo

            ' Setting RowCount to 0 first drops the previous user's rows, so the sheet starts
            ' again from 50 blank rows.
            sprUserpermissions_Sheet1.RowCount = 0
            sprUserpermissions_Sheet1.RowCount = 50
            i = 0

            ' This check runs after the grid has been cleared, so a blank ID leaves an empty grid
            ' and a hidden panel.
            If Trim(sprUserList_Sheet1.Cells(e.Row, 0).Text) = "" Then
                MsgBox("User ID can not blank.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            lblUserHead.Text = "Effective Permissions for " & sprUserList_Sheet1.Cells(e.Row, 0).Text

            ' The left join keeps every deductor, and AccessLevel is NULL where the user has no
            ' permission row. The unnamed name column is read by ordinal 0.
            StrSql = "Select A.FirstName+' ' +A.MiddleName+ ' '+A.LastName" & _
                     ",A.AssesseeNo" & _
                     ",A.OfficeStatus" & _
                     ",B.AccessLevel" & _
                     " From [DeductorInfo] A" & _
                     " Left Join " & _
                     " (Select DeductorAssesseeNo ,AccessLevel From [User Permissions]" & _
                     " Where Upper(UserID)=@UserID) B" & _
                     " ON  A.AssesseeNo=B.DeductorAssesseeNo" & _
                     " Order By A.FirstName"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' The ID is upper-cased here and compared with Upper(UserID), so the match ignores
            ' case.
            sqlCmdTPForms.Parameters.AddWithValue("@UserID", UCase(sprUserList_Sheet1.Cells(e.Row, 0).Text))
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read
                    ' A row is added when i reaches the last row, which keeps one spare row. For
                    ' example, at i = 49 with 50 rows, the count becomes 51.
                    If i >= sprUserpermissions_Sheet1.RowCount - 1 Then
                        sprUserpermissions_Sheet1.RowCount = sprUserpermissions_Sheet1.RowCount + 1
                    End If
                    sprUserpermissions_Sheet1.Cells(i, 0).Text = sqlReaderTPForms.Item("AssesseeNo")
                    sprUserpermissions_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item(0)) = True, "", sqlReaderTPForms.Item(0))
                    sprUserpermissions_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AccessLevel")) = True, "", sqlReaderTPForms.Item("AccessLevel"))
                    ' OfficeStatus is kept only in the Tag of column 4, with -1 standing for NULL.
                    sprUserpermissions_Sheet1.Cells(i, 4).Tag = IIf(IsDBNull(sqlReaderTPForms.Item("OfficeStatus")) = True, -1, sqlReaderTPForms.Item("OfficeStatus"))
                    ' Column 2 is ticked for each deductor that already has an access level.
                    If Trim(sprUserpermissions_Sheet1.Cells(i, 3).Text) <> "" Then
                        sprUserpermissions_Sheet1.Cells(i, 2).Value = True
                    End If
                    i = i + 1
                End While
            End If
            ' This trims the spare and unused rows, so an empty result leaves zero rows.
            sprUserpermissions_Sheet1.RowCount = i
            sqlReaderTPForms.Close()

            grpuserPermissions.Visible = True
            grpuserPermissions.BringToFront()

        Catch ex As Exception
            Errors.LogError(ex.Message, "sprUserList_ButtonClicked", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The reader may already be closed at this point, which is harmless for SqlDataReader.
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Form Permission Assigning User wise"
    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            ' Read-only users who are not admins leave without saving, and the panel stays open.
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            If blnUserPermissionChanged = True Then
                Dim cmdParams As New List(Of SqlParameter)
                ' Everything goes as one batch: a delete of all the user's rows, followed by one
                ' insert per ticked row.
                StrSql = "Delete From [User Permissions] Where Upper(UserID)=@UserIDUpper"
                cmdParams.Add(New SqlParameter("@UserIDUpper", UCase(sprUserList_Sheet1.Cells(sprUserList_Sheet1.ActiveRowIndex, 0).Text)))
                ' The inserts store the ID in its original case, while the delete matches on upper
                ' case.
                cmdParams.Add(New SqlParameter("@UserID", sprUserList_Sheet1.Cells(sprUserList_Sheet1.ActiveRowIndex, 0).Text))

                Dim i As Integer
                For i = 0 To sprUserpermissions_Sheet1.NonEmptyRowCount - 1
                    ' A row is saved only when its box is ticked and it has a level. A ticked row
                    ' with a blank level is dropped.
                    If sprUserpermissions_Sheet1.Cells(i, 2).Value = True And Trim(sprUserpermissions_Sheet1.Cells(i, 3).Text) <> "" Then
                        ' Parameter names carry the row index so that they stay unique in the
                        ' batch. For example, row 3 uses @AssesseeNo3 and @AccessLevel3.
                        StrSql = StrSql & vbCrLf & "Insert Into" & _
                                 " [User Permissions](UserID,DeductorAssesseeNo,AccessLevel)" & _
                                 " Values (@UserID," & _
                                 "@AssesseeNo" & i & "," & _
                                 "@AccessLevel" & i & ")"
                        cmdParams.Add(New SqlParameter("@AssesseeNo" & i, sprUserpermissions_Sheet1.Cells(i, 0).Text.ToString))
                        cmdParams.Add(New SqlParameter("@AccessLevel" & i, sprUserpermissions_Sheet1.Cells(i, 3).Text))
                    End If
                Next
                If StrSql <> "" Then
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddRange(cmdParams.ToArray())
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                End If
            End If
            ' These lines are skipped on an exception, so the flag stays set and the panel stays
            ' open for a retry.
            blnUserPermissionChanged = False
            grpuserPermissions.Visible = False
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnApply_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The hover and leave effects come from frmAttaindenceRegForm's routines, and only when
    ''' blnApplyColorTheme is set.
    ''' </summary>
    Private Sub btnApply_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnApply)
        End If
    End Sub

    Private Sub btnApply_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnApply)
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Hides the panel without saving and without clearing blnUserPermissionChanged.
        grpuserPermissions.Visible = False
    End Sub
    Private Sub btnExit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnExit)
        End If
    End Sub

    Private Sub btnExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnExit)
        End If
    End Sub

    Private Sub btnSaveUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveUser.Click
        Try
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            If blnUserChanged = True Then
                Dim cmdParams As New List(Of SqlParameter)
                ' Every row of [Login Details] is deleted, then each user row is re-inserted in
                ' the same command.
                StrSql = "Delete From [Login Details]"

                Dim i As Integer
                For i = 0 To sprUserList_Sheet1.NonEmptyRowCount - 1
                    ' Rows with an empty ID are dropped, together with their passwords.
                    If sprUserList_Sheet1.Cells(i, 0).Text <> "" Then
                        StrSql = StrSql & vbCrLf & "Insert Into" & _
                                 " [Login Details](UserID,Password)" & _
                                 " Values (@UserID" & i & ",@Password" & i & ")"
                        cmdParams.Add(New SqlParameter("@UserID" & i, sprUserList_Sheet1.Cells(i, 0).Text))
                        ' The password is saved as the text shown in column 1.
                        cmdParams.Add(New SqlParameter("@Password" & i, sprUserList_Sheet1.Cells(i, 1).Text))
                    End If
                Next
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(cmdParams.ToArray())
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If
            ' This is reached only on success, so a failed save leaves blnUserChanged set.
            blnUserChanged = False
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnSaveUser_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub sprUserList_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprUserList.EditChange
        ' Any edit in either column marks the list for saving before the next permissions load.
        blnUserChanged = True
        Dim i As Integer

        If e.Column = 0 Then
            If Trim(sprUserList_Sheet1.Cells(e.Row, 0).Text) <> "" Then
                For i = 0 To sprUserList_Sheet1.NonEmptyRowCount - 1
                    ' The edited ID is compared with every other non-empty row. A duplicate only
                    ' raises the message: the edit stays, and the list is still marked changed.
                    If sprUserList_Sheet1.Cells(e.Row, e.Column).Text = sprUserList_Sheet1.Cells(i, 0).Text And e.Row <> i Then
                        MsgBox("The User already exist in your list.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub btnSaveUser_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveUser.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSaveUser)
        End If
    End Sub

    Private Sub btnSaveUser_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveUser.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSaveUser)
        End If
    End Sub
#End Region

End Class
