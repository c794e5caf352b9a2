Imports System.Data.SqlClient

Partial Public Class frmEnterPrizePermissionSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assessee number of the organisation whose branches the branch panel shows.
    ''' </summary>
    Dim lngBranchAssesseeNo As Long

    ''' <summary>
    ''' Lists the users of [Login Details] (one spare row for a new one) and the permission levels
    ''' other than the built-in Admin, and shows the rights of the first level.
    ''' </summary>
    Private Sub frmEnterPrizePermissionSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The user list and the level list are both read through the shared reader and command, so
        ' each reader must be closed before the next query runs; the Finally closes it again if an
        ' exception left it open.
        Try
            Cursor = Cursors.WaitCursor
            ' The flag stays set while the grids and the level list are filled, so any handler
            ' that checks blnFormLoadInprogress can treat these changes as programmatic and not as
            ' user edits.
            blnFormLoadInprogress = True
            grpuserPermissions.Visible = False
            grpPermittedBranch.Visible = False
            Dim i As Integer = 0
            ' Setting the row count to 0 and then to 1 drops every row from a previous load and
            ' leaves one blank row for typing a new user.
            sprUserList_Sheet1.RowCount = 0
            sprUserList_Sheet1.RowCount = 1
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Select UserID,Password From [Login Details] Where UserID Is Not Null And UserID <> '' Order By UserID", cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            While sqlReaderTPForms.Read
                ' The grid grows one row ahead of the reader, so one blank row always stays at the
                ' end. With RowCount 1 and i = 0, the row count becomes 2 before row 0 is filled;
                ' after three users it is 4, and row 3 is the spare.
                If i >= sprUserList_Sheet1.RowCount - 1 Then sprUserList_Sheet1.RowCount = sprUserList_Sheet1.RowCount + 1
                sprUserList_Sheet1.Cells(i, 0).Text = sqlReaderTPForms("UserID")
                ' The password cell gets an empty string when the column holds DBNull.
                sprUserList_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms("Password")), "", sqlReaderTPForms("Password"))
                i = i + 1
            End While
            sqlReaderTPForms.Close()

            cboPermissionLevels.Items.Clear()
            ' Admin is filtered out case-insensitively, so it never appears in the list and cannot
            ' be renamed or deleted from here.
            sqlCmdTPForms = New SqlCommand("Select Distinct AccessLevel From [EnterPrize Securables Details] Where AccessLevel Is Not Null And AccessLevel <> '' And Upper(AccessLevel) <> 'ADMIN' Order By AccessLevel", cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            While sqlReaderTPForms.Read
                cboPermissionLevels.Items.Add(sqlReaderTPForms("AccessLevel"))
            End While
            sqlReaderTPForms.Close()
            ' The flag is cleared before the first level is selected, so the selection change
            ' raised by setting SelectedIndex is handled as a real choice.
            blnFormLoadInprogress = False
            If cboPermissionLevels.Items.Count > 0 Then cboPermissionLevels.SelectedIndex = 0
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmEnterPrizePermissionSettings_Load", True)
        Finally
            blnFormLoadInprogress = False
            ' Both change flags are reset, so nothing filled during the load counts as an edit,
            ' including on the error path.
            blnUserChanged = False
            blnPermissionChanged = False
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

#Region "Permission levels"

    ''' <summary>
    ''' A new level starts with the read-only defaults the level list writes for a level it does
    ''' not know yet.
    ''' </summary>
    Private Sub btnAddNewLevel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNewLevel.Click
        ' A read-only user may still change levels if the user is at admin level.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim strLevel As String = Trim(InputBox("Enter the name of the new level.", "New Level"))
        If strLevel = "" Then Exit Sub
        ' The comparison ignores case, so "admin" or a name differing only in case from an
        ' existing level is refused.
        If UCase(strLevel) = "ADMIN" Or LevelListed(strLevel) Then
            MsgBox("The level already exist in your list.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The level is only added to the list here; nothing is written to the database.
        cboPermissionLevels.Items.Add(strLevel)
        cboPermissionLevels.SelectedIndex = cboPermissionLevels.Items.Count - 1
    End Sub

    Private Sub btnModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Try
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            If cboPermissionLevels.SelectedIndex = -1 Then Exit Sub
            Dim strOldLevel As String = cboPermissionLevels.Text
            Dim strLevel As String = Trim(InputBox("Enter the new name of the level " & strOldLevel & ".", "Modify Level Name", strOldLevel))
            ' A case-only rename gets past this check but is then refused by LevelListed. For
            ' example, "clerk" to "Clerk" matches the existing "clerk" entry.
            If strLevel = "" Or strLevel = strOldLevel Then Exit Sub
            If UCase(strLevel) = "ADMIN" Or LevelListed(strLevel) Then
                MsgBox("The level already exist in your list.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Both tables are renamed in one batch and matched on the uppercased old name, so rows
            ' stored in any letter case are renamed; the new name is stored as typed.
            StrSql = "Update [EnterPrize Securables Details] Set AccessLevel=@AccessLevel Where Upper(AccessLevel)=@OldLevel" & vbCrLf & _
                     "Update [User Permissions] Set AccessLevel=@AccessLevel Where Upper(AccessLevel)=@OldLevel"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AccessLevel", strLevel)
            sqlCmdTPForms.Parameters.AddWithValue("@OldLevel", UCase(strOldLevel))
            sqlCmdTPForms.ExecuteNonQuery()
            ' The flag is set while the selected item is replaced in place, so handlers that check
            ' it do not treat the rename as a new selection.
            blnFormLoadInprogress = True
            cboPermissionLevels.Items(cboPermissionLevels.SelectedIndex) = strLevel
            blnFormLoadInprogress = False
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnModify_Click", True)
        Finally
            blnFormLoadInprogress = False
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' A level still given to a user for some organisation is kept.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            If cboPermissionLevels.SelectedIndex = -1 Then Exit Sub
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Select Count(*) From [User Permissions] Where Upper(AccessLevel)=@AccessLevel", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AccessLevel", UCase(cboPermissionLevels.Text))
            ' ExecuteScalar returns an Object, so the count is compared with 0 through late
            ' binding. A count of 2 blocks the delete, while 0 goes on to the confirmation.
            If sqlCmdTPForms.ExecuteScalar > 0 Then
                MsgBox("The level " & cboPermissionLevels.Text & " is assigned to users. Change their permissions first.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If MsgBox("Delete the level " & cboPermissionLevels.Text & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            ' Only the level's securable rights are deleted; the earlier count makes sure no [User
            ' Permissions] rows still name it.
            sqlCmdTPForms = New SqlCommand("Delete From [EnterPrize Securables Details] Where Upper(AccessLevel)=@AccessLevel", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AccessLevel", UCase(cboPermissionLevels.Text))
            sqlCmdTPForms.ExecuteNonQuery()
            blnFormLoadInprogress = True
            cboPermissionLevels.Items.RemoveAt(cboPermissionLevels.SelectedIndex)
            ' Only the rights columns are cleared, from column 2 on, so the securable names stay;
            ' the final True clears data only, leaving formatting alone.
            sprLevelPermissions_Sheet1.ClearRange(0, 2, sprLevelPermissions_Sheet1.RowCount, sprLevelPermissions_Sheet1.ColumnCount, True)
            blnFormLoadInprogress = False
            blnPermissionChanged = False
            ' After the removal the first remaining level is reselected, with the flag cleared, so
            ' its rights are shown.
            If cboPermissionLevels.Items.Count > 0 Then cboPermissionLevels.SelectedIndex = 0
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnDelete_Click", True)
        Finally
            blnFormLoadInprogress = False
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The list is checked case-insensitively against each item's ToString.
    ''' </summary>
    Private Function LevelListed(ByVal strLevel As String) As Boolean
        For Each objLevel As Object In cboPermissionLevels.Items
            If UCase(objLevel.ToString) = UCase(strLevel) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Gives the level full rights on every securable listed.
    ''' </summary>
    Private Sub lblSelectAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSelectAll.LinkClicked
        For i As Integer = 0 To sprLevelPermissions_Sheet1.RowCount - 1
            ' Rows with a blank securable name and rows whose read-write cell is locked are
            ' skipped.
            If Trim(sprLevelPermissions_Sheet1.Cells(i, 1).Text) <> "" And Not sprLevelPermissions_Sheet1.Cells(i, 2).Locked Then
                sprLevelPermissions_Sheet1.Cells(i, 2).Value = True
                ' Read-only is cleared with each read-write tick, so a row never has both set.
                sprLevelPermissions_Sheet1.Cells(i, 3).Value = False
            End If
        Next
        blnPermissionChanged = True
    End Sub

    ''' <summary>
    ''' Read-write (column 2) and read-only (column 3) exclude each other.
    ''' </summary>
    Private Sub sprLevelPermissions_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprLevelPermissions.ButtonClicked
        blnPermissionChanged = True
        ' Only ticking a box clears the other one; unticking leaves the other unchanged. For
        ' example, ticking column 3 on a row with column 2 ticked clears column 2.
        If e.Column = 2 And sprLevelPermissions_Sheet1.Cells(e.Row, 2).Value = True Then
            sprLevelPermissions_Sheet1.Cells(e.Row, 3).Value = False
        ElseIf e.Column = 3 And sprLevelPermissions_Sheet1.Cells(e.Row, 3).Value = True Then
            sprLevelPermissions_Sheet1.Cells(e.Row, 2).Value = False
        End If
    End Sub

#End Region

#Region "User permissions and permitted branches"

    ''' <summary>
    ''' Grant (column 2) and the access level mark the user's permissions changed; the branch
    ''' button (column 4) opens the organisation's branches with the ones this user may see.
    ''' </summary>
    Private Sub sprUserpermissions_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprUserpermissions.ButtonClicked
        Try
            ' A click in any column other than 4 only marks the user's permissions as changed.
            If e.Column <> 4 Then
                blnUserPermissionChanged = True
                Exit Sub
            End If
            ' Val reads the leading number of the assessee cell; a blank or non-numeric cell gives
            ' 0, and the panel is not opened.
            lngBranchAssesseeNo = Val(sprUserpermissions_Sheet1.Cells(e.Row, 0).Text)
            If lngBranchAssesseeNo = 0 Then Exit Sub
            ' A Tag of 1 on the button cell takes the branches from the sub-branch list; any other
            ' tag takes them from the employees' branch information.
            If sprUserpermissions_Sheet1.Cells(e.Row, 4).Tag = 1 Then
                StrSql = "Select Distinct BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=@AssesseeNo And BranchName Is Not Null And BranchName <> '' Order By BranchName"
            Else
                StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=@AssesseeNo And BranchName Is Not Null And BranchName <> '' Order By BranchName"
            End If
            Dim dtBranch As New DataTable
            Dim dtPermitted As New DataTable
            CheckDatabaseConnection()
            Dim adBranch As New SqlDataAdapter(StrSql, cnTpForms)
            adBranch.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lngBranchAssesseeNo)
            adBranch.Fill(dtBranch)
            adBranch = New SqlDataAdapter("Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=@AssesseeNo", cnTpForms)
            ' The user is the one on the active row of the user list, matched case-insensitively
            ' against UserName.
            adBranch.SelectCommand.Parameters.AddWithValue("@UserName", UCase(sprUserList_Sheet1.Cells(sprUserList_Sheet1.ActiveRowIndex, 0).Text))
            adBranch.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lngBranchAssesseeNo)
            adBranch.Fill(dtPermitted)
            sprBranchList_Sheet1.RowCount = 0
            sprBranchList_Sheet1.RowCount = dtBranch.Rows.Count
            For i As Integer = 0 To dtBranch.Rows.Count - 1
                sprBranchList_Sheet1.Cells(i, 0).Text = dtBranch.Rows(i)("BranchName")
                ' A branch is ticked when the permitted table has a row with its name. Single
                ' quotes are doubled so that a name containing an apostrophe stays a valid
                ' DataTable.Select filter.
                sprBranchList_Sheet1.Cells(i, 1).Value = (dtPermitted.Select("Branchpermitted='" & Replace(dtBranch.Rows(i)("BranchName"), "'", "''") & "'").Length > 0)
            Next
            lblBranchHeading.Text = "Branches of " & sprUserpermissions_Sheet1.Cells(e.Row, 1).Text
            ' The flag is reset after filling, so opening the panel counts as no change.
            blnPermittedBranchChanged = False
            grpPermittedBranch.Visible = True
            grpPermittedBranch.BringToFront()
        Catch ex As Exception
            Errors.LogError(ex.Message, "sprUserpermissions_ButtonClicked", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Choosing an access level grants the organisation.
    ''' </summary>
    Private Sub sprUserpermissions_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprUserpermissions.ComboCloseUp
        blnUserPermissionChanged = True
        If e.Column = 3 And Trim(sprUserpermissions_Sheet1.Cells(e.Row, 3).Text) <> "" Then sprUserpermissions_Sheet1.Cells(e.Row, 2).Value = True
    End Sub

    ''' <summary>
    ''' Replaces the user's permitted branches of the organisation with the ticked ones.
    ''' </summary>
    Private Sub btnPermit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPermit.Click
        Try
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            ' When nothing was ticked or unticked, the panel is just hidden and the database is
            ' left alone.
            If blnPermittedBranchChanged Then
                Dim cmdParams As New List(Of SqlParameter)
                ' The delete and one insert per ticked branch go in one batch and one round trip.
                ' The delete matches the uppercased user name, while inserts store it as typed.
                ' Parameters are named by grid row, so ticked rows 0 and 3 give @Branch0 and
                ' @Branch3.
                StrSql = "Delete From [UserBranchPermission] Where Upper(UserName)=@UserNameUpper And DeductorAssesseeNo=@AssesseeNo"
                cmdParams.Add(New SqlParameter("@UserNameUpper", UCase(sprUserList_Sheet1.Cells(sprUserList_Sheet1.ActiveRowIndex, 0).Text)))
                cmdParams.Add(New SqlParameter("@UserName", sprUserList_Sheet1.Cells(sprUserList_Sheet1.ActiveRowIndex, 0).Text))
                cmdParams.Add(New SqlParameter("@AssesseeNo", lngBranchAssesseeNo))
                For i As Integer = 0 To sprBranchList_Sheet1.RowCount - 1
                    If sprBranchList_Sheet1.Cells(i, 1).Value = True And Trim(sprBranchList_Sheet1.Cells(i, 0).Text) <> "" Then
                        StrSql = StrSql & vbCrLf & "Insert Into [UserBranchPermission](UserName,DeductorAssesseeNo,Branchpermitted) Values (@UserName,@AssesseeNo,@Branch" & i & ")"
                        cmdParams.Add(New SqlParameter("@Branch" & i, sprBranchList_Sheet1.Cells(i, 0).Text))
                    End If
                Next
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(cmdParams.ToArray())
                ' A CommandTimeout of 0 lets the batch run with no time limit.
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If
            blnPermittedBranchChanged = False
            grpPermittedBranch.Visible = False
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnPermit_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub btnCloseBranch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseBranch.Click
        ' Closing discards any ticks not saved with btnPermit.
        blnPermittedBranchChanged = False
        grpPermittedBranch.Visible = False
    End Sub

    Private Sub lnlSelectAllBranch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnlSelectAllBranch.Click
        For i As Integer = 0 To sprBranchList_Sheet1.RowCount - 1
            sprBranchList_Sheet1.Cells(i, 1).Value = True
        Next
        blnPermittedBranchChanged = True
    End Sub

    Private Sub sprBranchList_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBranchList.ButtonClicked
        blnPermittedBranchChanged = True
    End Sub

#End Region

    ''' <summary>
    ''' Enter moves one column right and wraps to the next row.
    ''' </summary>
    Private Sub sprUserList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles sprUserList.KeyDown, sprUserpermissions.KeyDown, sprLevelPermissions.KeyDown, sprBranchList.KeyDown
        ' Any error in this key handler is ignored.
        On Error Resume Next
        ' One handler serves four grids, so it works on the active sheet of whichever grid raised
        ' the event.
        Dim shtGrid As FarPoint.Win.Spread.SheetView = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet
        Dim intRow As Integer = shtGrid.ActiveRowIndex
        Dim intCol As Integer = shtGrid.ActiveColumnIndex
        If e.KeyCode = Keys.Enter Then
            ' In a four-column sheet, Enter at row 2, column 3 moves to row 3, column 0.
            If intCol >= shtGrid.ColumnCount - 1 Then
                shtGrid.SetActiveCell(intRow + 1, 0)
            Else
                shtGrid.SetActiveCell(intRow, intCol + 1)
            End If
        End If
    End Sub

    Private Sub btnLevel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNewLevel.MouseHover, btnCloseBranch.MouseHover, btnDelete.MouseHover, _
            btnModify.MouseHover, btnPermit.MouseHover, btnSavePermissions.MouseHover
        ' The hover effect comes from frmAttaindenceRegForm and runs only when the colour theme is
        ' on.
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(sender)
        End If
    End Sub

    Private Sub btnLevel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNewLevel.MouseLeave, btnCloseBranch.MouseLeave, btnDelete.MouseLeave, _
            btnModify.MouseLeave, btnPermit.MouseLeave, btnSavePermissions.MouseLeave
        ' The leave effect undoes the hover under the same theme condition.
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(sender)
        End If
    End Sub

End Class
