' Rebuilds the monthly attendance-register grid from the daily attendance records once the user
' confirms, replacing each listed employee's day counts, leave usage, overtime and late-mark
' deductions. The Click handler first loads the attendance codes, shift rules, leave records and
' the period's daily register into in-memory DataSets. The register is loaded twice: once plain
' and once left-joined to leave records. It then walks the grid rows and answers per-employee
' questions with DataTable.Select and Compute against those sets. Grid layout is shared with the
' rest of the form through column-index fields such as intPaidLeavesbalanceColumn and
' intPaidLeaveColumn. Any error jumps to a handler that logs it and resumes at the common cleanup,
' which restores the cursor and the blnLoadAttendanceDetails flag.
Imports TaxPro
Imports TaxProDinamic
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports TaxProUpdate
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the attendance columns of sprAttaindenceReg_Sheet1 row by row. Column 0 of a row
    ''' is used as the EmployeeID in every filter, column 3 is a comma-separated descriptor whose
    ''' eighth element decides the daily-wages rule, and column 4 is the total day count that the
    ''' other columns are derived from. Rows whose employee has no register record in the period
    ''' keep the zeros written at the start of the loop.
    ''' </summary>
    Private Sub btnFillFromAttendanceRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromAttendanceRegister.Click
        ' Any runtime error, including a failed lookup of an attendance code type that the
        ' AttendanceCode table lacks, transfers to ErrGol. Rows already processed keep the values
        ' written to the grid before the failure.
        On Error GoTo ErrGol
        ' l and k later hold the full-day and half-day late-mark thresholds taken from the
        ' matching shift rule.
        Dim k As Long, l As Long

        ' The wait cursor stays until Label_10, which both the normal path and the error handler
        ' reach.
        Cursor = Cursors.WaitCursor

        ' The form-level flag stays True for the whole recalculation and is cleared again at
        ' Label_10, so code elsewhere that reads it sees the load as in progress while the grid
        ' cells are being rewritten.
        blnLoadAttendanceDetails = True
        Dim adpAttendanceCode As New SqlDataAdapter
        Dim adpAttendance As New SqlDataAdapter
        Dim adpAttendance_Multi_Right As New SqlDataAdapter
        Dim adpLeave As New SqlDataAdapter
        Dim adpShiftrule As New SqlDataAdapter
        Dim ds As New DataSet
        ' Long and Double working variables are reset per grid row inside the main loop, not here,
        ' so their values do not leak from one employee to the next.
        Dim intRow As Long, o As Long, lng As Long, h As Long, lngWeekday As Long
        Dim dsAttendanceCodeCount As New DataSet
        Dim dsLeave As New DataSet
        Dim dsPreviousAttendance As New DataSet
        Dim dsShiftrule As New DataSet
        Dim strLeaveType As String
        Dim strLeaveType2 As String
        ' intBalHalfdaypresent accumulates days not counted as worked or paid, intPaidOFF the paid
        ' off-days, dblBW the rows with code 5 in the zero-working-days path, and dblLateMarkDays
        ' the days added by the late-mark rule. Despite their prefixes, all of these are Doubles
        ' and take half-day values such as 0.5.
        Dim dblPresentDays As Double, intBalHalfdaypresent As Double, dblAval2 As Double, intPaidOFF As Double, dblBW As Double, intWorkingDaysForMonth As Double, dblLeavesTaken As Double, dblLateMarkDays As Double
        Dim dcLeave As New DataColumn
        Dim dtLeave As New DataTable
        Dim dtePeriodTill As Date
        Dim varAttCode As Object
        Dim strArray As String, strArray2 As String
        Dim dteAttendanceDate2 As Date, strSQLString As String
        ' A local copy of the paid-holiday column index is taken once, before any grid writes
        ' happen.
        Dim intPaidHolidaycolumn As Integer = intAttPaidHoliday

        '************** Check DB Connection Start ********************
        CheckDatabaseConnection()
        '************** Check DB Connection End **********************
        If MsgBox("This will delete all the Attendance & Payment Details for the Month of : " & cboMonth.Text & " & import the Attendance from Monthly Attendance Register. Weekday Off will be considered as unpaid leaves for the Employees on Daily Wages basis." & vbCrLf & "Do you want to continue?", vbInformation + vbYesNo) = vbNo Then GoTo Label_10

        ' Cancelling the prompt above, or having an empty register, both skip straight to cleanup
        ' without touching any data.
        If sprAttaindenceReg_Sheet1.NonEmptyRowCount = 0 Then GoTo Label_10

        ' The first call clears two columns starting at column 5, that is columns 5 and 6, for all
        ' filled rows. The second call clears everything to the right of the leave-balance column.
        ' Both pass True, so only cell data is removed and formatting stays.
        sprAttaindenceReg_Sheet1.ClearRange(0, 5, sprAttaindenceReg_Sheet1.NonEmptyRowCount, 2, True)
        sprAttaindenceReg_Sheet1.ClearRange(0, intPaidLeavesbalanceColumn + 1, sprAttaindenceReg_Sheet1.NonEmptyRowCount, sprAttaindenceReg_Sheet1.ColumnCount, True)

        ' The payment summary is cleared from column 3 onward, leaving its first three columns in
        ' place.
        sprpaymentSummary_Sheet1.ClearRange(0, 3, sprpaymentSummary_Sheet1.NonEmptyRowCount - 1, sprpaymentSummary_Sheet1.ColumnCount, True)
        ' The in-memory table has two untyped columns and is emptied again for every employee in
        ' the loop.
        dtLeave.TableName = "LeaveDetails"
        dcLeave = New DataColumn("LeaveType")
        dtLeave.Columns.Add(dcLeave)
        dcLeave = New DataColumn("LeavesTaken")
        dtLeave.Columns.Add(dcLeave)
        dsLeave.Tables.Add(dtLeave)

        ' The AttendanceCode rows map code type names such as 'Present Mark' to their AttCodeID
        ' (ItemArray(0)) and AttCode (ItemArray(1)). Later lookups take element (0) of a Select on
        ' AttCodeType, so each named type must exist for this deductor or the lookup throws.
        StrSql = "Select AttCodeID,AttCode,AttCodeType From [AttendanceCode] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
        '************** Check DB Connection Start ********************
        CheckDatabaseConnection()
        '************** Check DB Connection End **********************

        adpAttendanceCode = New SqlDataAdapter(StrSql, cnTPForms)
        ' CheckDatabaseConnection is called before each fill so that cnTPForms is usable when the
        ' adapter opens it.
        adpAttendanceCode.Fill(dsAttendanceCodeCount, "AttendanceCodes")

        ' Shift rules are filtered later by BranchName, Department, Level and ShiftID. The rule
        ' that decides late-mark deductions is the first row Select returns for that filter.
        StrSql = "Select * From [ShiftRules] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " Order By BranchName,Department,Level"
        '************** Check DB Connection Start ********************
        CheckDatabaseConnection()
        '************** Check DB Connection End **********************

        adpShiftrule = New SqlDataAdapter(StrSql, cnTPForms)
        adpShiftrule.Fill(dsShiftrule, "ShiftRule")

        Dim adpMonthlyAttendance As New SqlDataAdapter
        Dim dsAttendance_Multi_Right As New DataSet
        Dim adpLeaveManagement As New SqlDataAdapter
        Dim dsLeaveManagement As New DataSet
        Dim adpAttendanceDetails As New SqlDataAdapter
        Dim dsAttendanceCode As New DataSet

        If txtEmpCode.Text <> "" Then
            ' The single-employee variant restricts leave records to the EmployeeID whose EmpID
            ' equals the code typed in txtEmpCode. Only this variant refers to the @EmpID
            ' parameter.
            StrSql = "Select LeaveType,LeaveDays,EmployeeID As LeaveEmployeeID,FromDate,ToDate From [LeaveManagement]  Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY  And EmployeeID IN (Select EmployeeID From EmployeeInfo Where DeductorId =" & intDeductorId.ToString & " And EmpID=@EmpID) Order By EmployeeID"
        Else
            ' Without an employee code, the leave records of every employee of the deductor for
            ' the selected financial year are loaded.
            StrSql = "Select LeaveType,LeaveDays,EmployeeID As LeaveEmployeeID,FromDate,ToDate From [LeaveManagement] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY "
        End If
        '************** Check DB Connection Start ********************
        CheckDatabaseConnection()
        '************** Check DB Connection End **********************

        Dim adpLeaveDetail As New SqlDataAdapter(StrSql, cnTPForms)
        ' The financial year parameter is the first four characters of the combo text, so the
        ' combo's text must start with the year the LeaveManagement.FY column holds.
        adpLeaveDetail.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
        ' Adding @EmpID when the chosen query does not reference it leaves that query unaffected.
        adpLeaveDetail.SelectCommand.Parameters.AddWithValue("@EmpID", txtEmpCode.Text)
        dsLeaveManagement.Clear()
        adpLeaveDetail.Fill(dsLeaveManagement, "Leave")

        If txtEmpCode.Text <> "" Then
            ' Register rows are selected by converting both AttendanceDate and the period labels
            ' with style 103, which reads text as dd/mm/yyyy. lblPeriodFrom and lblPeriodTo must
            ' therefore hold dates in that format. Ordering by employee and date keeps each
            ' employee's rows together and chronological.
            StrSql = "Select EmployeeID,Branch,Department,LateCount,EarlyCount,Category,AttendanceStatus,AttendanceCodeID,RequestID,ExtraWorkingHr,TotalWorkinhHr,ApproveReqCode,WeekDayOff1,AttendanceDate,AttendanceDays,ShiftID,AlternateReqStatus From [Daily Attendance Register]    Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And Convert(datetime,AttendanceDate,103)>= Convert(datetime,@PeriodFrom,103) And Convert(datetime,AttendanceDate,103)<= Convert(datetime,@PeriodTo,103)   And EmployeeID IN (Select EmployeeID From EmployeeInfo Where DeductorId =" & intDeductorId.ToString & " And EmpID=@EmpID) Order By EmployeeID,AttendanceDate"
        Else
            StrSql = "Select EmployeeID,Branch,Department,LateCount,EarlyCount,Category,AttendanceStatus,AttendanceCodeID,RequestID,ExtraWorkingHr,TotalWorkinhHr,ApproveReqCode,WeekDayOff1,AttendanceDate,AttendanceDays,ShiftID,AlternateReqStatus From [Daily Attendance Register]    Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And Convert(datetime,AttendanceDate,103)>= Convert(datetime,@PeriodFrom,103) And Convert(datetime,AttendanceDate,103)<= Convert(datetime,@PeriodTo,103)   Order By EmployeeID,AttendanceDate"
        End If
        '************** Check DB Connection Start ********************
        CheckDatabaseConnection()
        '************** Check DB Connection End **********************


        Dim adpAttendanceStructure As New SqlDataAdapter(StrSql, cnTPForms)
        ' The period bounds come from the label text, so the range is whatever the form last
        ' displayed there.
        adpAttendanceStructure.SelectCommand.Parameters.AddWithValue("@PeriodFrom", lblPeriodFrom.Text)
        adpAttendanceStructure.SelectCommand.Parameters.AddWithValue("@PeriodTo", lblPeriodTo.Text)
        adpAttendanceStructure.SelectCommand.Parameters.AddWithValue("@EmpID", txtEmpCode.Text)
        adpAttendanceStructure.Fill(dsAttendanceCode, "Attendance")

        If txtEmpCode.Text <> "" Then
            ' This query left-joins each register row to that employee's leave records whose
            ' FromDate or ToDate falls in the same calendar month as the attendance day. A day
            ' with two such leave records appears twice, and a day with none appears once with
            ' NULL leave columns.
            StrSql = "Select A.EmployeeID,A.Branch,A.Department,LateCount,A.EarlyCount,A.Category,A.AttendanceStatus,A.AttendanceCodeID,A.RequestID,A.ExtraWorkingHr,A.TotalWorkinhHr,A.ApproveReqCode,A.WeekDayOff1,A.AttendanceDate,A.AttendanceDays,A.ShiftID,A.AlternateReqStatus,B.* From [Daily Attendance Register] A LEFT JOIN  (Select LeaveType,LeaveDays,EmployeeID As LeaveEmployeeID,FromDate,ToDate From [LeaveManagement] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY) B On  A.EmployeeID=B.LeaveEmployeeID And (month(A.AttendanceDate)=month(B.FromDate) or month(A.AttendanceDate)=month(B.ToDate))  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And Convert(datetime,A.AttendanceDate,103)>= Convert(datetime,@PeriodFrom,103) And Convert(datetime,A.AttendanceDate,103)<= Convert(datetime,@PeriodTo,103)   And A.EmployeeID IN (Select EmployeeID From EmployeeInfo Where DeductorId =" & intDeductorId.ToString & " And EmpID=@EmpID) Order By A.EmployeeID,A.AttendanceDate"
        Else
            StrSql = "Select A.EmployeeID,A.Branch,A.Department,LateCount,A.EarlyCount,A.Category,A.AttendanceStatus,A.AttendanceCodeID,A.RequestID,A.ExtraWorkingHr,A.TotalWorkinhHr,A.ApproveReqCode,A.WeekDayOff1,A.AttendanceDate,A.AttendanceDays,A.ShiftID,A.AlternateReqStatus,B.* From [Daily Attendance Register] A LEFT JOIN  (Select LeaveType,LeaveDays,EmployeeID As LeaveEmployeeID,FromDate,ToDate From [LeaveManagement] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY) B On  A.EmployeeID=B.LeaveEmployeeID And (month(A.AttendanceDate)=month(B.FromDate) or month(A.AttendanceDate)=month(B.ToDate))  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And Convert(datetime,A.AttendanceDate,103)>= Convert(datetime,@PeriodFrom,103) And Convert(datetime,A.AttendanceDate,103)<= Convert(datetime,@PeriodTo,103)   Order By A.EmployeeID,A.AttendanceDate"
        End If
        '************** Check DB Connection Start ********************
        CheckDatabaseConnection()
        '************** Check DB Connection End **********************

        Dim sqlAttendanceStructure As New SqlDataAdapter(StrSql, cnTPForms)
        ' All four parameters are supplied, although the all-employee variant only references
        ' three of them.
        sqlAttendanceStructure.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
        sqlAttendanceStructure.SelectCommand.Parameters.AddWithValue("@PeriodFrom", lblPeriodFrom.Text)
        sqlAttendanceStructure.SelectCommand.Parameters.AddWithValue("@PeriodTo", lblPeriodTo.Text)
        sqlAttendanceStructure.SelectCommand.Parameters.AddWithValue("@EmpID", txtEmpCode.Text)
        ' dsAttendance_Multi_Right carries the joined LeaveType per day, which the first
        ' calculation path uses to name the leave being charged.
        sqlAttendanceStructure.Fill(dsAttendance_Multi_Right, "MonthlyAttendance")

        ' NonEmptyRowCount is read once when the loop starts, so each filled grid row is visited
        ' exactly once.
        For intRow = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
            Dim dblOTHoliday As Double = 0, dblOTWeekDayOff As Double = 0, dblOTWeekDayCumHoliday As Double = 0, dblOTOther As Double = 0
            ' Columns 5 (working days), 7 (unpaid balance), 8 (paid off-days) and the paid-leave
            ' column start at 0, so an employee without register rows ends the run with zeros.
            sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text = 0
            sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text = 0
            sprAttaindenceReg_Sheet1.Cells(intRow, 8).Text = 0
            sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text = 0
            ' Clears one row's cells starting at the leave-balance column, across a width of
            ' intPaidLeaveColumn - 9 columns. This is where the leave-taken counts written below
            ' accumulate.
            sprAttaindenceReg_Sheet1.ClearRange(intRow, intPaidLeavesbalanceColumn, 1, intPaidLeaveColumn - 9, True)
            dsLeave.Tables(0).Clear()
            h = 0
            dblPresentDays = 0
            intBalHalfdaypresent = 0
            intPaidOFF = 0
            dblBW = 0
            ' strLeaveType2 holds the first non-empty leave type met for this employee. Later rows
            ' that carry no leave type of their own fall back to it.
            strLeaveType2 = ""
            dblLeavesTaken = 0
            dblLateMarkDays = 0
            ' varAttCode(7) is read near the end of each path, so column 3 must contain at least
            ' eight comma-separated parts or the index raises an error that ends the run.
            varAttCode = Split(sprAttaindenceReg_Sheet1.Cells(intRow, 3).Text, ",", , vbBinaryCompare)

            ' Only employees with at least one joined register row are recalculated. The first
            ' path below runs when the AttendanceDays sum over codes other than 3, 5 and 16 is
            ' positive; otherwise the Else branch works from row counts instead.
            If dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "").Length > 0 Then
                ' Compute returns DBNull when no row matches, which IIf turns into 0. IIf
                ' evaluates both arguments, so the Compute runs twice. Example: AttendanceDays of
                ' 1, 1 and 0.5 on rows with codes other than 3, 5 and 16 give 2.5.
                intWorkingDaysForMonth = IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Sum(AttendanceDays)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID <> 3 And AttendanceCodeID <> 5 And AttendanceCodeID <> 16)")), 0, dsAttendanceCode.Tables(0).Compute("Sum(AttendanceDays)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID <> 3 And AttendanceCodeID <> 5 And AttendanceCodeID <> 16)"))
                If intWorkingDaysForMonth > 0 Then
                    ' Paid off-days are the number of register rows with code 3 or 16, regardless
                    ' of their AttendanceDays value.
                    intPaidOFF = IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID =3 Or AttendanceCodeID =16)")), 0, dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID =3 Or AttendanceCodeID =16)"))
                    ' Overtime is split into four columns by attendance code: code 5, code 3, code
                    ' 16, and all other codes. Each bucket sums ExtraWorkingHr through
                    ' ConvertHoursToMinits and converts the total back once with
                    ' ConvertMinitsToHour.
                    If blnShowOvertimeColumn Then
                        If dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=5").Length > 0 Then
                            For intOVERRow As Integer = 0 To dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=5").Length - 1
                                ' The Select is re-run on every pass, and each pass reads the row
                                ' at index intOVERRow, so the loop visits each matching row once.
                                dblOTHoliday = dblOTHoliday + frmImportAttendance.ConvertHoursToMinits(CDbl(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=5")(intOVERRow).Item("ExtraWorkingHr")))
                            Next
                            ' CInt rounds the accumulated total before it is converted back for
                            ' display.
                            sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForHoliday).Text = frmImportAttendance.ConvertMinitsToHour(CInt(dblOTHoliday))
                        End If
                        If dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=3").Length > 0 Then
                            For intBWOFFRow As Integer = 0 To dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=3").Length - 1
                                dblOTWeekDayOff = dblOTWeekDayOff + frmImportAttendance.ConvertHoursToMinits(CDbl(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=3")(intBWOFFRow).Item("ExtraWorkingHr")))
                            Next
                            sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayoff).Text = frmImportAttendance.ConvertMinitsToHour(CInt(dblOTWeekDayOff))
                        End If

                        If dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=16").Length > 0 Then
                            For intBWHOD As Integer = 0 To dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=16").Length - 1
                                dblOTWeekDayCumHoliday = dblOTWeekDayCumHoliday + frmImportAttendance.ConvertHoursToMinits(CDbl(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=16")(intBWHOD).Item("ExtraWorkingHr")))
                            Next
                            sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayCumHoliday).Text = frmImportAttendance.ConvertMinitsToHour(CInt(dblOTWeekDayCumHoliday))
                        End If

                        If dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID <> 5 And AttendanceCodeID <> 3 And AttendanceCodeID <> 16").Length > 0 Then
                            For intNFHRow As Integer = 0 To dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID <> 5 And AttendanceCodeID <> 3 And AttendanceCodeID <> 16").Length - 1
                                dblOTOther = dblOTOther + frmImportAttendance.ConvertHoursToMinits(CDbl(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID <> 5 And AttendanceCodeID <> 3 And AttendanceCodeID <> 16")(intNFHRow).Item("ExtraWorkingHr")))
                            Next
                            sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeHrsColumn).Text = frmImportAttendance.ConvertMinitsToHour(CInt(dblOTOther))
                        End If
                    End If

                    ' The starting unpaid balance is whatever is left of the row's total days
                    ' after working days and paid off-days. Example: total 30, working 24.5 and
                    ' paid off-days 4 give a balance of 1.5.
                    intBalHalfdaypresent = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Text) - (intWorkingDaysForMonth + intPaidOFF)
                    sprAttaindenceReg_Sheet1.Cells(intRow, 8).Text = intPaidOFF
                    sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text = intBalHalfdaypresent
                    sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text = intWorkingDaysForMonth
                    ' These interim values are overwritten further down in this branch once
                    ' requests, absences and late marks have adjusted the counters.
                    sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text = intBalHalfdaypresent + intPaidOFF
                    '********** Paid Leave Start **********************
                    strArray = "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And  RequestID <> 11 And RequestID <> 0 "
                    ' The request loop takes this employee's joined rows whose RequestID is
                    ' neither 0 nor 11, in date order. Ordering matters because strLeaveType2
                    ' keeps the leave type of the earliest such row.
                    strArray2 = "AttendanceDate ASC"
                    ' The loop bound and every row access re-run the same Select, so the row set
                    ' must not change while the loop runs.
                    For o = 0 To dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2).Length - 1
                        strLeaveType = ""
                        dblAval2 = 0
                        ' RequestIDs 8, 9 and 4 move a present or half-present day from the
                        ' balance to working days. RequestID 1 adds to working days and sets the
                        ' leave amount dblAval2 that is charged further down. Other RequestIDs
                        ' change no counter here.
                        Select Case dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("RequestID")
                            Case 8
                                ' Codes are compared with the AttCodeID of 'Present Mark' as a
                                ' string. A full present day moves 1 from the balance to working
                                ' days, a half-day code moves 0.5, and any other code moves 1.
                                If dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Present Mark'")(0).ItemArray(0).ToString Then
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 1
                                    intBalHalfdaypresent = intBalHalfdaypresent - 1
                                ElseIf dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(0).ToString Then
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 0.5
                                    intBalHalfdaypresent = intBalHalfdaypresent - 0.5
                                Else
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 1
                                    intBalHalfdaypresent = intBalHalfdaypresent - 1
                                End If
                                ' A NULL AlternateReqStatus is treated as 0 and skips this
                                ' adjustment. Status 1 with a half-day attendance status gives
                                ' half a day back to the balance and records a 0.5 leave of the
                                ' joined LeaveType. Statuses 11 and 2 give half a day back without
                                ' charging leave.
                                If IIf(IsDBNull(dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus")), 0, dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus")) > 0 Then
                                    If dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus") = 1 Then
                                        ' AttendanceStatus is matched against the AttCode
                                        ' (ItemArray(1)) of the half-day types, not against their
                                        ' IDs.
                                        If dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(1).ToString Or dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                            intBalHalfdaypresent = intBalHalfdaypresent + 0.5
                                            strLeaveType = IIf(IsDBNull(dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("LeaveType")), "", dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("LeaveType"))
                                            dblAval2 = 0.5
                                            If strLeaveType2 = "" And strLeaveType2 <> strLeaveType Then strLeaveType2 = strLeaveType
                                        End If
                                    ElseIf dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus") = 11 Or dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus") = 2 Then
                                        ' Only the half-day balance is restored in this case, so
                                        ' no leave type is set and nothing is charged for the row.
                                        If dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                            intBalHalfdaypresent = intBalHalfdaypresent + 0.5
                                        End If
                                    End If
                                End If
                            Case 9
                                If dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Present Mark'")(0).ItemArray(0).ToString Then
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 1
                                    intBalHalfdaypresent = intBalHalfdaypresent - 1
                                ElseIf dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 0.5
                                    intBalHalfdaypresent = intBalHalfdaypresent - 0.5
                                Else
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 1
                                    intBalHalfdaypresent = intBalHalfdaypresent - 1
                                End If
                            Case 4
                                If dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Present Mark'")(0).ItemArray(0).ToString Then
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 1
                                    intBalHalfdaypresent = intBalHalfdaypresent - 1
                                ElseIf dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 0.5 : intBalHalfdaypresent = intBalHalfdaypresent - 0.5
                                Else
                                    intBalHalfdaypresent = intBalHalfdaypresent - 1
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 1
                                End If
                            ' RequestID 1 rows raise working days but do not lower the balance the
                            ' way cases 8, 9 and 4 do.
                            Case 1
                                ' An AttendanceStatus of "1" counts as a full worked day and
                                ' charges no leave. The half-day branch charges 0.5, and any other
                                ' status charges one full day of the row's leave type.
                                If dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = "1" Then
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 1
                                ElseIf dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                    intWorkingDaysForMonth = intWorkingDaysForMonth + 0.5
                                    strLeaveType = IIf(IsDBNull(dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("LeaveType")), "", dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("LeaveType"))
                                    dblAval2 = 0.5
                                    ' If this row's leave type is empty, the earliest known type
                                    ' for the employee is used, so consecutive rows of one request
                                    ' are charged to the same leave.
                                    If strLeaveType2 = "" And strLeaveType2 <> strLeaveType Then strLeaveType2 = strLeaveType
                                    If strLeaveType = "" Then strLeaveType = strLeaveType2
                                Else
                                    strLeaveType = IIf(IsDBNull(dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("LeaveType")), "", dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("LeaveType"))
                                    If strLeaveType2 = "" And strLeaveType2 <> strLeaveType Then strLeaveType2 = strLeaveType
                                    dblAval2 = 1
                                    If strLeaveType = "" Then strLeaveType = strLeaveType2
                                End If
                        End Select

                        ' With club-leave switched on and a leave type known, an absent day may
                        ' also pull in the unworked off-days that lie just before it. That only
                        ' happens when those off-days are bounded by another absence. Otherwise
                        ' the leave is simply charged against its balance column.
                        If blnAlwaysClubLeaveAgainstHolidayOrWeekDayOff And Trim(strLeaveType) <> "" Then
                            ' The row qualifies as absent when its code is the 'Absent Mark' ID or
                            ' its status is "0", unless the request is the 'Compensatory Off'
                            ' code.
                            If (dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Absent Mark'")(0).ItemArray(0).ToString Or dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = "0") And dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("RequestID") <> dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Compensatory Off'")(0).ItemArray(0).ToString Then
                                ' The look-back window covers the 30 days ending on this
                                ' attendance date.
                                dtePeriodTill = dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceDate") : Dim dtePeriodFrom2 As Date = dtePeriodTill.AddDays(-30)

                                ' Rows come newest first, so row 0 is normally the absent day
                                ' itself and row 1 the day before it.
                                StrSql = "Select AttendanceStatus,AttendanceDate,AttendanceCodeID,RequestID,TotalWorkinhHr,Convert(varchar,AttendanceDate,103) As AttDate From [Daily Attendance Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  EmployeeID=@EmployeeID And Convert(datetime,AttendanceDate,103)>= Convert(datetime,'" & dtePeriodFrom2.ToString("dd/MM/yyyy") & "',103) And Convert(datetime,AttendanceDate,103)<= Convert(datetime,'" & dtePeriodTill.ToString("dd/MM/yyyy") & "',103) Order By AttendanceDate DESC"
                                dsPreviousAttendance.Clear()
                                '************** Check DB Connection Start ********************
                                CheckDatabaseConnection()
                                '************** Check DB Connection End **********************

                                Dim adpAttendanceStructure3 As New SqlDataAdapter(StrSql, cnTPForms)
                                ' The previous-attendance query is bounded by the computed dates
                                ' inserted as dd/MM/yyyy text and read with style 103.
                                adpAttendanceStructure3.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString)
                                adpAttendanceStructure3.Fill(dsPreviousAttendance, "PreviousAttendance")
                                ' blnAbsent records whether the step just taken landed on an
                                ' unworked off-day; intAbsentCount totals the off-days found
                                ' between two absences.
                                Dim blnAbsent As Boolean = False, intAbsentCount As Long = 0
                                ' The walk starts at row 1 and steps back one calendar day per
                                ' row. A missing date ends it, so only an unbroken run of days is
                                ' examined.
                                For lng = 1 To dsPreviousAttendance.Tables(0).Rows.Count - 1
                                    dtePeriodTill = dtePeriodTill.AddDays(-1)
                                    ' A date gap in the register stops the walk, so off-days
                                    ' separated from the absence by an unrecorded day are never
                                    ' counted.
                                    If dtePeriodTill <> dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceDate") Then Exit For
                                    ' Meeting an absence right after a run of unworked off-days
                                    ' adds lng - 1 to the count. Example: rows 1 and 2 are code 3
                                    ' with zero hours and row 3 is absent, which adds 2.
                                    If (dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Absent Mark'")(0).ItemArray(0).ToString Or dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceStatus") = "0") And blnAbsent = True Then intAbsentCount = intAbsentCount + (lng - 1)
                                    ' Codes 5, 6 and 3 with no worked hours keep the run going.
                                    ' Any other row ends the walk, including the absence that was
                                    ' just counted.
                                    If (dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = 5 Or dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = 6 Or dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = 3) And dsPreviousAttendance.Tables(0).Rows(lng)("TotalWorkinhHr") <= 0 Then
                                        blnAbsent = True
                                    Else
                                        blnAbsent = False : Exit For
                                    End If
                                    ' dtePeriodTill is reset to this row's date so that the next
                                    ' step back starts from it.
                                    dtePeriodTill = CDate(dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceDate"))
                                Next
                                ' When off-days were found, a 'Paid Leaves' request absorbs them
                                ' as extra leave. Otherwise they become unpaid days, and paid
                                ' off-days drop by one.
                                If intAbsentCount > 0 Then
                                    ' The RequestID is compared with the AttCodeID of the 'Paid
                                    ' Leaves' code type.
                                    If dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("RequestID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Paid Leaves'")(0).ItemArray(0).ToString Then
                                        dblAval2 = dblAval2 + intAbsentCount
                                        ' Header row 1 of columns 8 up to the balance column is
                                        ' searched for the leave type, without regard to case or
                                        ' surrounding spaces.
                                        For h = 8 To intPaidLeavesbalanceColumn
                                            If UCase(Trim(strLeaveType)) = UCase(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, h).Text)) Then
                                                ' The leave already recorded in column h +
                                                ' (intPaidLeavesbalanceColumn - 8) is added before
                                                ' testing against the available balance in column h.
                                                dblAval2 = dblAval2 + Val(sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - 8)).Text)

                                                ' h + (intPaidLeavesbalanceColumn - h) resolves to
                                                ' intPaidLeavesbalanceColumn. If the total fits the
                                                ' balance, it is written there and deducted from
                                                ' column h.
                                                If dblAval2 <= Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text) Then

                                                    sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - h)).Text = dblAval2
                                                    sprAttaindenceReg_Sheet1.Cells(intRow, h).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text) - dblAval2
                                                Else
                                                    ' When the leave exceeds the balance, the excess
                                                    ' becomes unpaid days and the whole balance is used.
                                                    ' Example: 5 requested against 3 available adds 2 to
                                                    ' the unpaid count, writes 3 and sets the balance to
                                                    ' 0.
                                                    intBalHalfdaypresent = intBalHalfdaypresent + (dblAval2 - Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text))
                                                    sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - h)).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text)
                                                    sprAttaindenceReg_Sheet1.Cells(intRow, h).Text = 0
                                                End If
                                            End If
                                        Next
                                    Else
                                        ' Without a paid-leave request, each off-day found is
                                        ' added to the unpaid balance.
                                        intBalHalfdaypresent = intBalHalfdaypresent + intAbsentCount
                                        intPaidOFF = intPaidOFF - 1
                                    End If
                                End If
                            ElseIf strLeaveType <> "" Then
                                ' Leave-type headers are searched from column 9. The matching
                                ' taken column lies intPaidLeavesbalanceColumn - 9 columns to the
                                ' right. Example: with the balance column at 12, a type headed at
                                ' column 10 is recorded in column 13.
                                For h = 9 To intPaidLeavesbalanceColumn
                                    If UCase(Trim(strLeaveType)) = UCase(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, h).Text)) Then
                                        If dblAval2 <= Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text) Then
                                            ' When the balance in column h covers the amount, it
                                            ' is recorded as taken, counted in dblLeavesTaken and
                                            ' removed from the unpaid balance. The balance cell
                                            ' itself is left unchanged here.
                                            sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - 9)).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - 9)).Text) + dblAval2
                                            dblLeavesTaken = dblLeavesTaken + dblAval2
                                            intBalHalfdaypresent = intBalHalfdaypresent - dblAval2
                                        Else
                                            ' When the balance is too small, the whole amount is
                                            ' added to the unpaid balance instead. The first
                                            ' matching header ends the search.
                                            intBalHalfdaypresent = intBalHalfdaypresent + dblAval2
                                        End If
                                        Exit For
                                    End If
                                Next
                            End If

                        Else
                            ' This is the same charge-to-leave step, used when club-leave is off
                            ' or the row carries no leave type.
                            If strLeaveType <> "" Then
                                For h = 9 To intPaidLeavesbalanceColumn
                                    If UCase(Trim(strLeaveType)) = UCase(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, h).Text)) Then
                                        If dblAval2 <= Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text) Then
                                            sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - 9)).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - 9)).Text) + dblAval2
                                            dblLeavesTaken = dblLeavesTaken + dblAval2
                                            intBalHalfdaypresent = intBalHalfdaypresent - dblAval2
                                        Else
                                            intBalHalfdaypresent = intBalHalfdaypresent + dblAval2
                                        End If
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    Next
                    '********** Paid Leave End **********************
                    'Holiday Deduction Start
                    If dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2).Length = 0 Then
                        ' This pass runs only when the request filter above matched no rows. It
                        ' scans all of the employee's days for absences that close a run of
                        ' unworked off-days.
                        strArray = "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString
                        strArray2 = "AttendanceDate ASC"
                        For o = 0 To dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2).Length - 1
                            If blnAlwaysClubLeaveAgainstHolidayOrWeekDayOff Then
                                ' Detection matches the club-leave block above, but any off-days
                                ' found here always become unpaid and lower the paid off-days by
                                ' one.
                                If (dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Absent Mark'")(0).ItemArray(0).ToString Or dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = "0") And dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("RequestID") <> dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Compensatory Off'")(0).ItemArray(0).ToString Then
                                    dtePeriodTill = dsAttendance_Multi_Right.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceDate")
                                    Dim dtePeriodFrom2 As Date = dtePeriodTill.AddDays(-30)
                                    StrSql = "Select AttendanceStatus,AttendanceDate,AttendanceCodeID,RequestID,TotalWorkinhHr,Convert(varchar,AttendanceDate,103) As AttDate From [Daily Attendance Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  EmployeeID=@EmployeeID And Convert(datetime,AttendanceDate,103)>= Convert(datetime,'" & dtePeriodFrom2.ToString("dd/MM/yyyy") & "',103) And Convert(datetime,AttendanceDate,103)<=Convert(datetime,'" & dtePeriodTill.ToString("dd/MM/yyyy") & "',103) Order By AttendanceDate DESC"
                                    dsPreviousAttendance.Clear()
                                    Dim adpAttendanceStructure3 As New SqlDataAdapter(StrSql, cnTPForms)
                                    adpAttendanceStructure3.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString)
                                    adpAttendanceStructure3.Fill(dsPreviousAttendance, "PreviousAttendance")
                                    Dim blnAbsent As Boolean = False, intAbsentCount As Long = 0
                                    For lng = 1 To dsPreviousAttendance.Tables(0).Rows.Count - 1
                                        dtePeriodTill = dtePeriodTill.AddDays(-1)
                                        If dtePeriodTill <> dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceDate") Then Exit For
                                        If (dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Absent Mark'")(0).ItemArray(0).ToString Or dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceStatus") = "0") And blnAbsent = True Then intAbsentCount = intAbsentCount + (lng - 1)
                                        If (dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = 5 Or dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = 6 Or dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = 3) And dsPreviousAttendance.Tables(0).Rows(lng)("TotalWorkinhHr") <= 0 Then
                                            blnAbsent = True
                                        Else
                                            blnAbsent = False : Exit For
                                        End If
                                        dtePeriodTill = CDate(dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceDate"))
                                    Next
                                    ' Each absence that closes a run adds its own count, so
                                    ' several separate runs in one month all add to the balance.
                                    If intAbsentCount > 0 Then
                                        intBalHalfdaypresent = intBalHalfdaypresent + intAbsentCount
                                        intPaidOFF = intPaidOFF - 1
                                    End If
                                End If
                            End If
                        Next
                    End If
                    'Holiday Deduction End
                    lngWeekday = IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Sum(LateCount)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")), 0, dsAttendanceCode.Tables(0).Compute("Sum(LateCount)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " ")) + IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Sum(EarlyCount)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " ")), 0, dsAttendanceCode.Tables(0).Compute("Sum(EarlyCount)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " "))
                    ' lngWeekday holds the month's combined late and early marks, summed over the
                    ' plain register rows. A NULL sum counts as 0.
                    If lngWeekday > 0 Then
                        ' The rule lookup uses the Branch, Department and Category of the
                        ' employee's first joined row. Category is matched against the rule's
                        ' Level column.
                        strArray = "BranchName='" & IIf(IsDBNull(dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Branch")), "", dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Branch")) & "'"
                        strArray = strArray & " And Department='" & IIf(IsDBNull(dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Department")), "", dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Department")) & "'"
                        strArray = strArray & " And Level='" & IIf(IsDBNull(dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Category")), "", dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Category")) & "'"
                        Dim intShift1 As Integer = 0
                        ' The first row with a non-zero ShiftID decides the shift. With no such
                        ' row the late-mark rule is skipped entirely.
                        If dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And ShiftID <> 0").Length > 0 Then
                            intShift1 = dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And ShiftID <> 0")(0).Item("ShiftID")
                        End If

                        If intShift1 <> 0 Then
                            ' If no rule matches the exact branch, department and level for the
                            ' shift, the branch's rule whose Department and Level are 'Default
                            ' Rule' is used instead.
                            If dsShiftrule.Tables(0).Select(strArray & " And ShiftID=" & intShift1.ToString & "").Length = 0 Then
                                strArray = "BranchName='" & IIf(IsDBNull(dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Branch")), "", dsAttendance_Multi_Right.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Branch")) & "'"
                                strArray = strArray & " And Department='Default Rule' And Level='Default Rule'"

                            End If
                            strArray = strArray & " And ShiftID=" & intShift1.ToString & ""
                            l = 0 : k = 0
                            ' Missing or NULL thresholds stay 0, which turns the corresponding
                            ' deduction off.
                            If dsShiftrule.Tables(0).Select(strArray).Length > 0 Then
                                l = IIf(IsDBNull(dsShiftrule.Tables(0).Select(strArray)(0).Item("FullDayLateMark")), 0, dsShiftrule.Tables(0).Select(strArray)(0).Item("FullDayLateMark"))
                                k = IIf(IsDBNull(dsShiftrule.Tables(0).Select(strArray)(0).Item("HalfDayLateMark")), 0, dsShiftrule.Tables(0).Select(strArray)(0).Item("HalfDayLateMark"))
                            End If
                            ' Each full group of l marks costs one unpaid day. Example: 8 marks
                            ' with l = 3 deduct 2 days.
                            If l > 0 And lngWeekday >= l Then
                                intBalHalfdaypresent = intBalHalfdaypresent + Int(lngWeekday / l)
                                dblLateMarkDays = dblLateMarkDays + Int(lngWeekday / l)
                            End If
                            ' Only the remainder carries on to the half-day rule. With l = 0 the
                            ' full count does. Example: 8 marks with l = 3 leave 2.
                            If l > 0 Then lngWeekday = lngWeekday - (Int(lngWeekday / l) * l)
                            ' Each full group of k remaining marks costs half a day. Example: 2
                            ' remaining marks with k = 2 add 0.5, so 8 marks cost 2.5 days in
                            ' total.
                            If lngWeekday >= k Then
                                If k > 0 Then
                                    intBalHalfdaypresent = intBalHalfdaypresent + (Int(lngWeekday / k) / 2)
                                    dblLateMarkDays = dblLateMarkDays + (Int(lngWeekday / k) / 2)
                                End If
                            End If
                        End If

                    End If

                    ' Final values for this path. For daily-wage employees, the paid-leave column
                    ' adds paid off-days and dblBW to the balance; dblBW is still 0 on this path.
                    If intWorkingDaysForMonth = 0 Then intPaidOFF = 0
                    sprAttaindenceReg_Sheet1.Cells(intRow, 8).Text = intPaidOFF
                    sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text = intBalHalfdaypresent
                    sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text = intWorkingDaysForMonth
                    ' The daily-wages test reads the eighth comma-separated part of column 3 and
                    ' compares it without regard to case.
                    If UCase(varAttCode(7)) = "ON DAILYWAGES" Then
                        sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text = intBalHalfdaypresent + intPaidOFF + dblBW
                    Else
                        sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text = intBalHalfdaypresent
                    End If

                Else

                    ' This path starts from counts, not AttendanceDays sums. Unrequested code 10
                    ' rows count as full present days, and unrequested code 12 or 13 rows count
                    ' half each.
                    dblPresentDays = dblPresentDays + IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID = 10 And RequestID =0 ")), 0, dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID = 10 And RequestID =0 "))
                    ' Code 12 and 13 rows add half a day both to present days and to the balance.
                    ' Example: 4 such rows add 2 to each.
                    dblPresentDays = dblPresentDays + (IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID =12 Or AttendanceCodeID = 13) And RequestID=0")), 0, dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID =12 Or AttendanceCodeID = 13) And RequestID=0")) * 0.5)
                    intBalHalfdaypresent = intBalHalfdaypresent + (IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID =12 Or AttendanceCodeID = 13) And RequestID=0")), 0, dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID =12 Or AttendanceCodeID = 13) And RequestID=0")) * 0.5)
                    ' Code 11 rows that are unrequested or have RequestID 11 count as one full
                    ' unpaid day each.
                    intBalHalfdaypresent = intBalHalfdaypresent + IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=11 And (RequestID=0 or RequestID=11)")), 0, dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=11 And (RequestID=0 Or RequestID=11)"))
                    ' dblBW counts unrequested code 5 rows. Depending on the settings below, it
                    ' ends up in the paid-holiday column or in the present-day cap.
                    dblBW = IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=5 And RequestID =0")), 0, dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=5 And RequestID =0"))
                    ' Only unrequested code 3 and 16 rows count as paid off-days on this path.
                    intPaidOFF = IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID = 3 Or AttendanceCodeID =16) And RequestID=0")), 0, dsAttendanceCode.Tables(0).Compute("Count(AttendanceCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And (AttendanceCodeID = 3 or AttendanceCodeID =16) And RequestID=0"))
                    '********** Paid Leave Start **********************
                    strArray = "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And  RequestID <> 11 And RequestID <> 0 "
                    ' This request loop reads the plain register rows. Leave types therefore come
                    ' from dsLeaveManagement by date, not from the joined columns.
                    strArray2 = "AttendanceDate ASC"
                    For o = 0 To dsAttendanceCode.Tables(0).Select(strArray, strArray2).Length - 1
                        strLeaveType = ""
                        dblAval2 = 0
                        ' RequestIDs 8, 9 and 4 add to present days, or add a full day to the
                        ' balance when the code is neither present nor half-present. RequestID 2
                        ' adds a half day to both counters for half-present codes. RequestID 1
                        ' sets the leave amount that is charged below.
                        Select Case dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("RequestID")
                            Case 8
                                If dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Present Mark'")(0).ItemArray(0).ToString Then
                                    dblPresentDays = dblPresentDays + 1
                                ElseIf dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(0).ToString Then
                                    dblPresentDays = dblPresentDays + 0.5
                                Else
                                    ' A requested day whose code is neither present nor
                                    ' half-present counts as one unpaid day.
                                    intBalHalfdaypresent = intBalHalfdaypresent + 1
                                End If
                                If IIf(IsDBNull(dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus")), 0, dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus")) > 0 Then
                                    If dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus") = 1 Then
                                        If dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                            intBalHalfdaypresent = intBalHalfdaypresent + 0.5
                                            strLeaveType = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("LeaveType")), "", dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("LeaveType"))
                                            dblAval2 = 0.5
                                            If strLeaveType2 = "" And strLeaveType2 <> strLeaveType Then strLeaveType2 = strLeaveType
                                        End If
                                    ElseIf dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus") = 11 Or dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AlternateReqStatus") = 2 Then
                                        If dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                            intBalHalfdaypresent = intBalHalfdaypresent + 0.5
                                        End If
                                    End If
                                End If
                            Case 9
                                If dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Present Mark'")(0).ItemArray(0).ToString Then
                                    dblPresentDays = dblPresentDays + 1
                                ElseIf dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                    dblPresentDays = dblPresentDays + 0.5
                                Else
                                    intBalHalfdaypresent = intBalHalfdaypresent + 1
                                End If
                            Case 4
                                If dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Present Mark'")(0).ItemArray(0).ToString Then
                                    dblPresentDays = dblPresentDays + 1
                                ElseIf dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                    dblPresentDays = dblPresentDays + 0.5
                                Else
                                    intBalHalfdaypresent = intBalHalfdaypresent + 1
                                End If
                            ' For half-present codes the day is split between present days and the
                            ' unpaid balance.
                            Case 11, 2
                                If dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Present Mark'")(0).ItemArray(0).ToString Then
                                    dblPresentDays = dblPresentDays + 1
                                ElseIf dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(0).ToString Or dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                    dblPresentDays = dblPresentDays + 0.5 : intBalHalfdaypresent = intBalHalfdaypresent + 0.5
                                Else
                                    intBalHalfdaypresent = intBalHalfdaypresent + 1
                                End If
                            Case 1
                                ' This case tests AttendanceStatus against the AttCode values of
                                ' the code types. A full present status adds a present day without
                                ' charging any leave.
                                If dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Present Mark'")(0).ItemArray(1).ToString Then
                                    dblPresentDays = dblPresentDays + 1
                                ElseIf dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='First Halfday Present Mark'")(0).ItemArray(1).ToString Or dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceStatus") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Second Halfday Present Mark'")(0).ItemArray(1).ToString Then
                                    dblPresentDays = dblPresentDays + 0.5
                                    dteAttendanceDate2 = CDate(dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceDate"))
                                    ' The leave type is taken from the employee's leave record
                                    ' whose From/To range covers the day. The bounds are passed to
                                    ' Select as dd/MM/yyyy text, and only the first matching
                                    ' record is used.
                                    strSQLString = "LeaveEmployeeID = " & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And FromDate  <= '" & dteAttendanceDate2.ToString("dd/MM/yyyy") & "' And Todate >= '" & dteAttendanceDate2.ToString("dd/MM/yyyy") & "'"
                                    If dsLeaveManagement.Tables(0).Select(strSQLString).Length > 0 Then strLeaveType = dsLeaveManagement.Tables(0).Select(strSQLString)(0).Item("LeaveType")
                                    dblAval2 = 0.5
                                    If strLeaveType2 = "" And strLeaveType2 <> strLeaveType Then strLeaveType2 = strLeaveType
                                    If strLeaveType = "" Then strLeaveType = strLeaveType2
                                Else
                                    dteAttendanceDate2 = CDate(dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceDate"))
                                    strSQLString = "LeaveEmployeeID = " & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And FromDate  <= '" & dteAttendanceDate2.ToString("dd/MM/yyyy") & "' And Todate >= '" & dteAttendanceDate2.ToString("dd/MM/yyyy") & "'"
                                    If dsLeaveManagement.Tables(0).Select(strSQLString).Length > 0 Then strLeaveType = dsLeaveManagement.Tables(0).Select(strSQLString)(0).Item("LeaveType")
                                    If strLeaveType2 = "" And strLeaveType2 <> strLeaveType Then strLeaveType2 = strLeaveType
                                    dblAval2 = 1
                                    If strLeaveType = "" Then strLeaveType = strLeaveType2
                                End If
                        End Select
                        ' On this path the club-leave block runs when no leave type was found. A
                        ' named leave type goes to the charging step further down instead.
                        If blnAlwaysClubLeaveAgainstHolidayOrWeekDayOff And Trim(strLeaveType) = "" Then
                            ' Only the 'Absent Mark' code qualifies here. Unlike the first path, a
                            ' status of "0" alone does not.
                            If (dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Absent Mark'")(0).ItemArray(0).ToString) And dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("RequestID") <> dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Compensatory Off'")(0).ItemArray(0).ToString Then
                                dtePeriodTill = dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("AttendanceDate")
                                Dim dtePeriodFrom2 As Date = dtePeriodTill.AddDays(-30)
                                StrSql = "Select AttendanceStatus,AttendanceDate,AttendanceCodeID,RequestID,TotalWorkinhHr,Convert(varchar,AttendanceDate,103) As AttDate From [Daily Attendance Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  EmployeeID=@EmployeeID And Convert(datetime,AttendanceDate,103)>= Convert(datetime,'" & dtePeriodFrom2.ToString("dd/MM/yyyy") & "',103) And Convert(datetime,AttendanceDate,103)<= Convert(datetime,'" & dtePeriodTill.ToString("dd/MM/yyyy") & "',103) Order By AttendanceDate DESC"
                                dsPreviousAttendance.Clear()
                                '************** Check DB Connection Start ********************
                                CheckDatabaseConnection()
                                '************** Check DB Connection End **********************

                                Dim adpAttendanceStructure3 As New SqlDataAdapter(StrSql, cnTPForms)
                                adpAttendanceStructure3.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString)
                                adpAttendanceStructure3.Fill(dsPreviousAttendance, "PreviousAttendance")
                                Dim blnAbsent As Boolean = False, intAbsentCount As Long = 0
                                ' The backward walk is the same as in the first path: consecutive
                                ' earlier days, stopping at a gap or at the first day that is not
                                ' an unworked code 5, 6 or 3 day.
                                For lng = 1 To dsPreviousAttendance.Tables(0).Rows.Count - 1
                                    dtePeriodTill = dtePeriodTill.AddDays(-1)
                                    If dtePeriodTill <> dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceDate") Then Exit For
                                    If dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Absent Mark'")(0).ItemArray(0).ToString And blnAbsent = True Then intAbsentCount = intAbsentCount + (lng - 1)
                                    If (dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = 5 Or dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = 6 Or dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceCodeID") = 3) And dsPreviousAttendance.Tables(0).Rows(lng)("TotalWorkinhHr") <= 0 Then
                                        blnAbsent = True
                                    Else
                                        blnAbsent = False : Exit For
                                    End If
                                    dtePeriodTill = CDate(dsPreviousAttendance.Tables(0).Rows(lng)("AttendanceDate"))
                                Next
                                ' Found off-days are added to a 'Paid Leaves' request or to the
                                ' unpaid balance. Paid off-days are not reduced on this path.
                                If intAbsentCount > 0 Then
                                    If dsAttendanceCode.Tables(0).Select(strArray, strArray2)(o).Item("RequestID") = dsAttendanceCodeCount.Tables(0).Select("AttCodeType='Paid Leaves'")(0).ItemArray(0).ToString Then
                                        dblAval2 = dblAval2 + intAbsentCount
                                        For h = 8 To intPaidLeavesbalanceColumn
                                            If UCase(Trim(strLeaveType)) = UCase(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, h).Text)) Then
                                                dblAval2 = dblAval2 + Val(sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - 8)).Text)

                                                If dblAval2 <= Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text) Then

                                                    sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - h)).Text = dblAval2
                                                    sprAttaindenceReg_Sheet1.Cells(intRow, h).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text) - dblAval2
                                                Else
                                                    intBalHalfdaypresent = intBalHalfdaypresent + (dblAval2 - Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text))
                                                    sprAttaindenceReg_Sheet1.Cells(intRow, h + (intPaidLeavesbalanceColumn - h)).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text)
                                                    sprAttaindenceReg_Sheet1.Cells(intRow, h).Text = 0
                                                End If
                                            End If
                                        Next
                                    Else
                                        ' Each off-day sandwiched between the absences adds one
                                        ' unpaid day.
                                        intBalHalfdaypresent = intBalHalfdaypresent + intAbsentCount
                                    End If
                                End If
                            End If
                        ElseIf strLeaveType <> "" Then
                            ' The search for the leave type's header starts at column 9, the same
                            ' as in the other path.
                            For h = 9 To intPaidLeavesbalanceColumn
                                If UCase(Trim(strLeaveType)) = UCase(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, h).Text)) Then
                                    If dblAval2 <= Val(sprAttaindenceReg_Sheet1.Cells(intRow, h).Text) Then
                                        ' When the balance suffices, the amount is added to every
                                        ' taken column between the balance column and the
                                        ' paid-leave column whose header names the same leave
                                        ' type. Each such column also adds the amount to
                                        ' dblLeavesTaken, and the unpaid balance is not reduced
                                        ' here.
                                        For intLeaveCol As Short = intPaidLeavesbalanceColumn + 1 To intPaidLeaveColumn - 1
                                            If UCase(Trim(strLeaveType)) = UCase(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intLeaveCol).Text)) Then
                                                sprAttaindenceReg_Sheet1.Cells(intRow, intLeaveCol).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intLeaveCol).Value) + dblAval2
                                                dblLeavesTaken = dblLeavesTaken + dblAval2
                                            End If
                                        Next
                                    Else
                                        ' If the balance cannot cover the amount, it counts as
                                        ' unpaid days instead.
                                        intBalHalfdaypresent = intBalHalfdaypresent + dblAval2
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                        '********** Paid Leave End **********************
                    Next
                    ' Late and early marks are totalled again for this path and fed to the same
                    ' shift-rule deduction as above.
                    lngWeekday = IIf(IsDBNull(dsAttendanceCode.Tables(0).Compute("Sum(LateCount)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")), 0, dsAttendanceCode.Tables(0).Compute("Sum(LateCount)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " ")) + IIf(IsDBNull(dsAttendance_Multi_Right.Tables(0).Compute("Sum(EarlyCount)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " ")), 0, dsAttendanceCode.Tables(0).Compute("Sum(EarlyCount)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " "))
                    If lngWeekday > 0 Then
                        strArray = "BranchName='" & IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Branch")), "", dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Branch")) & "'"
                        strArray = strArray & " And Department='" & IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Department")), "", dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Department")) & "'"
                        strArray = strArray & " And Level='" & IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Category")), "", dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Category")) & "'"
                        Dim intShift1 As Integer = 0
                        If dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And ShiftID <> 0").Length > 0 Then
                            intShift1 = dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And ShiftID <> 0")(0).Item("ShiftID")
                        End If
                        ' Without a non-zero ShiftID on any row, no late-mark days are added.
                        If intShift1 <> 0 Then
                            If dsShiftrule.Tables(0).Select(strArray & " And ShiftID=" & intShift1.ToString & "").Length = 0 Then
                                strArray = "BranchName='" & IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Branch")), "", dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("Branch")) & "'"
                                strArray = strArray & " And Department='Default Rule' And Level='Default Rule'"
                            End If
                            strArray = strArray & " And ShiftID=" & intShift1.ToString & ""

                            l = 0 : k = 0
                            If dsShiftrule.Tables(0).Select(strArray).Length > 0 Then
                                l = IIf(IsDBNull(dsShiftrule.Tables(0).Select(strArray)(0).Item("FullDayLateMark")), 0, dsShiftrule.Tables(0).Select(strArray)(0).Item("FullDayLateMark"))
                                k = IIf(IsDBNull(dsShiftrule.Tables(0).Select(strArray)(0).Item("HalfDayLateMark")), 0, dsShiftrule.Tables(0).Select(strArray)(0).Item("HalfDayLateMark"))
                            End If

                            If l > 0 And lngWeekday >= l Then
                                intBalHalfdaypresent = intBalHalfdaypresent + Int(lngWeekday / l)
                                dblLateMarkDays = dblLateMarkDays + Int(lngWeekday / l)
                            End If
                            If l > 0 Then lngWeekday = lngWeekday - (Int(lngWeekday / l) * l)
                            If lngWeekday >= k Then
                                If k > 0 Then
                                    intBalHalfdaypresent = intBalHalfdaypresent + (Int(lngWeekday / k) / 2)
                                    dblLateMarkDays = dblLateMarkDays + (Int(lngWeekday / k) / 2)
                                End If
                            End If
                        End If

                    End If

                    ' Overtime is bucketed the same way as in the first path, into the code 5,
                    ' code 3, code 16 and other-code columns.
                    If blnShowOvertimeColumn Then
                        If dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=5").Length > 0 Then
                            For intOVERRow As Integer = 0 To dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=5").Length - 1
                                dblOTHoliday = dblOTHoliday + frmImportAttendance.ConvertHoursToMinits(CDbl(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=5")(intOVERRow).Item("ExtraWorkingHr")))
                            Next
                            sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForHoliday).Text = frmImportAttendance.ConvertMinitsToHour(CInt(dblOTHoliday))
                        End If
                        If dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=3").Length > 0 Then
                            For intBWOFFRow As Integer = 0 To dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=3").Length - 1
                                dblOTWeekDayOff = dblOTWeekDayOff + frmImportAttendance.ConvertHoursToMinits(CDbl(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=3")(intBWOFFRow).Item("ExtraWorkingHr")))
                            Next

                            sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayoff).Text = frmImportAttendance.ConvertMinitsToHour(CInt(dblOTWeekDayOff))
                        End If

                        If dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=16").Length > 0 Then
                            For intBWHOD As Integer = 0 To dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=16").Length - 1
                                dblOTWeekDayCumHoliday = dblOTWeekDayCumHoliday + frmImportAttendance.ConvertHoursToMinits(CDbl(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID=16")(intBWHOD).Item("ExtraWorkingHr")))
                            Next
                            sprAttaindenceReg_Sheet1.Cells(intRow, intOTHRSColumnForWeekDayCumHoliday).Text = frmImportAttendance.ConvertMinitsToHour(CInt(dblOTWeekDayCumHoliday))
                        End If

                        If dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID <> 5 And AttendanceCodeID <> 3 And AttendanceCodeID <> 16").Length > 0 Then
                            For intNFHRow As Integer = 0 To dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID <> 5 And AttendanceCodeID <> 3 And AttendanceCodeID <> 16").Length - 1
                                dblOTOther = dblOTOther + frmImportAttendance.ConvertHoursToMinits(CDbl(dsAttendanceCode.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AttendanceCodeID <> 5 And AttendanceCodeID <> 3 And AttendanceCodeID <> 16")(intNFHRow).Item("ExtraWorkingHr")))
                            Next
                            sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeHrsColumn).Text = frmImportAttendance.ConvertMinitsToHour(CInt(dblOTOther))
                        End If
                    End If

                    ' Paid off-days are zeroed when they, the unpaid balance and the leave taken
                    ' together exactly use up the row's total days. Example: total 30 with 4 paid
                    ' off-days, a balance of 20 and 6 leave days taken gives 0.
                    If Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Text) - (intPaidOFF + intBalHalfdaypresent + dblLeavesTaken) = 0 Then intPaidOFF = 0

                    sprAttaindenceReg_Sheet1.Cells(intRow, 8).Text = intPaidOFF
                    sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text = intBalHalfdaypresent
                    ' With paid holidays shown and EL/CL auto-calculation on, dblBW goes to its
                    ' own paid-holiday column and is excluded from working days. Otherwise the
                    ' Else branch folds dblBW into the present-day cap.
                    If blnShowPaidHolidaysColumn And blnElClAutoCalculation Then
                        ' Working days are whatever the total leaves after the deductions.
                        ' Example: total 30, 4 paid off-days, balance 2, 1 leave day and dblBW 2
                        ' give 21.
                        sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Text) - (intPaidOFF + intBalHalfdaypresent + dblLeavesTaken + dblBW)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intPaidHolidaycolumn).Text = dblBW
                        ' intBWW is the total less leave, paid off-days and dblBW. It is used to
                        ' rebalance unpaid days if working days get capped.
                        Dim intBWW As Double = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Text) - (dblLeavesTaken + intPaidOFF + dblBW)
                        ' Working days may not exceed present days plus late-mark days. Example:
                        ' 18 present and 1 late-mark day cap 21 down to 19, and column 7 becomes
                        ' 23 - 19 = 4.
                        If dblPresentDays + dblLateMarkDays < Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text) Then
                            sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text = dblPresentDays + dblLateMarkDays
                            sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text = intBWW - Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text)
                            intBalHalfdaypresent = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text)
                        End If

                        If UCase(varAttCode(7)) = "ON DAILYWAGES" Then
                            sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text = intBalHalfdaypresent + intPaidOFF + dblBW
                        Else
                            sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text = intBalHalfdaypresent
                        End If
                    Else
                        ' Same derivation without the paid-holiday column, so dblBW stays inside
                        ' working days.
                        sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Text) - (intPaidOFF + intBalHalfdaypresent + dblLeavesTaken)
                        Dim intBWW As Double = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Text) - (dblLeavesTaken + intPaidOFF)
                        ' Here the cap includes dblBW. Example: total 30, 4 paid off-days, 1 leave
                        ' day and balance 2 give 23 working days. With 18 present, 2 dblBW and 1
                        ' late-mark day the cap is 21, leaving a balance of 25 - 21 = 4.
                        If dblPresentDays + dblBW + dblLateMarkDays < Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text) Then
                            sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text = dblPresentDays + dblBW + dblLateMarkDays
                            sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text = intBWW - Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text)
                            intBalHalfdaypresent = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 7).Text)
                        End If
                        ' Daily-wage employees get the balance plus paid off-days and dblBW in the
                        ' paid-leave column. Others get the balance alone.
                        If UCase(varAttCode(7)) = "ON DAILYWAGES" Then
                            sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text = intBalHalfdaypresent + intPaidOFF + dblBW
                        Else
                            sprAttaindenceReg_Sheet1.Cells(intRow, intPaidLeaveColumn).Text = intBalHalfdaypresent
                        End If
                    End If
                End If
                ' With auto-calculation on, the leave-balance columns from 9 up to just before the
                ' balance column are recomputed after the day counts. The new values replace
                ' whatever the leave-charging steps wrote there.
                If blnElClAutoCalculation Then
                    For intCol As Integer = 9 To intPaidLeavesbalanceColumn - 1
                        ' Rows with an empty column 2 get a 0 balance for every leave column
                        ' instead of a FindBalanceLeaves result.
                        If Trim(sprAttaindenceReg_Sheet1.Cells(intRow, 2).Text) <> "" Then
                            ' FindBalanceLeaves receives the employee, the column 2 value, whether
                            ' the header cell's Tag equals 1, the leave type in the header and the
                            ' cell position.
                            sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Text = FindBalanceLeaves(sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text, sprAttaindenceReg_Sheet1.Cells(intRow, 2).Text, IIf(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Tag = 1, True, False), sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text, intRow, intCol)
                        Else
                            sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Text = 0
                        End If
                        ' An EL column gains one day when working days in column 5 reach 20.
                        ' Example: 21 working days turn a balance of 5 into 6.
                        If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text = "EL" Then
                            If Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text) >= 20 Then sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Value) + 1
                        End If
                        ' A CL column gains half a day under the same 20-working-day condition.
                        ' Example: a balance of 2 becomes 2.5.
                        If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text = "CL" Then
                            If Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Text) >= 20 Then sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Value) + 0.5
                        End If

                    Next
                End If
            End If
        Next

' Shared cleanup for confirmation cancel, an empty grid, normal completion and errors. It drops
' the shared command and closes the shared reader if one was left open.
Label_10:
        StrSql = Nothing : sqlCmdTPForms = Nothing
        ' sqlReaderTPForms is closed only when a reader object exists.
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        blnLoadAttendanceDetails = False
        Cursor = Cursors.Default

        ' Exit Sub keeps normal completion from falling into the error handler.
        Exit Sub
ErrGol:
        ' The error is logged with the method name and True as the third argument before control
        ' returns to cleanup.
        LogError(Err.Description, "frmDeductorWiseEmployeePaymetStructure - btnFillFromAttendanceRegister_Click", True)
        ' Resuming at Label_10 makes sure the flag and cursor are reset even after a failure
        ' partway through the rows.
        Resume Label_10
    End Sub


End Class
