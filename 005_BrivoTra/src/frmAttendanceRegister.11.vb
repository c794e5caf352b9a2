Imports System.Data.SqlClient

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out each day-register row from its punches and its shift and rule columns: late and
    ''' early minutes (columns 9, 10) and whether they count (11, 12; past the grace times, or past
    ''' the combined grace when that applies, and never with time flexibility), the hours worked
    ''' between IN and OUT less the break (13), the hours past a full day when extra hours count
    ''' (14), and the day: present for the full-day hours, a half present for the half-day hours
    ''' (first half when the employee left early, else second), absent otherwise or with no OUT
    ''' punch, and weekly off on the shift's or employee's off day without punches (status text 15,
    ''' code 42). Hours are in hours.minutes as elsewhere in this form. A row an approved request
    ''' decides (request 43) is left as it is.
    ''' </summary>
    Private Sub CheckAttendanceRules()
        For intRow As Integer = 0 To sprDatewise_Sheet1.NonEmptyRowCount - 1
            With sprDatewise_Sheet1
                If Trim(.Cells(intRow, 0).Text) = "" Or Val(.Cells(intRow, 43).Text) > 0 Then Continue For
                Dim intIn As Integer = MinutesOfDay(.Cells(intRow, 7).Text)
                Dim intOut As Integer = MinutesOfDay(.Cells(intRow, 8).Text)
                Dim intShiftIn As Integer = MinutesOfDay(.Cells(intRow, 19).Text)
                Dim intShiftOut As Integer = MinutesOfDay(.Cells(intRow, 20).Text)
                Dim intBreakFrom As Integer = MinutesOfDay(.Cells(intRow, 32).Text)
                Dim intBreakTo As Integer = MinutesOfDay(.Cells(intRow, 33).Text)
                If intShiftIn >= 0 And intShiftOut >= 0 And intShiftOut < intShiftIn Then intShiftOut = intShiftOut + 1440
                If intIn >= 0 And intOut >= 0 And intOut < intIn Then intOut = intOut + 1440

                Dim intLate As Integer = 0, intEarly As Integer = 0, intWorked As Integer = 0
                Dim blnLate As Boolean = False, blnEarly As Boolean = False
                If intIn >= 0 And intShiftIn >= 0 Then intLate = Math.Max(intIn - intShiftIn, 0)
                If intOut >= 0 And intShiftOut >= 0 Then intEarly = Math.Max(intShiftOut - intOut, 0)
                If .Cells(intRow, 25).Value <> True Then
                    If .Cells(intRow, 30).Value = True And Val(.Cells(intRow, 31).Value) > 0 Then
                        blnLate = intLate > 0 And intLate + intEarly > Val(.Cells(intRow, 31).Value)
                        blnEarly = intEarly > 0 And intLate + intEarly > Val(.Cells(intRow, 31).Value)
                    Else
                        blnLate = intLate > Val(.Cells(intRow, 28).Value)
                        blnEarly = intEarly > Val(.Cells(intRow, 29).Value)
                    End If
                End If
                If intIn >= 0 And intOut >= 0 Then
                    intWorked = intOut - intIn
                    If intBreakFrom >= 0 And intBreakTo > intBreakFrom Then
                        intWorked = intWorked - Math.Max(Math.Min(intOut, intBreakTo) - Math.Max(intIn, intBreakFrom), 0)
                    End If
                    intWorked = Math.Max(intWorked, 0)
                End If

                Dim intFullDay As Integer = ConvertHoursToMinits(Val(.Cells(intRow, 27).Value))
                Dim intHalfDay As Integer = ConvertHoursToMinits(Val(.Cells(intRow, 26).Value))
                If intFullDay = 0 And intShiftIn >= 0 And intShiftOut >= 0 Then
                    intFullDay = intShiftOut - intShiftIn
                    If intBreakFrom >= 0 And intBreakTo > intBreakFrom Then intFullDay = intFullDay - (intBreakTo - intBreakFrom)
                End If
                If intHalfDay = 0 Then intHalfDay = intFullDay \ 2

                Dim intCode As Integer
                If intIn < 0 And intOut < 0 And IsWeeklyOff(intRow) Then
                    intCode = AttendanceCode.WeekdayOff
                ElseIf intIn < 0 Or intOut < 0 Then
                    intCode = AttendanceCode.AbsentMark
                ElseIf IsWeeklyOff(intRow) Or intWorked >= intFullDay Then
                    intCode = AttendanceCode.PresentMark
                ElseIf intWorked >= intHalfDay Then
                    intCode = IIf(intEarly > intLate, AttendanceCode.FirstHalfPresent, AttendanceCode.SecondHalfPresent)
                Else
                    intCode = AttendanceCode.AbsentMark
                End If

                .Cells(intRow, 9).Value = ConvertMinitsToHour(intLate)
                .Cells(intRow, 10).Value = ConvertMinitsToHour(intEarly)
                .Cells(intRow, 11).Value = IIf(blnLate, 1, 0)
                .Cells(intRow, 12).Value = IIf(blnEarly, 1, 0)
                .Cells(intRow, 13).Value = ConvertMinitsToHour(intWorked)
                If .Cells(intRow, 34).Value = True Then
                    .Cells(intRow, 14).Value = ConvertMinitsToHour(IIf(IsWeeklyOff(intRow), intWorked, Math.Max(intWorked - intFullDay, 0)))
                Else
                    .Cells(intRow, 14).Value = 0
                End If
                .Cells(intRow, 15).Text = AttendanceCodeText(intCode)
                .Cells(intRow, 15).Tag = IIf(blnLate, "1", "0")
                .Cells(intRow, 42).Value = intCode
            End With
        Next
    End Sub

    ''' <summary>Minutes since midnight of a time cell, or -1 when it holds no time.</summary>
    Private Function MinutesOfDay(ByVal strTime As String) As Integer
        If Trim(strTime & "") = "" OrElse Not IsDate(strTime) Then Return -1
        Return CInt(CDate(strTime).TimeOfDay.TotalMinutes)
    End Function

    ''' <summary>
    ''' Whether the row's date is the shift's first or second weekly off (columns 17, 18) or the
    ''' employee's own (44), named by weekday.
    ''' </summary>
    Private Function IsWeeklyOff(ByVal intRow As Integer) As Boolean
        If Not IsDate(sprDatewise_Sheet1.Cells(intRow, 6).Text) Then Return False
        Dim strDay As String = UCase(CDate(sprDatewise_Sheet1.Cells(intRow, 6).Text).DayOfWeek.ToString)
        For Each intCol As Integer In New Integer() {17, 18, 44}
            Dim strOff As String = UCase(Trim(sprDatewise_Sheet1.Cells(intRow, intCol).Text))
            If strOff.Length >= 3 AndAlso strDay.StartsWith(strOff.Substring(0, 3)) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The short code the organisation gives an attendance code ([AttendanceCode].AttCode), as the
    ''' registers show it.
    ''' </summary>
    Private Function AttendanceCodeText(ByVal intCode As Integer) As String
        If Not dsAttendanceCode Is Nothing AndAlso dsAttendanceCode.Tables.Count > 0 AndAlso dsAttendanceCode.Tables(0).Columns.Contains("AttCode") Then
            Dim arrCode() As DataRow = dsAttendanceCode.Tables(0).Select("AttCodeID=" & intCode.ToString)
            If arrCode.Length > 0 AndAlso arrCode(0)("AttCode").ToString <> "" Then Return arrCode(0)("AttCode").ToString
        End If
        Select Case intCode
            Case AttendanceCode.PresentMark : Return IIf(Present & "" = "", "P", Present)
            Case AttendanceCode.AbsentMark : Return IIf(Absent & "" = "", "A", Absent)
            Case AttendanceCode.FirstHalfPresent : Return IIf(FirstHalfPresent & "" = "", "FHP", FirstHalfPresent)
            Case AttendanceCode.SecondHalfPresent : Return IIf(SecondHalfPresent & "" = "", "SHP", SecondHalfPresent)
            Case Else : Return IIf(WeeklyOFF & "" = "", "WO", WeeklyOFF)
        End Select
    End Function

    ''' <summary>
    ''' Fills the shift columns of a row appended for an employee with no punches: the shift of the
    ''' employee's rotation on the row's date (a fixed shift, or for a rotating one the shift
    ''' reached from the rotation's current shift after the weeks, fortnights or months since the
    ''' rotation date, or the one whose date range holds the day), its name, weekly offs, times, half day and break from [ShiftMaster], and the
    ''' rule of that shift for the row's branch, department and level, or the branch's default rule.
    ''' </summary>
    Private Sub LoadShiftDetailsOfEmployee(ByVal intRow As Integer, ByVal lnRotationID As Object, ByVal objRotationDate As Object, ByVal objAttendanceDate As Object, ByVal intCurrentShift As Object)
        Try
            If Val(lnRotationID & "") = 0 Or Not IsDate(objAttendanceDate) Then Exit Sub
            Dim dtDay As Date = CDate(objAttendanceDate)
            Dim dtRotation As Date = IIf(IsDate(objRotationDate), objRotationDate, dtDay)
            Dim dtShifts As New DataTable
            Dim adShifts As New SqlDataAdapter("Select D.ShiftID,D.Branch,D.SrNo,D.FomDate,D.Todate,M.NoOfShift,M.RotationType,M.RotationPeriod From RotationDetails D Left Join RotationMaster M On D.RotationID=M.RotationID And D.DeductorAssesseeNo=M.DeductorAssesseeNo Where D.DeductorAssesseeNo=@DeductorAssesseeNo And D.RotationID=@RotationID Order By D.SrNo", cnTpForms)
            adShifts.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adShifts.SelectCommand.Parameters.AddWithValue("@RotationID", Val(lnRotationID & ""))
            CheckDatabaseConnection()
            adShifts.Fill(dtShifts)
            If dtShifts.Rows.Count = 0 Then Exit Sub

            Dim intShiftRow As Integer = 0
            Dim intShifts As Integer = Math.Min(Val(dtShifts.Rows(0)("NoOfShift").ToString), dtShifts.Rows.Count)
            If Val(dtShifts.Rows(0)("RotationType").ToString) = ShiftRotationPattern.Shift_Datewise_Rotation Then
                ' Shifts given by date ranges: the row whose range holds the day (an open end runs on).
                For intIndex As Integer = 0 To dtShifts.Rows.Count - 1
                    If IsDate(dtShifts.Rows(intIndex)("FomDate")) AndAlso CDate(dtShifts.Rows(intIndex)("FomDate")).Date <= dtDay.Date _
                       AndAlso (Not IsDate(dtShifts.Rows(intIndex)("Todate")) OrElse CDate(dtShifts.Rows(intIndex)("Todate")).Date >= dtDay.Date) Then
                        intShiftRow = intIndex
                        Exit For
                    End If
                Next
            ElseIf intShifts > 1 Then
                Dim intSteps As Long
                Select Case Val(dtShifts.Rows(0)("RotationPeriod").ToString)
                    Case 0 : intSteps = DateDiff(DateInterval.Day, dtRotation, dtDay) \ 7
                    Case 1 : intSteps = DateDiff(DateInterval.Month, dtRotation, dtDay) * 2 + IIf(dtDay.Day >= 16, 1, 0) - IIf(dtRotation.Day >= 16, 1, 0)
                    Case Else : intSteps = DateDiff(DateInterval.Month, dtRotation, dtDay)
                End Select
                intShiftRow = CInt(((Math.Max(Val(intCurrentShift & ""), 1) - 1 + Math.Max(intSteps, 0)) Mod intShifts))
            End If
            Dim lnShiftID As Long = Val(dtShifts.Rows(intShiftRow)("ShiftID").ToString)
            Dim strBranch As String = dtShifts.Rows(intShiftRow)("Branch").ToString
            If strBranch = "" Then strBranch = sprDatewise_Sheet1.Cells(intRow, 1).Text

            Dim dtShift As New DataTable
            Dim adShift As New SqlDataAdapter("Select * From ShiftMaster Where DeductorAssesseeNo=@DeductorAssesseeNo And BranchName=@BranchName And ShiftID=@ShiftID", cnTpForms)
            adShift.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adShift.SelectCommand.Parameters.AddWithValue("@BranchName", strBranch)
            adShift.SelectCommand.Parameters.AddWithValue("@ShiftID", lnShiftID)
            adShift.Fill(dtShift)
            With sprDatewise_Sheet1
                .Cells(intRow, 40).Value = lnShiftID
                If dtShift.Rows.Count > 0 Then
                    Dim drShift As DataRow = dtShift.Rows(0)
                    .Cells(intRow, 3).Text = drShift("ShiftName").ToString
                    .Cells(intRow, 17).Text = drShift("WeekDayOff1").ToString
                    .Cells(intRow, 18).Text = drShift("WeekDayOff2").ToString
                    If Not IsDBNull(drShift("InTime")) Then .Cells(intRow, 19).Value = drShift("InTime")
                    If Not IsDBNull(drShift("OutTime")) Then .Cells(intRow, 20).Value = drShift("OutTime")
                    .Cells(intRow, 21).Text = drShift("HalfDay").ToString
                    If Trim(.Cells(intRow, 21).Text) <> "" Then
                        If Not IsDBNull(drShift("HalfDayIn")) Then .Cells(intRow, 22).Value = drShift("HalfDayIn")
                        If Not IsDBNull(drShift("HalfDayOut")) Then .Cells(intRow, 23).Value = drShift("HalfDayOut")
                    End If
                    If Not IsDBNull(drShift("LunchTimeFrom")) Then .Cells(intRow, 32).Text = Format(drShift("LunchTimeFrom"), "hh:mm:ss tt")
                    If Not IsDBNull(drShift("LunchTimeTo")) Then .Cells(intRow, 33).Text = Format(drShift("LunchTimeTo"), "hh:mm:ss tt")
                End If

                If dsShiftRule Is Nothing OrElse dsShiftRule.Tables.Count = 0 Then Exit Sub
                Dim strFilterQuery As String = "ShiftID =" & lnShiftID.ToString & " And BranchName ='" & Replace(strBranch, "'", "''") & "' And Department = '" & Replace(.Cells(intRow, 2).Text, "'", "''") & "' And Level ='" & Replace(.Cells(intRow, 39).Text, "'", "''") & "'"
                If dsShiftRule.Tables(0).Select(strFilterQuery).Length = 0 Then
                    strFilterQuery = "ShiftID =" & lnShiftID.ToString & " And BranchName ='" & Replace(strBranch, "'", "''") & "' And Department = 'Default Rule' And Level ='Default Rule' "
                End If
                If dsShiftRule.Tables(0).Select(strFilterQuery).Length > 0 Then
                    Dim drRule As DataRow = dsShiftRule.Tables(0).Select(strFilterQuery)(0)
                    .Cells(intRow, 24).Text = drRule("HPattern").ToString
                    If Not IsDBNull(drRule("TimeFlexibility")) Then .Cells(intRow, 25).Value = (drRule("TimeFlexibility") = True)
                    .Cells(intRow, 26).Text = drRule("HalfDayWorkingHrs").ToString
                    .Cells(intRow, 27).Text = drRule("FullDayWorkingHrs").ToString
                    .Cells(intRow, 28).Text = drRule("GraceTimeIN").ToString
                    .Cells(intRow, 29).Text = drRule("GraceTimeOut").ToString
                    If Not IsDBNull(drRule("CombineGraceApplicable")) Then .Cells(intRow, 30).Value = (drRule("CombineGraceApplicable") = True)
                    .Cells(intRow, 31).Text = drRule("CombineGracePeriod").ToString
                    If Not IsDBNull(drRule("ConsiderExtraHour")) Then .Cells(intRow, 34).Value = (drRule("ConsiderExtraHour") = True)
                End If
            End With
        Catch ex As Exception
            LogError(ex.Message, "frmAttendanceRegister - LoadShiftDetailsOfEmployee", True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds and saves the day register of a date that was never processed, the way a date typed
    ''' in mskAttenDate is: the punches and the employees without punches are loaded and the rules
    ''' applied for that date, then the rows are saved. The date on screen is put back.
    ''' </summary>
    Private Sub UpdateDateWiseAttendanceRegister(ByVal dtAttendanceDate As Date)
        Dim strShownDate As String = mskAttenDate.Text
        Try
            mskAttenDate.Text = Format(dtAttendanceDate, "dd/MM/yyyy")
            sprDatewise_Sheet1.RowCount = 0
            sprDatewise_Sheet1.RowCount = 50
            cboBranch_SelectedIndexChanged(cboBranch, EventArgs.Empty)
            If sprDatewise_Sheet1.NonEmptyRowCount > 0 Then SaveDailyAttendanceRegister()
        Catch ex As Exception
            LogError(ex.Message, "frmAttendanceRegister - UpdateDateWiseAttendanceRegister", True)
        Finally
            mskAttenDate.Text = strShownDate
        End Try
    End Sub

    ''' <summary>
    ''' Saves the statuses changed on the horizontal register (as when leave is clubbed with the
    ''' weekly offs or holidays around it) back to [Daily Attendance Register]: every "Att. Status"
    ''' cell whose text differs from the saved status of that employee and date. A day turned absent
    ''' also gets the absent code and no attendance days.
    ''' </summary>
    Private Sub SaveAttendanceRegister()
        Try
            For intRow As Integer = 0 To sprHorizontal_Sheet1.RowCount - 1
                If sprHorizontal_Sheet1.Cells(intRow, 2).Text <> "Att. Status" Then Continue For
                Dim arrEmployee() As DataRow = dsMonthlyAttendance.Tables(0).Select("EmpCode='" & Replace(sprHorizontal_Sheet1.Cells(intRow, 0).Text, "'", "''") & "'")
                If arrEmployee.Length = 0 Then Continue For
                Dim strEmployeeID As String = arrEmployee(0)("EmployeeID").ToString
                For intCol As Integer = 3 To sprHorizontal_Sheet1.ColumnCount - 1
                    If Not IsDate(sprHorizontal_Sheet1.Columns(intCol).Tag) Then Continue For
                    Dim dtDay As Date = CDate(sprHorizontal_Sheet1.Columns(intCol).Tag)
                    Dim arrSaved() As DataRow = dsMonthlyAttendance.Tables(0).Select("EmployeeID=" & strEmployeeID & " And AttDate='" & Format(dtDay, "dd/MM/yyyy") & "'")
                    If arrSaved.Length = 0 Then Continue For
                    Dim strStatus As String = sprHorizontal_Sheet1.Cells(intRow, intCol).Text
                    If strStatus = arrSaved(0)("AttendanceStatus").ToString Then Continue For
                    StrSql = "Update [Daily Attendance Register] Set AttendanceStatus=@AttendanceStatus"
                    If strStatus = Absent Then StrSql = StrSql & ",AttendanceCodeID=@AttendanceCodeID,AttendanceDays=0"
                    StrSql = StrSql & " Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And Convert(varchar(10),AttendanceDate,101)=@AttendanceDate"
                    Dim cmdSave As New SqlCommand(StrSql, cnTpForms)
                    cmdSave.Parameters.AddWithValue("@AttendanceStatus", strStatus)
                    cmdSave.Parameters.AddWithValue("@AttendanceCodeID", CInt(AttendanceCode.AbsentMark))
                    cmdSave.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                    cmdSave.Parameters.AddWithValue("@EmployeeID", Val(strEmployeeID))
                    cmdSave.Parameters.AddWithValue("@AttendanceDate", Format(dtDay, "MM/dd/yyyy"))
                    CheckDatabaseConnection()
                    cmdSave.ExecuteNonQuery()
                    arrSaved(0)("AttendanceStatus") = strStatus
                Next
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmAttendanceRegister - SaveAttendanceRegister", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

End Class
