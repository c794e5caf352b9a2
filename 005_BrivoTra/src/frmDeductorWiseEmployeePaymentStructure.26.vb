' Rebuilds the attendance register grid for the selected month from the Manual Daily Attendance
' table when the user clicks the button and confirms. The handler clears the computed columns on
' the attendance and payment summary sheets. It then loads the paid-leave rows and either per-code
' day counts or per-day hour rows, and walks each grid row, matching on the employee ID in column
' 0. Day mode turns attendance codes into day totals, while hourly mode divides hours by the
' deductor's full-day hours. The connection, period labels, column-index fields, option flags and
' dsEmployee must all be set up before the click.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Partial Public Class frmDeductorWiseEmployeepaymentStructure
   Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes computed attendance values into the grid. Columns 4 (month days) and 0 to 3
    ''' (identity) are only read. Columns 5, 7, 8, the leave columns and intPaidLeaveColumn are
    ''' written for each row that has attendance.
    ''' </summary>
    Private Sub btnFillFromManualAttendanceRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromManualAttendanceRegister.Click
        ' Any runtime error, such as a malformed filter expression or a missing employee row,
        ' jumps to ErrPart, which logs it and resumes at Exitpart so the cursor is restored.
        On Error GoTo ErrPart
        Dim intRowCount, intColCount, intCount, intArray As Integer
        ' In hourly mode dblMonthdays holds the deductor's full-day working hours, not a day
        ' count, and every hour-to-day conversion below divides by it.
        Dim dblTotalWorkingDays, dblMonthdays, dblOTHrs, dblHolidayOTHRS, dblFatherDArsu, dblMonthHoliday, dblShiftChangeDayCountIncluded As Double
        Dim blnLeaveFromDoj As Boolean
        Dim objLeaveFromDojRows As Object
        Dim objRows As Object
        Dim strcode As String
        Dim dblPREWeekoffCount, dblAttWorkingHr As Double
        Cursor = Cursors.WaitCursor
        Dim daStock As New SqlClient.SqlDataAdapter
        Dim dsAttendanceDetails As New DataSet
        Dim daCom As New SqlClient.SqlDataAdapter
        Dim dsLeavedetail As New DataSet
        ' Choosing No returns before anything is cleared, so the grid keeps its current values.
        If MsgBox("This will delete the Attendance Details for " & cboMonth.Text & " and freshly load from Manual Attendance Register." & vbCrLf & "Do you want to continue?",
                  vbInformation + vbYesNo) =
                 vbNo Then
            Cursor = Cursors.Default
            Exit Sub
        End If

        Call CheckDatabaseConnection()

        ' Clears columns 5 and 6, everything right of the paid-leave balance column, and the
        ' payment summary from column 3 on. This happens before the empty-register check, so if no
        ' attendance exists these ranges stay blank.
        sprAttaindenceReg_Sheet1.ClearRange(0, 5, sprAttaindenceReg_Sheet1.NonEmptyRowCount, 2, True)
        sprAttaindenceReg_Sheet1.ClearRange(0, intPaidLeavesbalanceColumn + 1, sprAttaindenceReg_Sheet1.NonEmptyRowCount, sprAttaindenceReg_Sheet1.ColumnCount, True)
        sprpaymentSummary_Sheet1.ClearRange(0, 3, sprpaymentSummary_Sheet1.NonEmptyRowCount - 1, sprpaymentSummary_Sheet1.ColumnCount, True)

        ' Only paid leave is loaded: rows with a null, empty or Unpaid Leaves code are filtered
        ' out, so every row here counts toward a leave column. Both sides are converted with style
        ' 103 (dd/mm/yyyy), so the period labels must use that format.
        StrSql = "Select AttCodeID,LeaveCode,EmployeeID From [Manual Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And  Convert(datetime,AttendanceDate,103)>= Convert(datetime,@PeriodFrom,103)" _
            & " And Convert(datetime,AttendanceDate,103)<= Convert(datetime,@PeriodTo,103) " _
            & " And LeaveCode Is Not Null And LeaveCode <> '' And LeaveCode <> 'Unpaid Leaves' Order By EmployeeID,AttendanceDate"
        Dim sdaLeaveDetail As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        sdaLeaveDetail.SelectCommand.Parameters.AddWithValue("@PeriodFrom", lblPeriodFrom.Text)
        sdaLeaveDetail.SelectCommand.Parameters.AddWithValue("@PeriodTo", lblPeriodTo.Text)
        sdaLeaveDetail.Fill(dsLeavedetail, "LeavesDetails")
        ' Day mode groups the rows so that each result row is one employee, one attendance code
        ' and the number of days that code occurs (WorkingDays).
        If blnHourlyBasisManualAttendanceRegister = False Then
            StrSql = "Select Count(*) As WorkingDays,AttCodeID,EmployeeID From [Manual Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                   & "  And Convert(datetime,AttendanceDate,103)>= Convert(datetime,@PeriodFrom,103)" _
                   & " And Convert(datetime,AttendanceDate,103)<=convert(datetime,@PeriodTo,103)" _
                   & " Group By AttCodeID ,EmployeeID"
            Call CheckDatabaseConnection()
            daStock = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            daStock.SelectCommand.Parameters.AddWithValue("@PeriodFrom", lblPeriodFrom.Text)
            daStock.SelectCommand.Parameters.AddWithValue("@PeriodTo", lblPeriodTo.Text)
            daStock.Fill(dsAttendanceDetails, "Attendance")
        Else
            ' ExecuteScalar returns the first column of the first row, so if the deductor has
            ' several code rows only the first FullDayWorkingHrs is used.
            StrSql = "Select FullDayWorkingHrs From ManualAttendanceCodes Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            Call CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0

            dblMonthdays = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar)
            ' A zero or missing value would make the hour-to-day divisions below divide by zero,
            ' so the handler stops instead.
            If dblMonthdays <= 0 Then
                MsgBox("Full day working hours are not set in Manual Attendance Codes for this deductor.", vbInformation + vbOKOnly)
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' Hourly mode keeps one row per day so DataTable.Compute can sum WorkingHr and
            ' ExtraWorkingHr per employee and code.
            StrSql = "Select EmployeeID,ExtraWorkingHr,WorkingHr,AttCodeID From [Manual Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                        & " And Convert(datetime,AttendanceDate,103)>= Convert(datetime,@PeriodFrom,103)" _
                        & " And  Convert(datetime,AttendanceDate,103)<= Convert(datetime,@PeriodTo,103)" _
                        & " Order By EmployeeID,AttendanceDate"
            Call CheckDatabaseConnection()
            Dim sdaAtt As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            sdaAtt.SelectCommand.Parameters.AddWithValue("@PeriodFrom", lblPeriodFrom.Text)
            sdaAtt.SelectCommand.Parameters.AddWithValue("@PeriodTo", lblPeriodTo.Text)
            sdaAtt.Fill(dsAttendanceDetails, "Attendance")

        End If

        ' Only the Attendance table is filled into this DataSet, so Tables(0) is that table in
        ' both modes.
        If dsAttendanceDetails.Tables(0).Rows.Count = 0 Then
            MsgBox("You have not prepared Manual Attendance Register for the month of " & cboMonth.Text, vbInformation + vbOKOnly)
            Cursor = Cursors.Default
            Exit Sub

        End If

        ' Rows are handled in grid order. Column 0 must hold a numeric employee ID, because it is
        ' pasted unquoted into each Select and Compute filter.
        For intRowCount = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
            dblTotalWorkingDays = 0
            dblMonthHoliday = 0
            Dim dblPaidLeaves As Double = 0

            ' Column 3 holds a comma-separated list. Day mode compares its element 7 with ON
            ' DAILYWAGES, so that list needs at least eight items.
            objLeaveFromDojRows = Split(sprAttaindenceReg_Sheet1.Cells(intRowCount, 3).Text, ",")

            If dsLeavedetail.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & "").Length > 0 Then
                ' Row 1 of the column header carries the leave code for each column from the
                ' balance column up to intPaidLeaveColumn. Each matching day adds 1, or 0.5 when
                ' its AttCodeID is 2. For example, three CL days, one of them code 2, give 2.5.
                For j = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                    Dim dblActLeaves As Double = 0
                    If dsLeavedetail.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And LeaveCode='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, j).Text & "'").Length > 0 Then

                        objRows = dsLeavedetail.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And LeaveCode='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, j).Text & "'")
                        For intArray = 0 To objRows.length - 1
                            If IIf(IsDBNull(objRows(intArray)("LeaveCode")), "", objRows(intArray)("LeaveCode")) <> "" Then
                                strcode = objRows(intArray)("LeaveCOde")
                                If objRows(intArray)("AttCodeID") = 2 Then
                                    dblActLeaves += 0.5
                                Else
                                    dblActLeaves += 1
                                End If
                            End If
                        Next
                        ' Only a positive count is written and added to dblPaidLeaves, which feeds
                        ' the available-days total in day mode.
                        If strcode <> "" And dblActLeaves > 0 Then
                            sprAttaindenceReg_Sheet1.Cells(intRowCount, j).Text = dblActLeaves
                            dblPaidLeaves += dblActLeaves
                        End If
                    End If
                Next
            End If
            If blnHourlyBasisManualAttendanceRegister = False Then
                If dsAttendanceDetails.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & "").Length > 0 Then
                    dblTotalWorkingDays = 0
                    dblShiftChangeDayCountIncluded = 0
                    dblOTHrs = 0
                    dblHolidayOTHRS = 0

                    objRows = dsAttendanceDetails.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & "")
                    For intCount = 0 To objRows.length - 1
                        ' Code 1 counts as full working days. Codes 2 and 6 split half to working
                        ' days and half to the column 7 count. Codes 5 and 8 go wholly to column
                        ' 7, code 3 to column 8 and code 7 to the holiday column. Code 4 and any
                        ' other code are ignored.
                        Select Case objRows(intCount)("AttCodeID")
                            Case 1
                                dblTotalWorkingDays += IIf(IsDBNull(objRows(intCount)("WOrkingDays")), 0, objRows(intCount)("WOrkingDays"))
                            Case 2
                                dblTotalWorkingDays += 1 / 2 * IIf(IsDBNull(objRows(intCount)("WOrkingDays")), 0, objRows(intCount)("WOrkingDays"))
                                dblShiftChangeDayCountIncluded += 1 / 2 * IIf(IsDBNull(objRows(intCount)("WOrkingDays")), 0, objRows(intCount)("WOrkingDays"))
                            Case 3
                                dblOTHrs += IIf(IsDBNull(objRows(intCount)("WOrkingDays")), 0, objRows(intCount)("WOrkingDays"))
                            Case 4

                            Case 5
                                dblShiftChangeDayCountIncluded += IIf(IsDBNull(objRows(intCount)("WOrkingDays")), 0, objRows(intCount)("WOrkingDays"))
                            Case 6
                                dblTotalWorkingDays += 1 / 2 * IIf(IsDBNull(objRows(intCount)("WOrkingDays")), 0, objRows(intCount)("WOrkingDays"))
                                dblShiftChangeDayCountIncluded += 1 / 2 * IIf(IsDBNull(objRows(intCount)("WOrkingDays")), 0, objRows(intCount)("WOrkingDays"))
                            Case 7
                                dblHolidayOTHRS += IIf(IsDBNull(objRows(intCount)("WOrkingDays")), 0, objRows(intCount)("WOrkingDays"))
                            Case 8
                                dblShiftChangeDayCountIncluded += IIf(IsDBNull(objRows(intCount)("WOrkingDays")), 0, objRows(intCount)("WOrkingDays"))
                        End Select
                    Next

                    sprAttaindenceReg_Sheet1.Cells(intRowCount, 7).Text = dblShiftChangeDayCountIncluded
                    sprAttaindenceReg_Sheet1.Cells(intRowCount, 8).Text = dblOTHrs
                    sprAttaindenceReg_Sheet1.Cells(intRowCount, intAttPaidHoliday).Text = dblHolidayOTHRS


                    sprAttaindenceReg_Sheet1.Cells(intRowCount, 5).Text = dblTotalWorkingDays

                    ' With this option set, column 5 excludes holiday days. For example, 24
                    ' working days and 2 holiday days show 22.
                    If blnShowMonthDayAsSalaryCalculationDayInSalaryStructure = True Then
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, 5).Text = dblTotalWorkingDays - dblHolidayOTHRS
                    End If

                    ' Example: month days in column 4 of 30, with 22 working, 2 code-3, 1 code-7
                    ' and 3 paid-leave days, gives 28 available. Column 7 then becomes 2, and
                    ' would become 0 if the result were negative.
                    Dim dblAvailabileEmployeeDays As Double
                    dblAvailabileEmployeeDays = dblTotalWorkingDays + dblOTHrs + dblHolidayOTHRS + dblPaidLeaves
                    ' When either fixed-days option is on, column 7 keeps the code 2/5/6/8 total
                    ' written above instead of the shortfall.
                    If blnAlwaysCalculateSalaryForFixedDays = True And blnShowMonthDayAsSalaryCalculationDayInSalaryStructure = True Then

                    ElseIf blnAlwaysCalculateSalaryForFixedDays = True Then

                    Else
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, 7).Text = IIf((Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, 4).Text) - dblAvailabileEmployeeDays) <= 0, 0, Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, 4).Text) - (dblAvailabileEmployeeDays))
                    End If

                    ' Daily-wage employees also get code-3 days added to intPaidLeaveColumn. This
                    ' uses the accumulated variables, not the column 7 value that may have just
                    ' been overwritten.
                    If UCase(objLeaveFromDojRows(7)) = "ON DAILYWAGES" Then
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, intPaidLeaveColumn).Text = dblShiftChangeDayCountIncluded + dblOTHrs
                    Else
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, intPaidLeaveColumn).Text = dblShiftChangeDayCountIncluded
                    End If
                End If
            Else
                If dsAttendanceDetails.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & "").Length > 0 Then
                    ' dblTotalWorkingDays here is the number of code-3 rows (days, not hours).
                    ' dblAttWorkingHr sums WorkingHr for every code other than 3, 7 and 9.
                    dblTotalWorkingDays = IIf(IsDBNull(dsAttendanceDetails.Tables(0).Compute("Count(AttCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=3")), 0, dsAttendanceDetails.Tables(0).Compute("Count(AttCodeID)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=3"))
                    dblAttWorkingHr = IIf(IsDBNull(dsAttendanceDetails.Tables(0).Compute("Sum(WorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID <> 3 And AttCodeID <> 7 And AttCodeID <> 9")), 0, dsAttendanceDetails.Tables(0).Compute("Sum(WorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID <> 3 And AttCodeID <> 7 And AttCodeID <> 9"))
                    ' In hourly mode the employment type comes from dsEmployee matched on
                    ' MasterID. Select(...)(0) needs a matching row, otherwise execution goes to
                    ' ErrPart.
                    If UCase(IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & "")(0)("EmployementType")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & "")(0)("EmployementType"))) = "ON DAILYWAGES" Then
                        dblOTHrs = IIf(IsDBNull(dsAttendanceDetails.Tables(0).Compute("Sum(WorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=3")), 0, dsAttendanceDetails.Tables(0).Compute("Sum(WorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=3"))
                        dblPREWeekoffCount = IIf(IsDBNull(dsAttendanceDetails.Tables(0).Compute("Sum(WorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=7")), 0, dsAttendanceDetails.Tables(0).Compute("Sum(WorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=7"))
                        dblHolidayOTHRS = IIf(IsDBNull(dsAttendanceDetails.Tables(0).Compute("Sum(WorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=9")), 0, dsAttendanceDetails.Tables(0).Compute("Sum(WorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=9"))
                        ' Example: full day 8 hours, four code-3 rows worth 12 hours. 12/8 gives
                        ' 1.5, so column 8 gets 4 - 1.5 = 2.5, floored at 0.
                        dblFatherDArsu = Math.Round(dblOTHrs / dblMonthdays, 2)
                        dblTotalWorkingDays = IIf(dblTotalWorkingDays - dblFatherDArsu < 0, 0, dblTotalWorkingDays - dblFatherDArsu)

                        sprAttaindenceReg_Sheet1.Cells(intRowCount, 8).Text = dblTotalWorkingDays
                        ' The three special-code hour sums are added back before conversion. For
                        ' example, 160 + 12 + 8 + 0 = 180 hours at 8 per day gives 22.5 in column
                        ' 5.
                        dblAttWorkingHr = dblAttWorkingHr + dblOTHrs + dblPREWeekoffCount + dblHolidayOTHRS
                        dblMonthHoliday = Math.Round(dblAttWorkingHr / dblMonthdays, 2)
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, 5).Text = dblMonthHoliday

                        ' Continuing the example, month days of 30 give column 7 = 30 - (22.5 +
                        ' 2.5) = 5 and intPaidLeaveColumn = 5 + 2.5 = 7.5. Column 7 is not floored
                        ' here and can go negative.
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, 7).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, 4).Text) - (dblMonthHoliday + dblTotalWorkingDays)
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, 8).Text = dblTotalWorkingDays
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, intPaidLeaveColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, 7).Text) + dblTotalWorkingDays
                    Else
                        ' For other employees ExtraWorkingHr is summed instead. Code 7 lands in
                        ' dblHolidayOTHRS and code 9 in dblPREWeekoffCount, the reverse of the
                        ' daily-wage branch, and each goes to its own overtime column.
                        dblOTHrs = IIf(IsDBNull(dsAttendanceDetails.Tables(0).Compute("Sum(ExtraWorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=3")), 0, dsAttendanceDetails.Tables(0).Compute("Sum(ExtraWorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=3"))
                        dblHolidayOTHRS = IIf(IsDBNull(dsAttendanceDetails.Tables(0).Compute("Sum(ExtraWorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID = 7")), 0, dsAttendanceDetails.Tables(0).Compute("Sum(ExtraWorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID = 7"))
                        dblPREWeekoffCount = IIf(IsDBNull(dsAttendanceDetails.Tables(0).Compute("Sum(ExtraWorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=9")), 0, dsAttendanceDetails.Tables(0).Compute("Sum(ExtraWorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID=9"))
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, 8).Text = dblTotalWorkingDays
                        ' Column 5 is the other codes' WorkingHr in full days, rounded to two
                        ' places. Column 8 is the raw count of code-3 rows, and column 7 is
                        ' whatever remains of column 4 after both.
                        dblMonthHoliday = Math.Round(dblAttWorkingHr / dblMonthdays, 2)
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, 7).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, 4).Text) - (dblMonthHoliday + dblTotalWorkingDays)
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, 5).Text = dblMonthHoliday
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, intPaidLeaveColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, 7).Text)
                        ' Overtime hours for all codes other than 3, 7 and 9 are summed directly
                        ' from ExtraWorkingHr without conversion to days.
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, intOvertimeHrsColumn).Text = IIf(IsDBNull(dsAttendanceDetails.Tables(0).Compute("Sum(ExtraWorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID <> 3 And AttCodeID <> 7 And AttCodeID <> 9")), 0, dsAttendanceDetails.Tables(0).Compute("Sum(ExtraWorkingHr)", "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text.ToString & " And AttCodeID <> 3 And AttCodeID <> 7 And AttCodeID <> 9"))

                        sprAttaindenceReg_Sheet1.Cells(intRowCount, intOTHRSColumnForHoliday).Text = dblHolidayOTHRS
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, intOTHRSColumnForWeekDayoff).Text = dblOTHrs
                        sprAttaindenceReg_Sheet1.Cells(intRowCount, intOTHRSColumnForWeekDayCumHoliday).Text = dblPREWeekoffCount
                    End If

                End If
                ' EL/CL recalculation runs only in hourly mode and only when the option is on. It
                ' overwrites columns 9 up to just before the balance column.
                If blnElClAutoCalculation = True Then
                    For i = 9 To intPaidLeavesbalanceColumn - 1
                        ' FindBalanceLeaves is called only when column 2 is non-blank, receiving
                        ' the employee ID, the column 2 text, whether the header tag is 1, the
                        ' leave code, the row and the column. A blank column 2 sets 0.
                        If Trim(sprAttaindenceReg_Sheet1.Cells(intRowCount, 2).Text) <> "" Then
                            sprAttaindenceReg_Sheet1.Cells(intRowCount, i).Text =
                                FindBalanceLeaves(sprAttaindenceReg_Sheet1.Cells(intRowCount, 0).Text, sprAttaindenceReg_Sheet1.Cells(intRowCount, 2).Text,
                                                  IIf(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Tag = 1, True, False), sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text, intRowCount, i)

                        Else
                            sprAttaindenceReg_Sheet1.Cells(intRowCount, i).Text = 0
                        End If
                        ' An employee with at least 20 days in column 5 gets one extra EL day and
                        ' half an extra CL day on top of the computed balance.
                        If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text = "EL" Then
                            If Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, 5).Text) >= 20 Then
                                sprAttaindenceReg_Sheet1.Cells(intRowCount, i).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, i).Value) + 1
                            End If
                        End If

                        If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text = "CL" Then
                            If Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, 5).Text) >= 20 Then
                                sprAttaindenceReg_Sheet1.Cells(intRowCount, i).Value = Val(sprAttaindenceReg_Sheet1.Cells(intRowCount, i).Value) + 0.5

                            End If
                        End If

                    Next
                End If
            End If
        Next
' Normal completion and the error path both end here, resetting the shared query string and
' command and restoring the cursor.
Exitpart:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Cursor = Cursors.Default
        Exit Sub
' LogError receives the error text and the handler's name. The True argument's meaning is defined
' by LogError, and Resume Exitpart then clears the error state.
ErrPart:
        Call LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - btnFillFromManualAttendanceRegister_Click", True)
        Resume Exitpart
    End Sub
End Class
