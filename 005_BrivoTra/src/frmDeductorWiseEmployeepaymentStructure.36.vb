' Event handlers for the deductor-wise payment structure form. One handler saves
' attendance-register grid rows into the attendance register table through a DataSet and a
' SqlDataAdapter, locking each cell it saves. Two handlers set or clear per-column hide flags in
' SalarySheetStructure for the current deductor. Others unlock a salary row for manual edits or
' pass the save and import buttons to their routines. The database handlers share the form-level
' StrSql, sqlCmdTPForms, sqlReaderTPForms and cnTpForms: CheckDatabaseConnection runs before
' cnTpForms is used, and each Finally block clears the shared fields and restores the cursor.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves each attendance-grid row that is still open for editing into the month's attendance
    ''' table, either as a new row or as an update to an existing one. It locks each cell as its
    ''' value is copied. All rows are written in one adapter Update at the end.
    ''' </summary>
    Private Sub mnuSaveAttRegister_Click(sender As System.Object, e As System.EventArgs) Handles mnuSaveAttRegister.Click
        ' Holds (row, column, previous Locked) for every column of each row this save touches, so
        ' the Catch block can undo the locking if any step fails.
        Dim lstLockState As New List(Of Tuple(Of Integer, Integer, Boolean))
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim adpAttendance As New SqlDataAdapter
            Dim ds As New DataSet
            Dim dt As New DataTable
            Dim dr As DataRow
            Dim strWhere As String
            Dim strEncashColumn As String
            Dim cmdBuilder As SqlCommandBuilder
            Dim i As Integer
            ' Only this deductor's rows for the chosen AY and month are loaded. dt.Select below
            ' therefore has to tell rows apart only by employee, AY and month name. The month is
            ' matched on upper case so stored case does not matter.
            StrSql = "Select * From [Employee Attaindence Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And DeductorId=" & intDeductorId.ToString() & " And AY=@AY And Upper(MonthName)=@MonthName"
            CheckDatabaseConnection()
            adpAttendance = New SqlDataAdapter(StrSql, cnTpForms)
            ' AY is the first four characters of the financial-year combo text. The same value
            ' goes into the filter and into new rows.
            adpAttendance.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adpAttendance.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(cboMonth.Text))
            adpAttendance.Fill(ds, "AttendanceDetails")
            dt = ds.Tables("AttendanceDetails")
            Dim intVariableCalCulationColumnStart As Integer
            For intRow As Integer = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
                ' A save locks column 6, so a row saved before is skipped on the next save unless
                ' its column 6 has been unlocked again. Rows with a blank paid-leave cell are
                ' never saved.
                If sprAttaindenceReg_Sheet1.Cells(intRow, 6).Locked = False And Trim(sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text) <> "" Then
                    For i = 0 To sprAttaindenceReg_Sheet1.ColumnCount - 1
                        ' The snapshot is taken before any cell in the row is locked, so the
                        ' values recorded are the states to restore.
                        lstLockState.Add(Tuple.Create(intRow, i, sprAttaindenceReg_Sheet1.Cells(intRow, i).Locked))
                    Next
                    If intAttLeaveEncashmentColumn <= 0 Then
                        intVariableCalCulationColumnStart = sprAttaindenceReg_Sheet1.ColumnCount - 13
                    Else
                        intVariableCalCulationColumnStart = sprAttaindenceReg_Sheet1.ColumnCount - (sprAttaindenceReg_Sheet1.ColumnCount - 13)
                    End If

                    ' The filter uses the employee id from column 0 of the attendance grid, with
                    ' AY and month quoted as strings. At most one matching row per employee is
                    ' expected, since later code reads only element 0 of the match.
                    strWhere = "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And EmployeeId=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Value.ToString() & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName='" & cboMonth.Text & "'"
                    ' When no row matches, a new DataRow is filled and added. Otherwise the
                    ' existing row is overwritten field by field in the Else branch.
                    If dt.Select(strWhere).Length = 0 Then
                        dr = dt.NewRow()
                        dr("DeductorAssesseeNo") = intDeductorAssesseeNo
                        dr("DeductorId") = intDeductorId
                        ' EmployeeId and EmpName come from the payment-summary grid at the same
                        ' row index. Both grids must list employees in the same order, or the new
                        ' row gets another employee's id.
                        dr("EmployeeId") = Math.Round(sprpaymentSummary_Sheet1.Cells(intRow, 0).Value)
                        dr("EmpName") = sprpaymentSummary_Sheet1.Cells(intRow, 1).Text
                        dr("ClassName") = sprAttaindenceReg_Sheet1.Cells(intRow, 2).Text
                        dr("AY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        dr("MonthName") = cboMonth.Text
                        ' Val turns blank or non-numeric text into 0 and stops at the first
                        ' non-numeric character, so "12.5 days" is stored as 12.5.
                        dr("WorhinkDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Text)
                        dr("PresentDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text)
                        ' Each cell is locked right after its value is taken, so the saved figures
                        ' cannot be edited in the grid afterwards.
                        sprAttaindenceReg_Sheet1.Cells(intRow, 5).Locked = True
                        dr("Unpaidleaves") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 7).Locked = True
                        dr("TotalLeaves") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text)
                        dr("NoOfShift") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 6).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 6).Locked = True
                        dr("NoOfWeekDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 8).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 8).Locked = True
                        dr("OvertimrHrs") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeHrsColumn).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeHrsColumn).Locked = True
                        dr("HolidayOTHr") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForHoliday).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForHoliday).Locked = True
                        dr("WeekdayOffOTHr") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayoff).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayoff).Locked = True
                        dr("WeekDayCumHolidayOTHr") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayCumHoliday).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayCumHoliday).Locked = True
                        dr("Commission") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialCommission).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialCommission).Locked = True
                        dr("SpecialDeduction") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Locked = True

                        'For Leave Balance
                        For i = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                            ' Leave-balance columns are matched to table columns by the header
                            ' text in header row 1. A header with no matching column throws.
                            ' Update is then never reached, so nothing is written, and cells in
                            ' earlier rows get their lock state back.
                            dr(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text) = Val(sprAttaindenceReg_Sheet1.Cells(intRow, i).Text)
                            sprAttaindenceReg_Sheet1.Cells(intRow, i).Locked = True
                        Next
                        dr("ExtraWorkingDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttExtraWorkingDays).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAttExtraWorkingDays).Locked = True
                        dr("LayOff") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff).Locked = True
                        dr("PaidHolidays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttPaidHoliday).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAttPaidHoliday).Locked = True
                        ' PaidLayOff is read from the column just right of LayOff, using the cell
                        ' Value rather than its Text.
                        dr("PaidLayOff") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff + 1).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff + 1).Locked = True
                        If intAttLeaveEncashmentColumn > 0 Then
                            ' Encashment fields are written only when the row's encashment cell
                            ' value is True. Otherwise EncashFlag and the Encash columns are left
                            ' unset on the new row.
                            If sprAttaindenceReg_Sheet1.Cells(intRow, intAttLeaveEncashmentColumn).Value = True Then
                                sprAttaindenceReg_Sheet1.Cells(intRow, intAttLeaveEncashmentColumn).Locked = True
                                dr("EncashFlag") = 1
                                For i = intAttLeaveEncashmentColumn + 1 To sprAttaindenceReg_Sheet1.ColumnCount - 1
                                    ' Each column after the encashment column maps to a table
                                    ' column named "Encash" plus its header-row-1 text. A header
                                    ' "PL" maps to EncashPL. This reuses strWhere, which is
                                    ' rebuilt for the next row anyway.
                                    strWhere = "Encash" + sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text
                                    dr(strWhere) = Val(sprAttaindenceReg_Sheet1.Cells(intRow, i).Text)
                                    sprAttaindenceReg_Sheet1.Cells(intRow, i).Locked = True
                                Next
                            End If
                        End If
                        ' The row is only added to the in-memory table here. It reaches the
                        ' database through the Update call after the loop.
                        dt.Rows.Add(dr)
                    Else
                        ' Each assignment runs dt.Select again on the same filter and edits the
                        ' first match in place. This marks the row Modified, so Update issues an
                        ' UPDATE for it.
                        dt.Select(strWhere)(0)("EmpName") = sprpaymentSummary_Sheet1.Cells(intRow, 1).Text
                        dt.Select(strWhere)(0)("ClassName") = sprAttaindenceReg_Sheet1.Cells(intRow, 2).Text
                        dt.Select(strWhere)(0)("WorhinkDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Text)
                        dt.Select(strWhere)(0)("PresentDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 5).Locked = True
                        dt.Select(strWhere)(0)("Unpaidleaves") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 7).Locked = True
                        dt.Select(strWhere)(0)("TotalLeaves") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text)
                        dt.Select(strWhere)(0)("NoOfShift") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 6).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 6).Locked = True
                        dt.Select(strWhere)(0)("NoOfWeekDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 8).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 8).Locked = True
                        dt.Select(strWhere)(0)("OvertimrHrs") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeHrsColumn).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeHrsColumn).Locked = True
                        dt.Select(strWhere)(0)("HolidayOTHr") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForHoliday).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForHoliday).Locked = True
                        dt.Select(strWhere)(0)("WeekdayOffOTHr") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayoff).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayoff).Locked = True
                        dt.Select(strWhere)(0)("WeekDayCumHolidayOTHr") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayCumHoliday).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayCumHoliday).Locked = True
                        dt.Select(strWhere)(0)("Commission") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialCommission).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialCommission).Locked = True
                        dt.Select(strWhere)(0)("SpecialDeduction") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Locked = True

                        'For Leave Balance
                        For i = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                            ' Same header-text mapping as the new-row branch. An unmatched header
                            ' throws here too, after the earlier assignments in this row have
                            ' changed the in-memory row.
                            dt.Select(strWhere)(0)(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text) = Val(sprAttaindenceReg_Sheet1.Cells(intRow, i).Text)
                            sprAttaindenceReg_Sheet1.Cells(intRow, i).Locked = True
                        Next
                        dt.Select(strWhere)(0)("ExtraWorkingDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttExtraWorkingDays).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAttExtraWorkingDays).Locked = True
                        dt.Select(strWhere)(0)("LayOff") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff).Locked = True
                        dt.Select(strWhere)(0)("PaidHolidays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttPaidHoliday).Text)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAttPaidHoliday).Locked = True
                        dt.Select(strWhere)(0)("PaidLayOff") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff + 1).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff + 1).Locked = True
                        If intAttLeaveEncashmentColumn > 0 Then
                            If sprAttaindenceReg_Sheet1.Cells(intRow, intAttLeaveEncashmentColumn).Value = True Then
                                sprAttaindenceReg_Sheet1.Cells(intRow, intAttLeaveEncashmentColumn).Locked = True
                                dt.Select(strWhere)(0)("EncashFlag") = 1
                                For i = intAttLeaveEncashmentColumn + 1 To sprAttaindenceReg_Sheet1.ColumnCount - 1
                                    strEncashColumn = "Encash" + sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text
                                    dt.Select(strWhere)(0)(strEncashColumn) = Val(sprAttaindenceReg_Sheet1.Cells(intRow, i).Text)
                                    sprAttaindenceReg_Sheet1.Cells(intRow, i).Locked = True
                                Next
                            End If
                        End If
                    End If
                    ' Variable-deduction cells up to the arrears column are locked together with
                    ' the rest of the row, but their values are not copied into the table.
                    If intVariableDeductionColumnStart > 0 Then
                        For i = intVariableDeductionColumnStart To intAttArearsColumn - 1
                            sprAttaindenceReg_Sheet1.Cells(intRow, i).Locked = True
                        Next
                    End If
                End If
            Next
            cmdBuilder = New SqlCommandBuilder()
            ' Attaching a SqlCommandBuilder lets the adapter generate INSERT and UPDATE commands
            ' from the SELECT. UPDATE generation needs a primary key or unique column in the
            ' returned table.
            cmdBuilder = New SqlCommandBuilder(adpAttendance)
            ' Added rows are inserted and modified rows are updated in one call. If it throws, the
            ' Catch block restores every lock recorded above.
            adpAttendance.Update(ds, "AttendanceDetails")
            Exit Sub
        Catch ex As Exception
            ' Restores each recorded cell lock state, so rows saved before the failure become
            ' editable again, just as if nothing had been saved.
            For Each tplLock As Tuple(Of Integer, Integer, Boolean) In lstLockState
                sprAttaindenceReg_Sheet1.Cells(tplLock.Item1, tplLock.Item2).Locked = tplLock.Item3
            Next
            LogError(ex.Message, "mnuSaveAttRegister_Click", True)
        Finally
            ' Clears the form-level SQL text and command shared with the other handlers, and
            ' closes the shared reader if one is open.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms?.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Marks the salary-sheet columns in the current selection as hidden for non-admin users,
    ''' storing one SalarySheetStructure row per column name for this deductor.
    ''' </summary>
    Private Sub mnuHideSalarySheetColumn_Click(sender As System.Object, e As System.EventArgs) Handles mnuHideSalarySheetColumn.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim strColName As String
            Dim intColumn As Integer
            Dim intColumnCount As Integer
            Dim i As Integer
            Dim lstColNames As New List(Of String)
            ' Nothing happens without a selection. Only a first selection whose RowCount is -1
            ' goes on to the prompt; any other selection ends with no message.
            If sprpaymentSummary_Sheet1.GetSelections.Length = 0 Then
                Exit Sub
            End If
            If sprpaymentSummary_Sheet1.GetSelections(0).RowCount = -1 Then
                If MsgBox("This will hide the selected column for the Users other than admin level.Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
                StrSql = ""
                For i = 0 To sprpaymentSummary_Sheet1.GetSelections.Length - 1
                    intColumn = sprpaymentSummary_Sheet1.GetSelection(i).Column
                    intColumnCount = sprpaymentSummary_Sheet1.GetSelection(i).ColumnCount
                    For intColumn = intColumn To intColumn + intColumnCount - 1
                        ' Earning columns from 6 to just before gross salary, and deduction
                        ' columns between gross salary and salary-after-deduction, take their name
                        ' from header row 1. All other columns use header row 0. With gross at 15,
                        ' column 10 uses row 1 and column 15 uses row 0.
                        If intColumn >= 6 And intColumn <= intGrossSalaryColumn - 1 Then
                            strColName = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text
                        ElseIf intColumn >= intGrossSalaryColumn + 1 And intColumn <= intSalaryAfterDeduction - 1 Then
                            strColName = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text
                        Else
                            strColName = sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text
                        End If
                        ' A delete is paired with each insert, so re-hiding a column replaces its
                        ' row instead of duplicating it. The parameter suffix is the list count
                        ' before Add, so the first column uses @ColName0 and the second @ColName1,
                        ' matching the list index bound below.
                        StrSql += vbCrLf & "Delete From [SalarySheetStructure] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And ColName=@ColName" & lstColNames.Count
                        StrSql += vbCrLf & "Insert Into [SalarySheetStructure] (DeductorAssesseeNo,ColName,HideCol) Values (" & intDeductorAssesseeNo.ToString & ",@ColName" & lstColNames.Count & ",1)"
                        lstColNames.Add(strColName)
                    Next
                Next
                If Trim(StrSql) <> "" Then
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    ' Binds each collected column name to the parameter whose number equals its
                    ' list index. All delete/insert pairs then run as one batch on one command.
                    For i = 0 To lstColNames.Count - 1
                        sqlCmdTPForms.Parameters.AddWithValue("@ColName" & i, lstColNames(i))
                    Next
                    ' A CommandTimeout of 0 lets the batch run without a time limit.
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                End If
            End If
            Exit Sub
        Catch ex As Exception
            LogError(ex.Message, "mnuHideSalarySheetColumn_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms?.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every SalarySheetStructure row for this deductor. This clears
    ''' all hide flags the hide handler set, not only those for selected columns.
    ''' </summary>
    Private Sub mnuUnhideSalarySheetColumn_Click(sender As System.Object, e As System.EventArgs) Handles mnuUnhideSalarySheetColumn.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If MsgBox("Do you want to unhide all the columns that you have kept hidden for other than admin level users?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            StrSql = "Delete From SalarySheetStructure Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            MsgBox("All the columns get unhidden successfully.")
            Exit Sub
        Catch ex As Exception
            LogError(ex.Message, "mnuUnhideSalarySheetColumn_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms?.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Flips the Locked state of each earning and deduction cell in the row, from column 6 up to
    ''' the column before payment mode.
    ''' </summary>
    Private Sub LockUnlockTOModifySalaryDetails(intRow As Integer)
        Dim intColumn As Integer
        ' Each cell is flipped on its own, so calling this twice on the same row restores the
        ' earlier states. A row with mixed states stays mixed, only inverted.
        For intColumn = 6 To intPaymentModeColumn - 1
            sprpaymentSummary_Sheet1.Cells(intRow, intColumn).Locked = Not sprpaymentSummary_Sheet1.Cells(intRow, intColumn).Locked
        Next
    End Sub


    ''' <summary>
    ''' Remembers the active row in intModifyRow and toggles that row's salary cells. Choosing the
    ''' menu again on the same row locks them again.
    ''' </summary>
    Private Sub mnuModifySalaryDetails_Click(sender As System.Object, e As System.EventArgs) Handles mnuModifySalaryDetails.Click
        intModifyRow = 0
        intModifyRow = sprpaymentSummary_Sheet1.ActiveRowIndex
        LockUnlockTOModifySalaryDetails(sprpaymentSummary_Sheet1.ActiveRowIndex)
        MsgBox("All Earning & Deduction Cells will be editable. Calculation like Total, PF,PT, TDS will not be calculated if you will edit the amount you will have to edit all if modifying any amount.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Delegates all work to SaveAttendanceDetails.
    ''' </summary>
    Private Sub butSaveAttendanceDetails_Click(sender As System.Object, e As System.EventArgs) Handles butSaveAttendanceDetails.Click
        SaveAttendanceDetails()
    End Sub

    ''' <summary>
    ''' Chooses an attendance import routine. Without the Excel attendance-and-paid-leave flag, the
    ''' general importer runs. With the flag set, one LicenseTPCRN value selects one dedicated
    ''' importer and every other value selects the other.
    ''' </summary>
    Private Sub butImportAttendanceTemplate_Click(sender As System.Object, e As System.EventArgs) Handles butImportAttendanceTemplate.Click
        If blnImportAttendanceAndPaidLeaveFromExcel Then
            If LicenseTPCRN = "1559821910" Then
                ImportAttendanceTemplateCalrovioGroup()
            Else
                ImportAttendanceTemplateVeltetra()
            End If
        Else
            ImportAttendanceTemplateGeneral()
        End If
    End Sub

End Class
