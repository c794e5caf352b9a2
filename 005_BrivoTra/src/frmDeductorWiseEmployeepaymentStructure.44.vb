Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the attendance grid and the payment summary grid for the chosen month: one row per
    ''' employee of the branch, department, class and PF/ESIC filters who joined by the period end
    ''' and had not left before the period start, and on the payment summary a last row "Total"
    ''' that the caller adds the employee rows into. Attendance comes from the saved attendance
    ''' register of the month, otherwise the whole period is present (days before joining and after
    ''' leaving are unpaid). A month whose salary is saved in [Monthly Salary Details] shows the
    ''' saved figures, read from the same fields ModifyDetails writes; other rows are computed by
    ''' ComputeSalaryOfRow from the pay structure.
    ''' </summary>
    Private Sub LoadEmployeeInfo()
        ' Any runtime error jumps to ErrHandler, which logs it and resumes at CleanUp. The two
        ' loading flags are therefore reset whether the load finishes or fails, though the grids
        ' may then hold only part of the month.
        On Error GoTo ErrHandler
        Dim adMonth As SqlDataAdapter
        Dim dsMonth As New DataSet
        Dim dtSalary, dtAttendance, dtVarAllowance, dtVarDeduction As DataTable
        Dim drEmp, drSaved, drAtt As DataRow
        Dim alPlaced As New ArrayList
        Dim intEmp, intRow, intCol As Integer
        Dim dtPeriodFrom, dtPeriodTo, dtJoin, dtLeave As Date
        Dim dblMonthDays, dblUnpaid, dblArrears As Double
        Dim strFY As String = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
        Dim strEmpID, strFilter, strHeader As String
        Dim cbtArrears As ButtonCellType

        CheckDatabaseConnection()
        ' Both flags stay true while the grids are filled cell by cell and go back to false only
        ' at CleanUp.
        blnLoadAttendanceDetails = True
        blnFormLoading = True
        ' The period bounds come from the labels, not from the month combo. Every join, leave,
        ' advance and registration date below is compared with these two dates.
        dtPeriodFrom = DateValue(lblPeriodFrom.Text)
        dtPeriodTo = DateValue(lblPeriodTo.Text)
        ' The period length counts both ends: 1 April to 30 April gives a DateDiff of 29, plus 1,
        ' so 30 days. It becomes each employee's default working days.
        dblMonthDays = DateDiff(DateInterval.Day, dtPeriodFrom, dtPeriodTo) + 1

        ''Employees of the filters, with their PF and ESIC details (the columns the other routines read from dsEmployee)
        StrSql = "Select A.EmployeeID As MasterID,A.EmpID,A.AssesseeNo,A.UAN,A.NamePrefix,A.FirstName,A.MiddleName,A.LastName,A.FatherName,A.PAN,A.JoinDate,A.LeavingDate,A.Branch,A.Department,A.Class,A.[Group],A.Designation,A.EMail,A.ShiftApplicable,A.EmployementType,A.PaymentMode,A.DoNotComputePT,A.PreventFromEmail,A.PreventEMmailFor," & _
                 "P.PFAccountNo,P.PFApplicable,P.PFApplicableDate,P.PFAmountConsidered,P.FixPFTo15000,P.AlwaysClaculatePFOnBasicOnly,P.VPFApplicable,P.VPFRate,P.VPFAmount,P.VPFDate,S.ESICApplicable,S.ESICEffectiveDate,S.ESICID As ESICNO" & _
                 " From [EmployeeInfo] A Left Join [Employee PFVPF Details] P On P.EmployeeID=A.EmployeeID And P.DeductorAssesseeNo=@DeductorAssesseeNo" & _
                 " Left Join [Employee ESIC Details] S On S.EmployeeID=A.EmployeeID And S.DeductorAssesseeNo=@DeductorAssesseeNo" & _
                 " Where A.DeductorId=@DeductorId"
        ' Index 0 or -1 means all branches. A user other than ADMIN is then limited to the
        ' branches granted in UserBranchPermission, unless the organisation's office type is the
        ' third entry. Any other index filters on the chosen branch name, compared in upper case.
        Select Case cboBranch.SelectedIndex
            Case 0, -1
                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    StrSql = StrSql & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=@DeductorAssesseeNo)"
                End If
            Case Else
                StrSql = StrSql & " And Upper(A.Branch)=@Branch"
        End Select
        If cboDepartment.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(A.Department)=@Department"
        If cboClass.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(A.[Group])=@Group"
        If cboWorkingAT.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(A.WorkingAT)=@WorkingAt"
        ' An employee code typed in the box (Enter reloads the month) shows that employee only.
        If Trim(txtEmpCode.Text) <> "" Then StrSql = StrSql & " And Upper(A.EmpID)=@EmpCode"
        ' Entries 1 and 2 keep employees with or without a PF-applicable row for this deductor.
        ' Entries 3 and 4 do the same for ESIC. Index 0 adds no filter.
        Select Case cboPFStatus.SelectedIndex
            Case 1
                StrSql = StrSql & " And A.EmployeeID In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And PFApplicable=1)"
            Case 2
                StrSql = StrSql & " And A.EmployeeID Not In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And PFApplicable=1)"
            Case 3
                StrSql = StrSql & " And A.EmployeeID In (Select EmployeeID From [Employee ESIC Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And ESICApplicable=1)"
            Case 4
                StrSql = StrSql & " And A.EmployeeID Not In (Select EmployeeID From [Employee ESIC Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And ESICApplicable=1)"
        End Select
        ' The left joins can return an employee once per PF or ESIC row. Ordering by EmployeeID
        ' keeps those rows together, and the loop below places only the first.
        StrSql = StrSql & " Order By A.EmployeeID"
        CheckDatabaseConnection()
        adEmployee = New SqlDataAdapter(StrSql, cnTpForms)
        ' Every parameter is added whether or not its clause was appended, so the SQL text and the
        ' parameter list never need to agree case by case. The branch, department, class, place
        ' and code values are upper-cased to match the Upper() comparisons.
        adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adEmployee.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName & ""))
        adEmployee.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
        adEmployee.SelectCommand.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
        adEmployee.SelectCommand.Parameters.AddWithValue("@Group", UCase(cboClass.Text))
        adEmployee.SelectCommand.Parameters.AddWithValue("@WorkingAt", UCase(cboWorkingAT.Text))
        adEmployee.SelectCommand.Parameters.AddWithValue("@EmpCode", UCase(Trim(txtEmpCode.Text)))
        ' The old employee table is dropped before Fill, so Tables(0) is always this query's
        ' result, which the loop and other routines read by position.
        dsEmployee.Tables.Clear()
        adEmployee.Fill(dsEmployee, "Employee")

        ''The month's saved salary, attendance and variable amounts
        StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And Upper(SalMonth)=@Month"
        adMonth = New SqlDataAdapter(StrSql, cnTpForms)
        adMonth.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adMonth.SelectCommand.Parameters.AddWithValue("@FY", strFY)
        adMonth.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
        ' The month's saved rows go into a local DataSet, one table per source. A month with
        ' nothing saved just gives empty tables, so every Select below returns no rows.
        adMonth.Fill(dsMonth, "Salary")
        dtSalary = dsMonth.Tables("Salary")

        StrSql = "Select * From [Employee Attaindence Register] Where DeductorAssesseeNo=@DeductorAssesseeNo And DeductorId=@DeductorId And AY=@FY And Upper(MonthName)=@Month"
        adMonth = New SqlDataAdapter(StrSql, cnTpForms)
        adMonth.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adMonth.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adMonth.SelectCommand.Parameters.AddWithValue("@FY", strFY)
        adMonth.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
        adMonth.Fill(dsMonth, "Attendance")
        dtAttendance = dsMonth.Tables("Attendance")

        StrSql = "Select * From [Monthly Variable Allowance] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And Upper(SalMonth)=@Month"
        adMonth = New SqlDataAdapter(StrSql, cnTpForms)
        adMonth.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adMonth.SelectCommand.Parameters.AddWithValue("@FY", strFY)
        adMonth.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
        adMonth.Fill(dsMonth, "VariableAllowance")
        dtVarAllowance = dsMonth.Tables("VariableAllowance")

        StrSql = "Select * From [Monthly Variable Deduction] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And Upper(SalMonth)=@Month"
        adMonth = New SqlDataAdapter(StrSql, cnTpForms)
        adMonth.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adMonth.SelectCommand.Parameters.AddWithValue("@FY", strFY)
        adMonth.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
        adMonth.Fill(dsMonth, "VariableDeduction")
        dtVarDeduction = dsMonth.Tables("VariableDeduction")

        ''Pay structures of the year and the years before it, newest first, read by ComputeAllowanceSlab too
        StrSql = "Select A.* From [Deductor Salray Detail] A Where A.DeductorAssesseeNo=@DeductorAssesseeNo And A.DeductorId=@DeductorId And A.AY<=@FY Order By A.AY DESC,A.MonthNo DESC,A.EmployeeID"
        adPayScale = New SqlDataAdapter(StrSql, cnTpForms)
        adPayScale.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adPayScale.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adPayScale.SelectCommand.Parameters.AddWithValue("@FY", strFY)
        ' Clearing before Fill keeps Tables(0) the fresh pay-scale table. The same clear-then-fill
        ' pattern is used for the PT, loan, advance, TDS and overtime sets below.
        dsPayScale.Tables.Clear()
        adPayScale.Fill(dsPayScale, "PayScale")

        ''Professional tax slabs, loan installments and advances falling in the period, monthly TDS and overtime rates
        StrSql = "Select * From [PT Slabs Details] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By State,FinancialYear DESC,intRowNO"
        adPTSlab = New SqlDataAdapter(StrSql, cnTpForms)
        adPTSlab.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        dsPTSLab.Tables.Clear()
        adPTSlab.Fill(dsPTSLab, "PTSlab")

        StrSql = "Select * From [Employee Loan Intstallment details] Where DeductorAssesseeNo=@DeductorAssesseeNo"
        adLoadInstallMent = New SqlDataAdapter(StrSql, cnTpForms)
        adLoadInstallMent.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        dsLoanInstallment.Tables.Clear()
        adLoadInstallMent.Fill(dsLoanInstallment, "LoanInstallment")

        StrSql = "Select * From [Employee Monthly Advance Details] Where DeductorAssesseeNo=@DeductorAssesseeNo"
        adAdvance = New SqlDataAdapter(StrSql, cnTpForms)
        adAdvance.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        dsAdvance.Tables.Clear()
        adAdvance.Fill(dsAdvance, "Advance")

        ' With the month's share the TDS screens keep by month (amounts only where bifurcated).
        StrSql = "Select A.*,B.TotalTDS As MonthTDS From [Employee TDS Computation Details] A Left Join [Employee TDS Adjustment Details] B On B.DeductorAssesseeNo=A.DeductorAssesseeNo And B.EmployeeID=A.EmployeeID And B.FY=A.FY And Upper(B.MonthName)=@Month" & _
                 " Where A.DeductorAssesseeNo=@DeductorAssesseeNo And A.FY=@FY"
        ' The left join keeps every employee's yearly TDS computation even when no monthly split
        ' exists for this month. In that case MonthTDS is DBNull, and ComputeSalaryOfRow then
        ' falls back to the yearly estimate.
        adTDSToDeduct = New SqlDataAdapter(StrSql, cnTpForms)
        adTDSToDeduct.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adTDSToDeduct.SelectCommand.Parameters.AddWithValue("@FY", strFY)
        adTDSToDeduct.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
        dsTDSToDeduct.Tables.Clear()
        adTDSToDeduct.Fill(dsTDSToDeduct, "TDS")

        ' Overtime rates are loaded only when the overtime column is shown, and ComputeSalaryOfRow
        ' reads them only under the same flag. Ordering by FY DESC puts each employee's latest
        ' year first.
        If blnShowOvertimeColumn = True Then
            StrSql = "Select RateperHr,HolidayRate,WeekdayOffRate,HolidayWeekDayOnSameDayRate,EmployeeID From [Employee Overtime Details]" & _
                     " Where DeductorAssesseeNo=@DeductorAssesseeNo And FY<=@FY And Upper(OvertimeMonth)=@Month Order By EmployeeID,FY DESC"
            adOvertimeRate = New SqlDataAdapter(StrSql, cnTpForms)
            adOvertimeRate.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adOvertimeRate.SelectCommand.Parameters.AddWithValue("@FY", strFY)
            adOvertimeRate.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
            dsOvertimeRate.Tables.Clear()
            adOvertimeRate.Fill(dsOvertimeRate, "OTRATE")
        End If

        ' Setting RowCount to 0 first discards the previous month's cells before the full count is
        ' set. The counts are trimmed to the placed rows after the loop, since some employees are
        ' skipped.
        sprAttaindenceReg_Sheet1.RowCount = 0
        sprAttaindenceReg_Sheet1.RowCount = dsEmployee.Tables(0).Rows.Count
        sprpaymentSummary_Sheet1.RowCount = 0
        ' The payment grid gets one extra row for the totals line written after the loop.
        sprpaymentSummary_Sheet1.RowCount = dsEmployee.Tables(0).Rows.Count + 1
        ' strTDSType gets one element per employee plus one, indexed by grid row. Rows whose
        ' employee has no TDS computation keep the default value.
        ReDim strTDSType(dsEmployee.Tables(0).Rows.Count)

        intRow = 0
        For intEmp = 0 To dsEmployee.Tables(0).Rows.Count - 1
            drEmp = dsEmployee.Tables(0).Rows(intEmp)
            strEmpID = drEmp("MasterID").ToString
            ' An employee with more than one PF or ESIC row comes more than once; the first row is the one used.
            If alPlaced.Contains(strEmpID) Then GoTo NextEmployee
            ' dtJoin and dtLeave clamp the employee's working span to the period. With a period of
            ' 1–30 April and a join date of 11 April, dtJoin becomes 11 April. Someone who joins
            ' after the period end or left before its start gets no row at all.
            dtJoin = dtPeriodFrom
            dtLeave = dtPeriodTo
            If IsDate(drEmp("JoinDate").ToString) Then
                If DateValue(drEmp("JoinDate")) > dtPeriodTo Then GoTo NextEmployee
                If DateValue(drEmp("JoinDate")) > dtPeriodFrom Then dtJoin = DateValue(drEmp("JoinDate"))
            End If
            If IsDate(drEmp("LeavingDate").ToString) Then
                If DateValue(drEmp("LeavingDate")) < dtPeriodFrom Then GoTo NextEmployee
                If DateValue(drEmp("LeavingDate")) < dtPeriodTo Then dtLeave = DateValue(drEmp("LeavingDate"))
            End If
            ' The employee is recorded only after passing the date checks, so a skipped duplicate
            ' never stands in for a placed row.
            alPlaced.Add(strEmpID)

            ''Attendance row
            sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text = strEmpID
            ' The row header shows the employee code, which the imports match on; its Tag keeps the UAN for the payslip.
            sprAttaindenceReg_Sheet1.RowHeader.Cells(intRow, 1).Text = drEmp("EmpID").ToString
            sprAttaindenceReg_Sheet1.RowHeader.Cells(intRow, 1).Tag = drEmp("UAN").ToString
            ' The name is joined from prefix, first, middle and last names, with double spaces
            ' reduced to one. An employee without a middle name therefore shows no double gap.
            sprAttaindenceReg_Sheet1.Cells(intRow, 1).Text = Trim(Replace(Trim(drEmp("NamePrefix").ToString & " " & drEmp("FirstName").ToString & " " & drEmp("MiddleName").ToString) & " " & drEmp("LastName").ToString, "  ", " "))
            sprAttaindenceReg_Sheet1.Cells(intRow, 2).Text = drEmp("Class").ToString
            ' Read by position elsewhere: 0 location, 1 department, 2 shift applicable, 4 designation, 5 email, 6 EmpID, 7 employment type.
            sprAttaindenceReg_Sheet1.Cells(intRow, 3).Text = Replace(drEmp("Branch").ToString, ",", " ") & "," & Replace(drEmp("Department").ToString, ",", " ") & "," & _
                IIf(UCase(drEmp("ShiftApplicable").ToString) = "TRUE" Or Val(drEmp("ShiftApplicable").ToString) = 1, "1", "0") & "," & Replace(drEmp("Group").ToString, ",", " ") & "," & _
                Replace(drEmp("Designation").ToString, ",", " ") & "," & Replace(drEmp("EMail").ToString, ",", " ") & "," & Replace(drEmp("EmpID").ToString, ",", " ") & "," & Replace(drEmp("EmployementType").ToString, ",", " ")
            ' The period length is written first as the default working days. Saved attendance
            ' overwrites it on the next lines.
            sprAttaindenceReg_Sheet1.Cells(intRow, 4).Value = dblMonthDays
            ' A saved attendance row for the employee takes over every attendance column. Only the
            ' first matching row is used.
            If dtAttendance.Select("EmployeeId=" & strEmpID).Length > 0 Then
                drAtt = dtAttendance.Select("EmployeeId=" & strEmpID)(0)
                sprAttaindenceReg_Sheet1.Cells(intRow, 4).Value = SavedValue(drAtt, "WorhinkDays")
                sprAttaindenceReg_Sheet1.Cells(intRow, 5).Value = SavedValue(drAtt, "PresentDays")
                sprAttaindenceReg_Sheet1.Cells(intRow, 6).Value = SavedValue(drAtt, "NoOfShift")
                sprAttaindenceReg_Sheet1.Cells(intRow, 7).Value = SavedValue(drAtt, "Unpaidleaves")
                sprAttaindenceReg_Sheet1.Cells(intRow, 8).Value = SavedValue(drAtt, "NoOfWeekDays")
                ' Leave-taken columns between the balance block and the paid-leave column are read
                ' from the field named by each column's header text. A renamed header therefore
                ' loses its saved value.
                For intCol = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                    sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Value = SavedValue(drAtt, sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text)
                Next
                sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Value = SavedValue(drAtt, "TotalLeaves")
                sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeHrsColumn).Value = SavedValue(drAtt, "OvertimrHrs")
                sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForHoliday).Value = SavedValue(drAtt, "HolidayOTHr")
                sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayoff).Value = SavedValue(drAtt, "WeekdayOffOTHr")
                sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayCumHoliday).Value = SavedValue(drAtt, "WeekDayCumHolidayOTHr")
                sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialCommission).Value = SavedValue(drAtt, "Commission")
                sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Value = SavedValue(drAtt, "SpecialDeduction")
                ' The extra-working-days column exists only when its index is positive, so it is
                ' written only then.
                If intAttExtraWorkingDays > 0 Then sprAttaindenceReg_Sheet1.Cells(intRow, intAttExtraWorkingDays).Value = SavedValue(drAtt, "ExtraWorkingDays")
                sprAttaindenceReg_Sheet1.Cells(intRow, intAttPaidHoliday).Value = SavedValue(drAtt, "PaidHolidays")
                sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff).Value = SavedValue(drAtt, "LayOff")
                sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff + 1).Value = SavedValue(drAtt, "PaidLayOff")
            Else
                ' Days of the period before joining and after leaving are unpaid leave.
                dblUnpaid = DateDiff(DateInterval.Day, dtPeriodFrom, dtJoin) + DateDiff(DateInterval.Day, dtLeave, dtPeriodTo)
                sprAttaindenceReg_Sheet1.Cells(intRow, 5).Value = dblMonthDays - dblUnpaid
                sprAttaindenceReg_Sheet1.Cells(intRow, 7).Value = dblUnpaid
                sprAttaindenceReg_Sheet1.Cells(intRow, 8).Value = 0
                ' The same unpaid count goes into the paid-leave column, which ComputeSalaryOfRow
                ' subtracts from the month's days to get the days paid.
                sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Value = dblUnpaid
            End If
            ' Leave balances as the attendance grid works them out after an edit.
            For intCol = 9 To intPaidLeavesbalanceColumn - 1
                If Trim(drEmp("Class").ToString) <> "" Then
                    sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Text = FindBalanceLeaves(Val(strEmpID), drEmp("Class").ToString, IIf(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Tag = 1, True, False), sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text, intRow, intCol)
                Else
                    sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Text = 0
                End If
            Next
            ' Leaves encashed in the month, as the attendance was saved with them (the balances above fill these columns otherwise).
            For Each drEncash As DataRow In dtAttendance.Select("EmployeeId=" & strEmpID)
                ' Encashment is restored only when the grid has an encashment column and the saved
                ' row's EncashFlag reads as yes. Each column after the tick box then takes the
                ' field "Encash" plus its header text.
                If intAttLeaveEncashmentColumn > 0 And IsYes(drEncash("EncashFlag")) Then
                    sprAttaindenceReg_Sheet1.Cells(intRow, intAttLeaveEncashmentColumn).Value = True
                    For intCol = intAttLeaveEncashmentColumn + 1 To sprAttaindenceReg_Sheet1.ColumnCount - 1
                        sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Value = SavedValue(drEncash, "Encash" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text)
                    Next
                End If
            Next
            ' Variable allowances and deductions of the month, matched by the name they were saved under.
            If intAttVariableAllowanceColumnStart > 0 Or intVariableDeductionColumnStart > 0 Then
                ' The scan starts at the first variable allowance column, or at the first variable
                ' deduction column when there are no allowance columns. It stops just before the
                ' arrears column.
                For intCol = IIf(intAttVariableAllowanceColumnStart > 0, intAttVariableAllowanceColumnStart, intVariableDeductionColumnStart) To intAttArearsColumn - 1
                    ' A header Tag, when set, is the name the amount was saved under; otherwise
                    ' the visible header text is used. Single quotes are doubled so that a name
                    ' such as O'Time does not break the Select filter.
                    strHeader = IIf(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Tag & "") <> "", sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Tag & "", sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text)
                    strFilter = "EmployeeID=" & strEmpID & " And AllowanceName='" & Replace(strHeader, "'", "''") & "'"
                    ' Columns from the deduction start onwards are looked up in the variable
                    ' deduction table and the earlier ones in the allowance table. A name with no
                    ' saved row leaves its cell unchanged.
                    If intVariableDeductionColumnStart > 0 And intCol >= intVariableDeductionColumnStart Then
                        If dtVarDeduction.Select(strFilter).Length > 0 Then sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Value = SavedValue(dtVarDeduction.Select(strFilter)(0), "VariableDeductionAmount")
                    ElseIf dtVarAllowance.Select(strFilter).Length > 0 Then
                        sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Value = SavedValue(dtVarAllowance.Select(strFilter)(0), "VariableAllowance")
                    End If
                Next
            End If
            ' Arrears paid this month show as a button with their total, as btnSaveArrears_Click leaves it.
            dblArrears = 0
            ' Arrears are summed over sprArrears columns 3 to ColumnCount - 3, each read from the
            ' field named by that column's label. An arrears row of 1000 basic and 200 HRA gives a
            ' button showing 1200.
            For Each drArrear As DataRow In dsArrears.Tables(0).Select("EmployeeID=" & strEmpID)
                For intCol = 3 To sprArrears_Sheet1.ColumnCount - 3
                    dblArrears = dblArrears + SavedValue(drArrear, sprArrears_Sheet1.Columns(intCol).Label)
                Next
            Next
            ' Only a non-zero total turns the arrears cell into a button. A row without arrears
            ' keeps the column's own cell type.
            If dblArrears <> 0 Then
                cbtArrears = New ButtonCellType
                cbtArrears.ButtonColor = Color.FromArgb(195, 225, 255)
                cbtArrears.Text = dblArrears.ToString
                sprAttaindenceReg_Sheet1.Cells(intRow, intAttArearsColumn).CellType = cbtArrears
            End If

            ''Payment row
            sprpaymentSummary_Sheet1.Cells(intRow, 0).Text = strEmpID
            ' The bank details of the payslip are found by the employee's assessee number.
            sprpaymentSummary_Sheet1.Cells(intRow, 0).Tag = Val(drEmp("AssesseeNo").ToString)
            sprpaymentSummary_Sheet1.RowHeader.Cells(intRow, 1).Text = drEmp("EmpID").ToString
            ' The payment row repeats the name already built for the attendance row instead of
            ' rebuilding it.
            sprpaymentSummary_Sheet1.Cells(intRow, 1).Text = sprAttaindenceReg_Sheet1.Cells(intRow, 1).Text
            ' Element 2 is the branch key SaveAttendanceDetails reads.
            sprpaymentSummary_Sheet1.Cells(intRow, 1).Tag = Replace(drEmp("EmpID").ToString, ",", " ") & "," & Replace(drEmp("Designation").ToString, ",", " ") & "," & Replace(drEmp("Branch").ToString, ",", " ")
            ' Working days default to the attendance grid's column 4, which holds either the saved
            ' value or the period length. A saved salary row overwrites it below.
            sprpaymentSummary_Sheet1.Cells(intRow, 2).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Value)
            If intAttExtraWorkingDays > 0 Then sprpaymentSummary_Sheet1.Cells(intRow, 5).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttExtraWorkingDays).Value)
            If dsTDSToDeduct.Tables(0).Select("EmployeeID=" & strEmpID).Length > 0 Then
                ' strTDSType keeps the estimate type of the employee's TDS computation, indexed by
                ' grid row.
                strTDSType(intRow) = Val(dsTDSToDeduct.Tables(0).Select("EmployeeID=" & strEmpID)(0)("EstimateTDSType").ToString)
            End If
            ' A saved salary row is shown as it was saved and nothing is recomputed. Editing the
            ' pay structure therefore does not change a month that is already saved.
            If dtSalary.Select("EmployeeID=" & strEmpID).Length > 0 Then
                drSaved = dtSalary.Select("EmployeeID=" & strEmpID)(0)
                sprpaymentSummary_Sheet1.Cells(intRow, 2).Value = SavedValue(drSaved, "WorkingDays")
                sprpaymentSummary_Sheet1.Cells(intRow, 3).Value = SavedValue(drSaved, "ActualWorkingDays")
                sprpaymentSummary_Sheet1.Cells(intRow, 4).Value = SavedValue(drSaved, "NoofShift")
                ' Earnings and deduction heads between column 6 and the PF column are read by
                ' their header text. The gross column is skipped here because it is saved as
                ' GrossSalary rather than under its header.
                For intCol = 6 To intPFColumn - 1
                    If intCol <> intGrossSalaryColumn Then sprpaymentSummary_Sheet1.Cells(intRow, intCol).Value = SavedValue(drSaved, sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text)
                Next
                sprpaymentSummary_Sheet1.Cells(intRow, intGrossSalaryColumn).Value = SavedValue(drSaved, "GrossSalary")
                sprpaymentSummary_Sheet1.Cells(intRow, intPFColumn).Value = SavedValue(drSaved, "PF")
                ' The PF cell's Tag keeps the wages PF was worked on, as ComputeSalaryOfRow sets
                ' it for unsaved rows.
                sprpaymentSummary_Sheet1.Cells(intRow, intPFColumn).Tag = SavedValue(drSaved, "Wages")
                sprpaymentSummary_Sheet1.Cells(intRow, intVPFColumn).Value = SavedValue(drSaved, "VPF")
                sprpaymentSummary_Sheet1.Cells(intRow, intESICColumn).Value = SavedValue(drSaved, "ESIC")
                sprpaymentSummary_Sheet1.Cells(intRow, intPTColumn).Value = SavedValue(drSaved, "PT")
                sprpaymentSummary_Sheet1.Cells(intRow, intSalaryAfterDeduction).Value = SavedValue(drSaved, "SalaryAfterDeduction")
                sprpaymentSummary_Sheet1.Cells(intRow, intLoanColumn).Value = SavedValue(drSaved, "LoanInstallment")
                sprpaymentSummary_Sheet1.Cells(intRow, intTDSColumn).Value = SavedValue(drSaved, "TDS")
                ' The saved TDS fills both the calculated and the deducted columns. The difference
                ' ComputeSalaryOfRow can show between them, when TDS exceeds the pay, is not kept
                ' on a saved row.
                sprpaymentSummary_Sheet1.Cells(intRow, intTDSCalculated).Value = SavedValue(drSaved, "TDS")
                sprpaymentSummary_Sheet1.Cells(intRow, intNetsalaryColumn).Value = SavedValue(drSaved, "NetSalary")
                If blnShowOvertimeColumn = True Then sprpaymentSummary_Sheet1.Cells(intRow, intOvertimeColumn).Value = SavedValue(drSaved, "Overtime")
                If SpecialCommissionApplicable = True Then sprpaymentSummary_Sheet1.Cells(intRow, intCommissionPayableColumn).Value = SavedValue(drSaved, "SpecialCommission")
                If SpecialDeductionApplicable = True Then sprpaymentSummary_Sheet1.Cells(intRow, intSpecialDeductionPayable).Value = SavedValue(drSaved, "AdditionalFixDeduction")
                sprpaymentSummary_Sheet1.Cells(intRow, intAdvanceColumn).Value = SavedValue(drSaved, "Advance")
                ' Advance is shown the same way, with the saved amount in both the calculated and
                ' the deducted columns.
                sprpaymentSummary_Sheet1.Cells(intRow, intAdvanceCalculated).Value = SavedValue(drSaved, "Advance")
                ' The column just before leave encashment holds the days encashed, and the
                ' encashment column the amount.
                sprpaymentSummary_Sheet1.Cells(intRow, intLeaveEncashmentColumn - 1).Value = SavedValue(drSaved, "EncashedLeave")
                sprpaymentSummary_Sheet1.Cells(intRow, intLeaveEncashmentColumn).Value = SavedValue(drSaved, "LeaveEncashment")
                sprpaymentSummary_Sheet1.Cells(intRow, intSalaryPayable).Value = SavedValue(drSaved, "SalaryPayable")
                sprpaymentSummary_Sheet1.Cells(intRow, intPaymentModeColumn).Text = drSaved("PaymentMode").ToString
                sprpaymentSummary_Sheet1.Cells(intRow, intPaymentDateColumn).Text = drSaved("PaymentDate").ToString
                sprpaymentSummary_Sheet1.Cells(intRow, intSurchargeColumn).Value = SavedValue(drSaved, "Surcharge")
                sprpaymentSummary_Sheet1.Cells(intRow, intEducationCessColumn).Value = SavedValue(drSaved, "EduCess")
                sprpaymentSummary_Sheet1.Cells(intRow, intTaxColumn).Value = SavedValue(drSaved, "TAX")
                sprpaymentSummary_Sheet1.Cells(intRow, intHousingLoanPrinciple).Value = SavedValue(drSaved, "HousingLoanPrinciple")
                sprpaymentSummary_Sheet1.Cells(intRow, intHousingLoanInterest).Value = SavedValue(drSaved, "HousingLoanInterest")
                sprpaymentSummary_Sheet1.Cells(intRow, intPaymentPaidHolidayCol).Value = SavedValue(drSaved, "PaidHolidays")
                sprpaymentSummary_Sheet1.Cells(intRow, intPaymentLayOffCol).Value = SavedValue(drSaved, "LayOff")
                sprpaymentSummary_Sheet1.Cells(intRow, intPaymentMadeColumn).Value = IsYes(drSaved("PaymentMade"))
                ' Instrument details are read only when the salary table has that column, so a
                ' table without it still loads.
                If dtSalary.Columns.Contains("InstrumentDetails") Then sprpaymentSummary_Sheet1.Cells(intRow, intInstrumentDetailColumn).Text = drSaved("InstrumentDetails").ToString
            Else
                ' An unsaved row takes its payment mode from the employee master before the
                ' figures are computed from the pay structure.
                sprpaymentSummary_Sheet1.Cells(intRow, intPaymentModeColumn).Text = drEmp("PaymentMode").ToString
                Call ComputeSalaryOfRow(intRow, drEmp)
            End If
            ' intRow advances only for placed employees, so it ends as the number of rows filled.
            intRow = intRow + 1
NextEmployee:
        Next
        ' The attendance grid is cut back to the placed rows, removing the blank rows left for
        ' skipped employees.
        sprAttaindenceReg_Sheet1.RowCount = intRow
        ''Totals row, summed into by the caller
        sprpaymentSummary_Sheet1.RowCount = intRow + 1
        sprpaymentSummary_Sheet1.Cells(intRow, 1).Text = "Total"
        sprpaymentSummary_Sheet1.Rows(intRow).Locked = True
        sprpaymentSummary_Sheet1.Rows(intRow).BackColor = Color.FromArgb(227, 244, 255)
' CleanUp is reached on both paths, so the flags are reset even after an error.
CleanUp:
        blnLoadAttendanceDetails = False
        blnFormLoading = False
        StrSql = Nothing
        Exit Sub
ErrHandler:
        LogError(Err.Description, "frmDeductorWiseEmployeepaymentStructure - LoadEmployeeInfo", True)
        ' Resume CleanUp clears the error state and continues at the reset code instead of
        ' returning from inside the handler.
        Resume CleanUp
    End Sub

    ''' <summary>
    ''' Computes one payment row of a month not yet saved, from the attendance row beside it: the
    ''' pay structure in force for the month (the latest one of the year up to this month, else of
    ''' an earlier year), prorated on the days paid except for fixed heads; heads with an allowance
    ''' formula through ComputeAllowanceSlab; arrears paid this month; PF, VPF, ESIC and PT;
    ''' loan installments and advances dated in the period; the month's TDS; overtime; and the
    ''' totals. A loan installment or advance larger than what is left to pay is shown negative and
    ''' not deducted, TDS larger than it is not deducted.
    ''' </summary>
    Private Sub ComputeSalaryOfRow(ByVal intRow As Integer, ByVal drEmp As DataRow)
        ' An error logs and ends the routine. The row keeps whatever cells were written before the
        ' failing step.
        On Error GoTo ErrHandler
        Dim strEmpID As String = drEmp("MasterID").ToString
        Dim strFY As String = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
        Dim strPayFilter, strPaySort, strHeader, strFormula, strState As String
        Dim drPay, drFormula As DataRow
        Dim drRows() As DataRow
        Dim intCol As Integer
        Dim dtPeriodFrom, dtPeriodTo As Date
        Dim dblMonthDays, dblPaidDays, dblAmount, dblGross, dblDeductions, dblPFBase, dblESICBase, dblPTBase As Double
        Dim dblRate, dblPF, dblESIC, dblPT, dblLoan, dblAdvance, dblTDS, dblOvertime, dblPayable As Double

        dtPeriodFrom = DateValue(lblPeriodFrom.Text)
        dtPeriodTo = DateValue(lblPeriodTo.Text)
        ' The month's days are read back from the attendance row, so a saved attendance value
        ' overrides the period length.
        dblMonthDays = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Value)
        ' Days paid: the month's days less the leaves to be deducted from salary.
        dblPaidDays = dblMonthDays - Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Value)
        If dblPaidDays < 0 Then dblPaidDays = 0
        sprpaymentSummary_Sheet1.Cells(intRow, 2).Value = dblMonthDays
        sprpaymentSummary_Sheet1.Cells(intRow, 3).Value = dblPaidDays
        sprpaymentSummary_Sheet1.Cells(intRow, 4).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 6).Value)

        ' A structure qualifies when it is from an earlier year, or from this year with MonthNo
        ' not above the month combo's index. With this year's structures at MonthNo 2 and 7, one
        ' from last year, and an index of 5, the sort picks MonthNo 2.
        strPayFilter = "EmployeeID=" & strEmpID & " And (AY<'" & strFY & "' Or MonthNo<=" & cboMonth.SelectedIndex.ToString & ")"
        strPaySort = "AY DESC,MonthNo DESC"
        drRows = dsPayScale.Tables(0).Select(strPayFilter, strPaySort)
        If drRows.Length > 0 Then
            drPay = drRows(0)
            ' The filter is narrowed to exactly the chosen structure's year and month.
            ' ComputeAllowanceSlab then works on the same structure.
            strPayFilter = "EmployeeID=" & strEmpID & " And AY='" & drPay("AY").ToString & "' And MonthNo=" & Val(drPay("MonthNo").ToString).ToString
        End If

        ''Earnings: pay structure amounts, then the heads given by a formula
        For intCol = 6 To intGrossSalaryColumn - 1
            strHeader = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text
            dblAmount = 0
            ' With no structure in force, every head starts at 0.
            If Not drPay Is Nothing Then dblAmount = SavedValue(drPay, strHeader)
            ' The Tag keeps the month's full amount, which the overtime allowance formulas read.
            sprpaymentSummary_Sheet1.Cells(intRow, intCol).Tag = dblAmount
            ' A variable head takes the amount entered in the attendance grid.
            For intAttCol As Integer = intAttVariableAllowanceColumnStart To IIf(intAttVariableAllowanceColumnStart > 0, intAttArearsColumn - 1, -1)
                If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intAttCol).Text = strHeader Or sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intAttCol).Tag & "" = strHeader Then
                    dblAmount = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttCol).Value)
                    ' The jump skips proration, so an entered variable amount is paid as entered
                    ' whatever the days paid.
                    GoTo Prorated
                End If
            Next
            ' Fixed and variable heads (column Tag 1) are paid whole, the others for the days paid.
            If sprpaymentSummary_Sheet1.Columns(intCol).Tag & "" <> "1" And dblMonthDays > 0 Then
                ' Proration is on days paid over the month's days. A basic of 20000 with 26 of 30
                ' days paid becomes 17333.33. A month of 0 days leaves the amount unprorated.
                dblAmount = dblAmount * dblPaidDays / dblMonthDays
            End If
Prorated:
            sprpaymentSummary_Sheet1.Cells(intRow, intCol).Value = RoundPayment(dblAmount)
        Next
        ' This second pass runs after every structure amount is in place, so a formula can read
        ' heads further right than its own.
        For intCol = 6 To intGrossSalaryColumn - 1
            strHeader = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text
            drFormula = Nothing
            For Each drF As DataRow In dsAllowanceFormulae.Tables(0).Select("Allowance='" & Replace(strHeader, "'", "''") & "'")
                ' The first formula for the head is taken, then replaced by any formula whose
                ' branch matches the employee's. A branch-specific formula therefore wins over a
                ' general one, and among several matches the last one wins.
                If drFormula Is Nothing Or UCase(drF("Branch").ToString) = UCase(drEmp("Branch").ToString) Then drFormula = drF
            Next
            If Not drFormula Is Nothing Then
                strFormula = drFormula("Formula").ToString
                If Trim(strFormula) <> "" Then
                    ' The formula is given the row, the chosen structure's filter and sort, the
                    ' present days from attendance column 5 and the month's days. Its result
                    ' replaces both the prorated and the entered amount.
                    dblAmount = ComputeAllowanceSlab(strFormula, 0, intRow, , strPayFilter, strPaySort, Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Value), dblMonthDays)
                    ' A positive PercentContribution scales the result: 40 on a formula result of
                    ' 10000 gives 4000.
                    If Val(drFormula("PercentContribution").ToString) > 0 Then dblAmount = dblAmount * Val(drFormula("PercentContribution").ToString) / 100
                    sprpaymentSummary_Sheet1.Cells(intRow, intCol).Value = RoundPayment(dblAmount)
                End If
            End If
        Next
        ' PF and ESIC wages are summed from the heads whose header-cell Tags (row 1 for PF, row 2
        ' for ESIC) are "1". They are summed before arrears are added, so arrears raise PF and
        ' ESIC only through ArrearPF and ArrearESIC.
        For intCol = 6 To intGrossSalaryColumn - 1
            dblAmount = Val(sprpaymentSummary_Sheet1.Cells(intRow, intCol).Value)
            If sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Tag & "" = "1" Then dblPFBase = dblPFBase + dblAmount
            If sprpaymentSummary_Sheet1.ColumnHeader.Cells(2, intCol).Tag & "" = "1" Then dblESICBase = dblESICBase + dblAmount
        Next
        ''Arrears paid this month go into their heads; their PF and ESIC, worked out with the arrears, into PF and ESIC
        For Each drArrear As DataRow In dsArrears.Tables(0).Select("EmployeeID=" & strEmpID)
            For intCol = 6 To intGrossSalaryColumn - 1
                sprpaymentSummary_Sheet1.Cells(intRow, intCol).Value = Val(sprpaymentSummary_Sheet1.Cells(intRow, intCol).Value) + SavedValue(drArrear, sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text)
            Next
            dblPF = dblPF + SavedValue(drArrear, "ArrearPF")
            dblESIC = dblESIC + SavedValue(drArrear, "ArrearESIC")
        Next
        ' Gross is taken after arrears, so arrears count towards gross and PT. The PT wage covers
        ' only the heads listed in PTAllowances.
        For intCol = 6 To intGrossSalaryColumn - 1
            dblAmount = Val(sprpaymentSummary_Sheet1.Cells(intRow, intCol).Value)
            dblGross = dblGross + dblAmount
            If PTAllowances.Contains(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text) Then dblPTBase = dblPTBase + dblAmount
        Next
        ' The commission is copied into its column here but kept out of gross; it is added to the
        ' payable later.
        If SpecialCommissionApplicable = True Then
            sprpaymentSummary_Sheet1.Cells(intRow, intCommissionPayableColumn).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialCommission).Value)
        End If
        sprpaymentSummary_Sheet1.Cells(intRow, intGrossSalaryColumn).Value = RoundPayment(dblGross)

        ''Deductions of the structure, or the amount entered in the attendance grid for a variable one
        For intCol = intGrossSalaryColumn + 1 To intPFColumn - 1
            strHeader = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text
            dblAmount = 0
            If Not drPay Is Nothing Then dblAmount = SavedValue(drPay, strHeader)
            If intVariableDeductionColumnStart > 0 Then
                For intAttCol As Integer = intVariableDeductionColumnStart To intAttArearsColumn - 1
                    If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intAttCol).Text = strHeader Then dblAmount = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttCol).Value)
                Next
            End If
            sprpaymentSummary_Sheet1.Cells(intRow, intCol).Value = RoundPayment(dblAmount)
            dblDeductions = dblDeductions + dblAmount
        Next

        ''PF and VPF
        If blnPerformPFComputation = True And IsYes(drEmp("PFApplicable")) Then
            Dim strRegDate As String = ""
            ' The rate defaults to 12 percent. A PF master row, for the employee's state or the
            ' general one as the setting says, supplies a positive rate and a registration date.
            dblRate = 12
            If Not frmOrganisationIndex.dsPFMaster Is Nothing Then
                If frmOrganisationIndex.dsPFMaster.Tables.Count > 0 Then
                    strState = EmployeeState(drEmp)
                    drRows = frmOrganisationIndex.dsPFMaster.Tables(0).Select(IIf(blnUseStatewisePFandESICDetails, "PFState='" & Replace(strState, "'", "''") & "'", "ISNULL(PFState,'Null Column')='Null Column'"))
                    If drRows.Length > 0 Then
                        strRegDate = drRows(0)("PFRegistrationDate").ToString
                        If Val(drRows(0)("PFContributionRate").ToString) > 0 Then dblRate = Val(drRows(0)("PFContributionRate").ToString)
                    End If
                End If
            End If
            ' PF starts only when neither the registration date nor the employee's PF date falls
            ' after the period end. A missing or unreadable date does not hold it back.
            If (Not IsDate(strRegDate) OrElse DateValue(strRegDate) <= dtPeriodTo) And (Not IsDate(drEmp("PFApplicableDate").ToString) OrElse DateValue(drEmp("PFApplicableDate")) <= dtPeriodTo) Then
                If IsYes(drEmp("AlwaysClaculatePFOnBasicOnly")) Then
                    For intCol = 6 To intGrossSalaryColumn - 1
                        ' With the basic-only flag, the PF wage becomes the amount under the
                        ' "Basic Pay*" header, arrears included.
                        If sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text = "Basic Pay*" Then dblPFBase = Val(sprpaymentSummary_Sheet1.Cells(intRow, intCol).Value)
                    Next
                End If
                ' With a PF wage of 18000 and the 15000 cap set, the wage becomes 15000; at 12
                ' percent the PF is 1800, rounded to rupees.
                If IsYes(drEmp("FixPFTo15000")) And dblPFBase > 15000 Then dblPFBase = 15000
                ' The Tag keeps the capped PF wage, which is saved as Wages and restored by
                ' LoadEmployeeInfo.
                sprpaymentSummary_Sheet1.Cells(intRow, intPFColumn).Tag = dblPFBase
                dblPF = dblPF + Math.Round(dblPFBase * dblRate / 100)
                If IsYes(drEmp("VPFApplicable")) And (Not IsDate(drEmp("VPFDate").ToString) OrElse DateValue(drEmp("VPFDate")) <= dtPeriodTo) Then
                    ' A fixed VPF amount takes precedence. Otherwise the VPF rate applies to the
                    ' capped PF wage, so 2 percent of 15000 gives 300.
                    If Val(drEmp("VPFAmount").ToString) > 0 Then
                        sprpaymentSummary_Sheet1.Cells(intRow, intVPFColumn).Value = Val(drEmp("VPFAmount").ToString)
                    Else
                        sprpaymentSummary_Sheet1.Cells(intRow, intVPFColumn).Value = Math.Round(dblPFBase * Val(drEmp("VPFRate").ToString) / 100)
                    End If
                End If
            End If
        End If
        ' PF is written even when only arrears PF exists or it is 0, so the cell never keeps an
        ' older value.
        sprpaymentSummary_Sheet1.Cells(intRow, intPFColumn).Value = dblPF

        ''ESIC on the heads it is computed on, up to the wage ceiling
        If blnPerformESICComputation = True And IsYes(drEmp("ESICApplicable")) Then
            Dim strRegDate As String = ""
            ' The ESIC rate comes from the ESIC master row of the state or the general row. A
            ' missing row or a zero rate falls back to 1.75 percent.
            dblRate = 0
            If Not frmOrganisationIndex.dsESICMaster Is Nothing Then
                If frmOrganisationIndex.dsESICMaster.Tables.Count > 0 Then
                    strState = EmployeeState(drEmp)
                    drRows = frmOrganisationIndex.dsESICMaster.Tables(0).Select(IIf(blnUseStatewisePFandESICDetails, "ESICState='" & Replace(strState, "'", "''") & "'", "ISNULL(ESICState,'Null Column')='Null Column'"))
                    If drRows.Length > 0 Then
                        strRegDate = drRows(0)("ESICRegDate").ToString
                        dblRate = Val(drRows(0)("ESICEmployeeContributionRate").ToString)
                    End If
                End If
            End If
            If dblRate = 0 Then dblRate = 1.75
            ' ESIC applies only to a wage above 0 and up to the ceiling: 21000 when the year
            ' string compares at or above "2017", otherwise 15000. Both dates must also not fall
            ' after the period end. A wage of 22000 in 2018 gives no ESIC.
            If dblESICBase > 0 And dblESICBase <= IIf(strFY >= "2017", 21000, 15000) And (Not IsDate(strRegDate) OrElse DateValue(strRegDate) <= dtPeriodTo) And (Not IsDate(drEmp("ESICEffectiveDate").ToString) OrElse DateValue(drEmp("ESICEffectiveDate")) <= dtPeriodTo) Then
                ' A wage of 12345 at 1.75 percent is 216.0375. Rounding up gives 217; otherwise it
                ' is kept to two decimals as 216.04.
                If blnAlwaysRoundESICToNextDigit Then
                    dblESIC = dblESIC + Math.Ceiling(dblESICBase * dblRate / 100)
                Else
                    dblESIC = dblESIC + Math.Round(dblESICBase * dblRate / 100, 2)
                End If
            End If
        End If
        sprpaymentSummary_Sheet1.Cells(intRow, intESICColumn).Value = dblESIC

        ''PT from the slab of the employee's state in force in the period (PTWEF), as the Form 5 returns read them
        If Not IsYes(drEmp("DoNotComputePT")) And dblPTBase > 0 And dsPTSLab.Tables.Count > 0 Then
            strState = EmployeeState(drEmp)
            ' Slabs of the employee's state dated on or before the period end are sorted newest
            ' first. The date is written in the invariant MM/dd/yyyy form so that the #…# literal
            ' is read the same way under any culture.
            drRows = dsPTSLab.Tables(0).Select("State='" & Replace(strState, "'", "''") & "' And PTWEF<=#" & dtPeriodTo.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#", "PTWEF DESC")
            If drRows.Length > 0 Then
                For Each drSlab As DataRow In drRows
                    ' Only slabs of the newest PTWEF date are tried. The loop stops at the first
                    ' row from an older date.
                    If drSlab("PTWEF").ToString <> drRows(0)("PTWEF").ToString Then Exit For
                    ' A ToRs of 0 means the slab has no upper limit. For a wage of 12000, a slab
                    ' from 10001 with ToRs 0 applies and its PtPayable becomes the PT.
                    If dblPTBase >= Val(drSlab("FromRs").ToString) And (Val(drSlab("ToRs").ToString) = 0 Or dblPTBase <= Val(drSlab("ToRs").ToString)) Then
                        dblPT = Val(drSlab("PtPayable").ToString)
                        Exit For
                    End If
                Next
            End If
        End If
        sprpaymentSummary_Sheet1.Cells(intRow, intPTColumn).Value = dblPT

        ' VPF is read back from its cell, since it is written there rather than kept in a
        ' variable.
        dblDeductions = dblDeductions + dblPF + Val(sprpaymentSummary_Sheet1.Cells(intRow, intVPFColumn).Value) + dblESIC + dblPT
        sprpaymentSummary_Sheet1.Cells(intRow, intSalaryAfterDeduction).Value = RoundPayment(dblGross - dblDeductions)
        ' dblPayable is the running take-home. Each step below either deducts from it or adds to
        ' it, in this order.
        dblPayable = dblGross - dblDeductions

        ''Loan installments due in the month: InstallmentDues is the month ("APR-2026", as the salary row's AdvanceMonth),
        ''the installment its principal and interest, a housing loan the one named 'Housing Loan', as the payslip and TDS computation read them
        For Each drLoan As DataRow In dsLoanInstallment.Tables(0).Select("EmployeeID=" & strEmpID & " And InstallmentDues='" & strAdjustMonth & "'")
            ' Each due installment adds both principal and interest. Installments named 'Housing
            ' Loan' are also added, part by part, to the housing-loan columns.
            dblLoan = dblLoan + Val(drLoan("PrincipleSum").ToString) + Val(drLoan("Inerest").ToString)
            If drLoan("LoanID").ToString = "Housing Loan" Then
                sprpaymentSummary_Sheet1.Cells(intRow, intHousingLoanPrinciple).Value = Val(sprpaymentSummary_Sheet1.Cells(intRow, intHousingLoanPrinciple).Value) + Val(drLoan("PrincipleSum").ToString)
                sprpaymentSummary_Sheet1.Cells(intRow, intHousingLoanInterest).Value = Val(sprpaymentSummary_Sheet1.Cells(intRow, intHousingLoanInterest).Value) + Val(drLoan("Inerest").ToString)
            End If
        Next
        ' Installments greater than what is left to pay are shown as a negative amount and not
        ' deducted. With 5000 left and 6000 due, the cell shows -6000 and 5000 stays payable.
        If dblLoan > dblPayable Then
            sprpaymentSummary_Sheet1.Cells(intRow, intLoanColumn).Value = -dblLoan
        Else
            sprpaymentSummary_Sheet1.Cells(intRow, intLoanColumn).Value = dblLoan
            dblPayable = dblPayable - dblLoan
        End If

        ''TDS to deduct this month: the month's share of the TDS screens, else the estimate spread over its months
        If dsTDSToDeduct.Tables(0).Select("EmployeeID=" & strEmpID).Length > 0 Then
            drRows = dsTDSToDeduct.Tables(0).Select("EmployeeID=" & strEmpID)
            ' A month with its own TDS figure uses it, even when that figure is 0. Otherwise the
            ' yearly estimate is spread over its months: 24000 over 12 months gives 2000.
            If Not IsDBNull(drRows(0)("MonthTDS")) Then
                dblTDS = Val(drRows(0)("MonthTDS").ToString)
            ElseIf Val(drRows(0)("EstimatesTDSMonth").ToString) > 0 Then
                dblTDS = Math.Round(Val(drRows(0)("EstimatedTDSValue").ToString) / Val(drRows(0)("EstimatesTDSMonth").ToString), 2)
            End If
        End If
        ' The calculated column keeps the TDS even when it is not deducted. TDS above what is left
        ' to pay is set to 0 in the deducted and tax columns.
        sprpaymentSummary_Sheet1.Cells(intRow, intTDSCalculated).Value = dblTDS
        If dblTDS > dblPayable Then dblTDS = 0
        sprpaymentSummary_Sheet1.Cells(intRow, intTDSColumn).Value = dblTDS
        sprpaymentSummary_Sheet1.Cells(intRow, intTaxColumn).Value = dblTDS
        dblPayable = dblPayable - dblTDS
        sprpaymentSummary_Sheet1.Cells(intRow, intNetsalaryColumn).Value = RoundPayment(dblPayable)

        ''Overtime at the employee's rates for the hours of the attendance grid
        If blnShowOvertimeColumn = True And dsOvertimeRate.Tables.Count > 0 Then
            drRows = dsOvertimeRate.Tables(0).Select("EmployeeID=" & strEmpID)
            If drRows.Length > 0 Then
                dblOvertime = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeHrsColumn).Value) * Val(drRows(0)("RateperHr").ToString) + _
                              Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForHoliday).Value) * Val(drRows(0)("HolidayRate").ToString) + _
                              Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayoff).Value) * Val(drRows(0)("WeekdayOffRate").ToString) + _
                              Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayCumHoliday).Value) * Val(drRows(0)("HolidayWeekDayOnSameDayRate").ToString)
            End If
            sprpaymentSummary_Sheet1.Cells(intRow, intOvertimeColumn).Value = RoundPayment(dblOvertime)
            dblPayable = dblPayable + RoundPayment(dblOvertime)
        End If
        ' The commission entered in attendance is added after TDS, and the special deduction is
        ' subtracted, both at their entered amounts.
        If SpecialCommissionApplicable = True Then dblPayable = dblPayable + Val(sprpaymentSummary_Sheet1.Cells(intRow, intCommissionPayableColumn).Value)
        If SpecialDeductionApplicable = True Then
            sprpaymentSummary_Sheet1.Cells(intRow, intSpecialDeductionPayable).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Value)
            dblPayable = dblPayable - Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Value)
        End If

        ''Leaves encashed in the month (ticked in the attendance grid), at a day's pay (a month of 30 days) of the heads leave encashment is computed on
        Dim dblEncashed, dblEncashment As Double
        ' Only a ticked encashment box counts. The days are summed from every column after the
        ' tick box to the grid's last column.
        If intAttLeaveEncashmentColumn > 0 AndAlso sprAttaindenceReg_Sheet1.Cells(intRow, intAttLeaveEncashmentColumn).Value = True Then
            For intCol = intAttLeaveEncashmentColumn + 1 To sprAttaindenceReg_Sheet1.ColumnCount - 1
                dblEncashed = dblEncashed + Val(sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Value)
            Next
            For intCol = 6 To intGrossSalaryColumn - 1
                ' A day's pay is the full month's amount kept in the head's Tag divided by 30, for
                ' the heads in LeaveEncashmentAllowances. A basic of 30000 with 3 days encashed
                ' gives 3000.
                If LeaveEncashmentAllowances.Contains(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text) Then dblEncashment = dblEncashment + Val(sprpaymentSummary_Sheet1.Cells(intRow, intCol).Tag) / 30 * dblEncashed
            Next
        End If
        ' Days and amount are written even when nothing is encashed, so both show 0.
        sprpaymentSummary_Sheet1.Cells(intRow, intLeaveEncashmentColumn - 1).Value = dblEncashed
        sprpaymentSummary_Sheet1.Cells(intRow, intLeaveEncashmentColumn).Value = RoundPayment(dblEncashment)
        dblPayable = dblPayable + RoundPayment(dblEncashment)

        ''Advances given in the period
        For Each drAdvance As DataRow In dsAdvance.Tables(0).Select("EmployeeID=" & strEmpID)
            ' Only advances dated within the period count. Rows with an unreadable date are
            ' ignored.
            If IsDate(drAdvance("AdvanceDate").ToString) Then
                If DateValue(drAdvance("AdvanceDate")) >= dtPeriodFrom And DateValue(drAdvance("AdvanceDate")) <= dtPeriodTo Then dblAdvance = dblAdvance + Val(drAdvance("Advance").ToString)
            End If
        Next
        sprpaymentSummary_Sheet1.Cells(intRow, intAdvanceCalculated).Value = dblAdvance
        ' As with loans, advances greater than the remaining pay are shown negative and left
        ' undeducted.
        If dblAdvance > dblPayable Then
            sprpaymentSummary_Sheet1.Cells(intRow, intAdvanceColumn).Value = -dblAdvance
        Else
            sprpaymentSummary_Sheet1.Cells(intRow, intAdvanceColumn).Value = dblAdvance
            dblPayable = dblPayable - dblAdvance
        End If

        sprpaymentSummary_Sheet1.Cells(intRow, intPaymentPaidHolidayCol).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttPaidHoliday).Value)
        sprpaymentSummary_Sheet1.Cells(intRow, intPaymentLayOffCol).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAttLayOff).Value)
        ' Either rounding setting rounds the final payable to whole rupees. Otherwise it is kept
        ' to two decimals on the next line.
        If blnAlwaysRoundAllAllowances = True Or blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = True Then dblPayable = Math.Round(dblPayable)
        sprpaymentSummary_Sheet1.Cells(intRow, intSalaryPayable).Value = Math.Round(dblPayable, 2)
        ' A freshly computed row is always marked as not yet paid.
        sprpaymentSummary_Sheet1.Cells(intRow, intPaymentMadeColumn).Value = False
        Exit Sub
ErrHandler:
        LogError(Err.Description, "frmDeductorWiseEmployeepaymentStructure - ComputeSalaryOfRow", True)
    End Sub

    ''' <summary>Flags are kept as bit or as text ("1", "True").</summary>
    Private Function IsYes(ByVal objValue As Object) As Boolean
        ' DBNull and Nothing are read as no.
        If IsDBNull(objValue) Or objValue Is Nothing Then Return False
        ' Only "true" in any case or a numeric 1 counts as yes. "Yes" or 2 therefore read as no.
        Return UCase(objValue.ToString) = "TRUE" Or Val(objValue.ToString) = 1
    End Function

    ''' <summary>The state of the employee's branch, else the organisation's.</summary>
    Private Function EmployeeState(ByVal drEmp As DataRow) As String
        ' The first branch row whose name equals the employee's branch gives the state.
        If BranchList.Tables.Count > 0 Then
            If BranchList.Tables(0).Select("BranchName='" & Replace(drEmp("Branch").ToString, "'", "''") & "'").Length > 0 Then
                Return BranchList.Tables(0).Select("BranchName='" & Replace(drEmp("Branch").ToString, "'", "''") & "'")(0)("State").ToString
            End If
        End If
        ' With no branch list or no matching branch, the state selected for the organisation is
        ' used.
        Return frmOrganisationIndex.cboState.Text
    End Function

    ''' <summary>Allowances and deductions are rounded to rupees when the organisation says so.</summary>
    Private Function RoundPayment(ByVal dblAmount As Double) As Double
        ' Rounding to whole rupees needs the round-all setting with the net-only setting off;
        ' every other combination keeps two decimals. Math.Round rounds halves to even, so 2.5
        ' gives 2 and 17333.333 gives 17333.33.
        If blnAlwaysRoundAllAllowances = True And blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = False Then Return Math.Round(dblAmount)
        Return Math.Round(dblAmount, 2)
    End Function

End Class
