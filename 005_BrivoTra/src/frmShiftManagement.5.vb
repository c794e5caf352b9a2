' Handles the save, copy, delete and grid-editing events of the shift-management form, sending SQL
' through the connection cnTpForms with the command sqlCmdTPForms and the string StrSql. Grid
' edits set the flags blnRuleChanged and blnHourDayBifurcationChanged, and the Save Rule button
' reads those flags to decide whether to call SaveShiftRules and whether to rewrite the hour/day
' split rows. Shift codes move from the details grid, where column 1 is the code, 11 the colour
' and 12 the ShiftID, into the rules and bifurcation grids, whose column 0 keeps that ShiftID in
' its Tag. The save, copy and delete handlers exit when blnReadOnly is set and blnAdminLevel is
' not.
Imports System.Data.SqlClient

Partial Public Class frmShiftManagement
    Inherits System.Windows.Forms.Form

    Private Sub btnSaveRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveRule.Click
        Try
            ' Because = binds tighter than And, this reads as blnReadOnly And (blnAdminLevel =
            ' False), so an admin may still save a read-only form.
            If blnReadOnly And blnAdminLevel = False Then
                Exit Sub
            End If
            If blnRuleChanged = True Then
                ' The rules are saved only after an edit in the rules grid has set blnRuleChanged.
                Call SaveShiftRules(0, cboBranch.Text)
            End If
            ' The split is rewritten only after a split edit, and only while hourly calculation is
            ' ticked, so an unticked box leaves the stored rows as they are.
            If blnHourDayBifurcationChanged = True And chkHourlyBasisCalculation.Checked = True Then
                Dim intRow As Integer
                Dim intCol As Integer
                Dim strDepartmentLevel(3) As String
                ' The combo text is expected as "Department|Level". Part 0 is the department and
                ' part 1 the level; with no "|" the read of part 1 below throws, and the catch
                ' logs it.
                strDepartmentLevel = Split(cboDepartmentLevel1.Text, "|")

                StrSql = ""
                ' Rows are shifts and columns 1 to 12 are hour counts. For example, on a row whose
                ' column 0 Tag is 5, a "0.5" in column 3 gives the values (...,5,3,0.5,1), so
                ' ShiftID 5 counts 0.5 days for 3 hours.
                For intRow = 0 To sprHrBIfurcation_Sheet1.NonEmptyRowCount - 1
                    For intCol = 1 To 12
                        ' Blank cells are skipped, so only the hour counts that were filled in get
                        ' a row.
                        If Trim(sprHrBIfurcation_Sheet1.Cells(intRow, intCol).Text) <> "" Then
                            ' The first INSERT starts the batch and each later one is added after
                            ' a line break, so one command text carries every row.
                            If StrSql = "" Then
                                StrSql = "Insert Into [Shift Hour Day Bifurcation] (DeductorAssesseeNo,Branch,Department,Level,ShiftID,NoOfHR,NoOfDaysToConsider,HourlyCalculationApplicable) " & _
                                " Values (" & intDeductorAssesseeNo.ToString() & ",@Branch,@Department," & _
                                "@Level, " & sprHrBIfurcation_Sheet1.Cells(intRow, 0).Tag.ToString() & "," & _
                                intCol.ToString() & "," & _
                                Val(sprHrBIfurcation_Sheet1.Cells(intRow, intCol).Text).ToString() & "," & IIf(chkHourlyBasisCalculation.Checked = True, 1, 0).ToString() & ")"
                            Else
                                StrSql = StrSql & vbCrLf & "Insert Into [Shift Hour Day Bifurcation] (DeductorAssesseeNo,Branch,Department,Level,ShiftID,NoOfHR,NoOfDaysToConsider,HourlyCalculationApplicable) " & _
                                " Values (" & intDeductorAssesseeNo.ToString() & ",@Branch,@Department," & _
                                "@Level, " & sprHrBIfurcation_Sheet1.Cells(intRow, 0).Tag.ToString() & "," & _
                                intCol.ToString() & "," & _
                                Val(sprHrBIfurcation_Sheet1.Cells(intRow, intCol).Text).ToString() & "," & IIf(chkHourlyBasisCalculation.Checked = True, 1, 0).ToString() & ")"
                            End If
                        End If
                    Next
                Next
                ' While the grid lists shifts the delete is sent even with every cell blank, so
                ' a cleared split is removed for this branch, department and level.
                If sprHrBIfurcation_Sheet1.NonEmptyRowCount > 0 Then
                    ' The DELETE is put in front of the INSERTs, so the old rows for this branch,
                    ' department and level go before the new ones are written in the same batch.
                    ' It matches on upper-cased values, so a difference in letter case still finds
                    ' the old rows.
                    StrSql = "Delete From [Shift Hour Day Bifurcation] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And Upper(Branch)=@UBranch And Upper(Department)=" & _
                    "@UDepartment And Upper(Level)=@ULevel" & vbCrLf & StrSql
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    ' Branch, department and level are sent both as typed, for the INSERTs, and
                    ' upper-cased, for the DELETE's comparison.
                    sqlCmdTPForms.Parameters.AddWithValue("@Branch", cboBranch.Text)
                    sqlCmdTPForms.Parameters.AddWithValue("@Department", strDepartmentLevel(0).ToString().Trim())
                    sqlCmdTPForms.Parameters.AddWithValue("@Level", strDepartmentLevel(1).Trim)
                    sqlCmdTPForms.Parameters.AddWithValue("@UBranch", UCase(cboBranch.Text))
                    sqlCmdTPForms.Parameters.AddWithValue("@UDepartment", UCase(strDepartmentLevel(0).Trim()))
                    sqlCmdTPForms.Parameters.AddWithValue("@ULevel", UCase(strDepartmentLevel(1).Trim()))
                    ' A CommandTimeout of 0 lets the batch run without a time limit, however many
                    ' cells it holds.
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                End If
            End If
            ' This is reached only when no exception was thrown, so after a failed save the flag
            ' stays set and the next click tries again.
            blnHourDayBifurcationChanged = False
        Catch ex As Exception
            Call LogError(ex.Message, "btnSaveRule_Click", True)
        Finally
            ' The shared SQL string and command are released, and any reader still open on the
            ' shared field is closed, so later handlers start fresh.
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            ' The cursor is set back to the default whether the save worked or failed.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCopy_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.MouseHover
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnCopy)
    End Sub

    Private Sub btnCopy_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnCopy)
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
    End Sub

    Private Sub btnSaveRule_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveRule.MouseHover
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnSaveRule)
    End Sub

    Private Sub btnSaveRule_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveRule.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnSaveRule)
    End Sub

    Private Sub AddShiftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddShiftToolStripMenuItem.Click
        Dim intRow, intRowTemp As Integer
        Dim blnAddRow As Boolean
        ' The grid that has focus decides which target gets the shifts: the rules grid or the
        ' hour/day split grid.
        If Me.ActiveControl.Name = "sprShiftRules" Then
            ' Each shift code in the details grid is compared with the codes already in column 0
            ' of the target. The match is exact text, so a code that is already there is never
            ' added twice.
            For intRow = 0 To sprShiftDetails_Sheet1.NonEmptyRowCount - 1
                blnAddRow = True
                For intRowTemp = 0 To sprShiftRules_Sheet1.NonEmptyRowCount - 1
                    If sprShiftDetails_Sheet1.Cells(intRow, 1).Text = sprShiftRules_Sheet1.Cells(intRowTemp, 0).Text Then
                        blnAddRow = False
                        Exit For
                    End If
                Next intRowTemp
                If blnAddRow = True Then
                    ' The new row is added at the end. Its Tag takes the ShiftID from details
                    ' column 12, which the save code later reads from the Tag of column 0.
                    sprShiftRules_Sheet1.RowCount = sprShiftRules_Sheet1.RowCount + 1
                    sprShiftRules_Sheet1.Cells(sprShiftRules_Sheet1.RowCount - 1, 0).Text = sprShiftDetails_Sheet1.Cells(intRow, 1).Text
                    sprShiftRules_Sheet1.Cells(sprShiftRules_Sheet1.RowCount - 1, 0).Tag = sprShiftDetails_Sheet1.Cells(intRow, 12).Text
                    If Trim(sprShiftDetails_Sheet1.Cells(intRow, 11).Tag) <> "" Then
                        ' The colour Tag holds a signed ARGB number as text; Color.Red, for
                        ' example, is stored as "-65536". It is parsed as Int64 and narrowed with
                        ' CInt, and an empty Tag leaves the default colour.
                        sprShiftRules_Sheet1.Cells(sprShiftRules_Sheet1.RowCount - 1, 0).BackColor = Color.FromArgb(CInt(Convert.ToInt64(sprShiftDetails_Sheet1.Cells(intRow, 11).Tag)))
                    End If
                End If
            Next intRow
        ElseIf Me.ActiveControl.Name = "sprHrBIfurcation" Then
            For intRow = 0 To sprShiftDetails_Sheet1.NonEmptyRowCount - 1
                blnAddRow = True
                For intRowTemp = 0 To sprHrBIfurcation_Sheet1.NonEmptyRowCount - 1
                    If sprShiftDetails_Sheet1.Cells(intRow, 1).Text = sprHrBIfurcation_Sheet1.Cells(intRowTemp, 0).Text Then
                        blnAddRow = False
                        Exit For
                    End If
                Next intRowTemp
                If blnAddRow = True Then
                    sprHrBIfurcation_Sheet1.RowCount = sprHrBIfurcation_Sheet1.RowCount + 1
                    sprHrBIfurcation_Sheet1.Cells(sprHrBIfurcation_Sheet1.RowCount - 1, 0).Text = sprShiftDetails_Sheet1.Cells(intRow, 1).Text
                    sprHrBIfurcation_Sheet1.Cells(sprHrBIfurcation_Sheet1.RowCount - 1, 0).Tag = sprShiftDetails_Sheet1.Cells(intRow, 12).Text
                    If Trim(sprShiftDetails_Sheet1.Cells(intRow, 11).Tag) <> "" Then
                        sprHrBIfurcation_Sheet1.Cells(sprHrBIfurcation_Sheet1.RowCount - 1, 0).BackColor = Color.FromArgb(CInt(Convert.ToInt64(sprShiftDetails_Sheet1.Cells(intRow, 11).Tag)))
                    End If
                End If
            Next intRow
        End If
    End Sub

    Private Sub sprShiftDetails_TextTipFetch(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprShiftDetails.TextTipFetch
        ' With On Error Resume Next, a failing appearance setting cannot stop the tip from being
        ' given.
        On Error Resume Next
        e.ShowTip = True
        e.View.TextTipAppearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Regular)
        e.View.TextTipAppearance.BackColor = System.Drawing.Color.Honeydew
        e.View.TextTipAppearance.ForeColor = System.Drawing.Color.BlueViolet
        ' Each column of the details grid gets its own tip text; the index here follows the grid's
        ' column order.
        Select Case e.Column
            Case 0 : e.TipText = "Shift Name (Max 50 Chracter) Cumpulsory field"
            Case 1 : e.TipText = "Write Shift Code.Abbrevation of shift name.Cumpulsory field"
            Case 2 : e.TipText = "Weekday off 1 - If Applicable then only specify."
            Case 3 : e.TipText = "Weekday Off 2 - If Applicable then only specify."
            Case 4 : e.TipText = "Office In Time - Cumpulsory."
            Case 5 : e.TipText = "Office Out Time- Cumpulsory."
            Case 6 : e.TipText = "Half Day"
            Case 7 : e.TipText = "Half Day Incoming Time"
            Case 8 : e.TipText = "Half Day Outgoing Time"
            Case 9 : e.TipText = "Lunch Starting Time."
            Case 10 : e.TipText = "Lunch End Time."
            Case 11 : e.TipText = "Shift Color. You can assign different color to different shift, to make identification easier."
        End Select
    End Sub

    Private Sub sprShiftRules_TextTipFetch(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprShiftRules.TextTipFetch
        On Error Resume Next
        e.ShowTip = True
        e.View.TextTipAppearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Regular)
        e.View.TextTipAppearance.BackColor = System.Drawing.Color.Honeydew
        e.View.TextTipAppearance.ForeColor = System.Drawing.Color.BlueViolet

        ' The tips follow the column order of the rules grid, from the shift code in column 0
        ' through column 12.
        Select Case e.Column
            Case 0 : e.TipText = "Shift Code"
            Case 1 : e.TipText = "tick if Time Flexibility is allowed for shift."
            Case 2 : e.TipText = "Working Hrs. for Full Day"
            Case 3 : e.TipText = "Working Hrs. for Half Day"
            Case 4 : e.TipText = "Combine Grace Period (for Late come & Early Go)"
            Case 5 : e.TipText = "Allowed Grace Period for Late Come"
            Case 6 : e.TipText = "Allowed Grace Period for Early Go"
            Case 7 : e.TipText = "No. of Late/Early instances for considering Hald Day Leave"
            Case 8 : e.TipText = "No. of Late/Early instances for considering Full Day Leave"
            Case 9 : e.TipText = "No. of Hrs. allowed to used by employee in a month."
            Case 10 : e.TipText = "No. of Hrs. allowed to used by employee in a month."
            Case 11 : e.TipText = "No.of instances for which the Employee can use relaxation Hrs."
            Case 12 : e.TipText = "Tick if Extra working Hrs. should be considered for Half / Full Day computation."
        End Select
    End Sub

    Private Sub sprHrBIfurcation_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprHrBIfurcation.ComboSelChange
        ' Choosing an item in a split combo counts as an edit, so the next Save Rule rewrites the
        ' split.
        blnHourDayBifurcationChanged = True
    End Sub

    Private Sub sprHrBIfurcation_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprHrBIfurcation.EditChange
        blnHourDayBifurcationChanged = True
    End Sub

    Private Sub chkHourlyBasisCalculation_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHourlyBasisCalculation.CheckStateChanged
        ' The split grid can be edited only while hourly calculation is ticked, the same condition
        ' the save checks.
        If chkHourlyBasisCalculation.Checked = True Then
            sprHrBIfurcation.Enabled = True
        Else
            sprHrBIfurcation.Enabled = False
        End If
    End Sub

    Private Sub PrintShiftRulesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintShiftRulesToolStripMenuItem.Click
        Dim strHeader As String
        ' The printed header carries the title, the deductor name, and the branch with its
        ' department and level.
        strHeader = "/fz""11""/c/fb1Shift Rules" & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & _
                    "/fz""11""/n/c/fb0" & _
                    "/n/fz""11""/n/c/fb1" & cboBranch.Text & " : " & cboDepartmentLevel1.Text
        ' The time of printing is passed as the footer text.
        PrintSpreadSheet(sprShiftRules, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    ''' <summary>
    ''' Copies the shifts of the selected branch to every other branch: each load in copy mode
    ''' leaves the rows without IDs and unlocked, so SaveShiftDetails inserts them as new shifts
    ''' of the branch it is given.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' Nothing is copied unless a branch is selected and the list holds at least one other
        ' branch.
        If cboBranch.SelectedIndex = -1 Or cboBranch.Items.Count < 2 Then Exit Sub
        Dim strFromBranch As String = cboBranch.Text
        If MsgBox("Do you want to copy the shifts of " & strFromBranch & " to all other branches?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        For Each objBranch As Object In cboBranch.Items
            Dim strToBranch As String = cboBranch.GetItemText(objBranch)
            ' Branch names are compared upper-cased, so the source branch is skipped even when its
            ' case differs.
            If UCase(strToBranch) <> UCase(strFromBranch) Then
                blnCopyFromPreviousBranch = True
                ' The source shifts are loaded again before every target, so each save starts from
                ' a freshly loaded copy-mode grid.
                LoadShiftDetails(strFromBranch)
                SaveShiftDetails(CInt(0), strToBranch)
            End If
        Next
        ' After the loop the source branch is loaded once more, so the grid ends up showing its
        ' shifts again.
        LoadShiftDetails(strFromBranch)
    End Sub

    Private Sub mnuDeleteShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteShift.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim intRow As Integer = sprShiftDetails_Sheet1.ActiveRowIndex
        ' An active row past the last filled row is ignored, so nothing happens on blank rows.
        If intRow = -1 Or intRow >= sprShiftDetails_Sheet1.NonEmptyRowCount Then Exit Sub
        ' A row without a ShiftID has not been saved; clearing it is enough.
        If Val(sprShiftDetails_Sheet1.Cells(intRow, 12).Text) = 0 Then
            ' All columns of the row are cleared, ShiftID included.
            sprShiftDetails_Sheet1.ClearRange(intRow, 0, 1, sprShiftDetails_Sheet1.ColumnCount, True)
            Exit Sub
        End If
        If MsgBox("Do you want to delete the shift " & sprShiftDetails_Sheet1.Cells(intRow, 0).Text & " and its rules?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Try
            ' The rules of the shift are deleted before its master row, both in one batch, and the
            ' branch is matched upper-cased.
            StrSql = "Delete From ShiftRules Where DeductorAssesseeNo=@DeductorAssesseeNo And Upper(BranchName)=@BranchName And ShiftID=@ShiftID" & vbCrLf & _
                     "Delete From ShiftMaster Where DeductorAssesseeNo=@DeductorAssesseeNo And Upper(BranchName)=@BranchName And ShiftID=@ShiftID"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@BranchName", UCase(cboBranch.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@ShiftID", Val(sprShiftDetails_Sheet1.Cells(intRow, 12).Text))
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "mnuDeleteShift_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
        ' The branch-change handler runs whether or not the delete worked, so the grids are
        ' reloaded from the database.
        cboBranch_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub sprShiftDetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprShiftDetails.Advance
        ' Moving forward from the last row adds a new empty row, so entry can go on by keyboard.
        If e.AdvanceNext And sprShiftDetails_Sheet1.ActiveRowIndex = sprShiftDetails_Sheet1.RowCount - 1 Then
            sprShiftDetails_Sheet1.RowCount = sprShiftDetails_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>Column 11 holds the shift colour: a click picks it, kept as an ARGB number in the Tag.</summary>
    Private Sub sprShiftDetails_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprShiftDetails.CellClick
        If e.Row < 0 Or e.Column <> 11 Then Exit Sub
        ' Locked rows keep their colour, so a click on them opens no dialog.
        If sprShiftDetails_Sheet1.Rows(e.Row).Locked = True Then Exit Sub
        Dim dlgColor As New ColorDialog
        If dlgColor.ShowDialog() = DialogResult.OK Then
            sprShiftDetails_Sheet1.Cells(e.Row, 11).BackColor = dlgColor.Color
            ' The Tag keeps the colour as text, which the add-shift menu turns back into a Color.
            sprShiftDetails_Sheet1.Cells(e.Row, 11).Tag = dlgColor.Color.ToArgb.ToString
        End If
    End Sub

    ''' <summary>Without a half day (column 6) the half-day in and out times are cleared.</summary>
    Private Sub sprShiftDetails_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprShiftDetails.ComboCloseUp
        ' The half-day times are cleared only when the column 6 combo closes empty.
        If e.Column = 6 And Trim(sprShiftDetails_Sheet1.Cells(e.Row, 6).Text) = "" Then
            sprShiftDetails_Sheet1.Cells(e.Row, 7).ResetText()
            sprShiftDetails_Sheet1.Cells(e.Row, 8).ResetText()
        End If
    End Sub

    Private Sub sprShiftDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprShiftDetails.KeyDown
        Dim intRow As Integer = sprShiftDetails_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprShiftDetails_Sheet1.ActiveColumnIndex
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            ' Ctrl+F opens the shared search on this grid.
            TPFormMain.SearchInSpreadSheet(sprShiftDetails, Keys.F)
        ElseIf e.KeyCode = Keys.Delete And intRow <> -1 And intCol <> -1 Then
            ' Delete clears only a selected cell on an unlocked row.
            If sprShiftDetails_Sheet1.Rows(intRow).Locked = False And sprShiftDetails_Sheet1.IsSelected(intRow, intCol) Then
                sprShiftDetails_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        End If
    End Sub

    Private Sub sprShiftRules_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprShiftRules.EditChange
        ' This flag makes the next Save Rule call SaveShiftRules, and RuleRow records the edited
        ' row.
        blnRuleChanged = True
        RuleRow = e.Row
    End Sub

    ''' <summary>
    ''' Keeps RuleRow (saved by F6) on the row being edited; Enter moves one cell right, Delete
    ''' clears the selected cell.
    ''' </summary>
    Private Sub sprShiftRules_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprShiftRules.KeyDown
        Dim intRow As Integer = sprShiftRules_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprShiftRules_Sheet1.ActiveColumnIndex
        ' Without an active cell the key is ignored and RuleRow keeps its old value.
        If intRow = -1 Or intCol = -1 Then Exit Sub
        RuleRow = intRow
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprShiftRules, Keys.F)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on the last column leaves the active cell where it is.
            If intCol < sprShiftRules_Sheet1.ColumnCount - 1 Then sprShiftRules_Sheet1.SetActiveCell(intRow, intCol + 1)
        ElseIf e.KeyCode = Keys.Delete And intCol > 0 Then
            If sprShiftRules_Sheet1.IsSelected(intRow, intCol) Then
                sprShiftRules_Sheet1.Cells(intRow, intCol).ResetText()
                ' Clearing a cell counts as a rule change, so the next save writes it.
                blnRuleChanged = True
            End If
        End If
    End Sub
End Class
