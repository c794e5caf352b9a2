' Turns raw device punches for the date range in the masked boxes into one shift row per employee
' per day and a list of IN/OUT rows, then replaces the stored rows for that range inside one
' database transaction. SaveDailyAttendance reads the punches and the employees' shift allocations
' into local datasets and maps each device code to an EmployeeID through dtEmployeeInfo. It then
' settles a shift and branch for every punch date from the rotation rules and walks that day's
' punches in time order. Shift rows go into the EmpDailyAttendance table and punch rows into the
' DailyAttendance table of datasets kept outside this method, and both are pushed back through
' their adapters only after an explicit delete has cleared the range. Night shifts are handled by
' dating AM punches to the previous day and by letting the next morning's first punch close an
' open night shift.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmTimeTrackInterface
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs under Option Strict Off, so Object values read from DataRow.Item are converted
    ''' implicitly. A DBNull read without an IsDBNull guard raises an error and sends control to
    ''' ErrorHandler. The masked boxes are passed as text and parsed by SQL Server with style 103,
    ''' so they must hold day/month/year dates. An organisation must be selected in
    ''' cboOrganisationList before the call, because its selected item is read at once.
    ''' </summary>
    Private Sub SaveDailyAttendance()
        ' Comma-separated EmployeeIDs of every device code that matched an employee; it becomes
        ' the IN list of the delete statements. An employee whose punches produce no rows
        ' therefore still loses the stored rows for the range. While unassigned it is Nothing,
        ' which VB's = treats as equal to "", so the first ID starts the list without a leading
        ' comma.
        Dim strInID As String
        ' Starts as Nothing so ErrorHandler can tell whether a transaction was ever begun.
        Dim trnDailyAttendance As SqlTransaction = Nothing
        ' From here any run-time error jumps to ErrorHandler, which rolls back a pending
        ' transaction, logs the error and leaves through ExitProc so the wait cursor is reset.
        On Error GoTo ErrorHandler
        Cursor = Cursors.WaitCursor
        Dim adDailyShiftDetails As New SqlDataAdapter

        Dim adEmpAttendance As New SqlDataAdapter
        Dim dsTempAttendance As New DataSet
        Dim dsDailyShifts As New DataSet
        Dim dtDailyEmployees As New DataTable
        Dim dtDailyAttendanceDates As New DataTable
        Dim dtDailyAttendance As New DataTable

        Dim dtEmpDailyAttendanceAsatMonth As New DataTable
        Dim blnContinueShiftTillIn As Boolean = IIf(IsDBNull(cboOrganisationList.Items(cboOrganisationList.SelectedIndex).Item("ExcludeBreakTimeFromDailyAttendance")), False, cboOrganisationList.Items(cboOrganisationList.SelectedIndex).Item("ExcludeBreakTimeFromDailyAttendance"))

        Dim strBranchName As String
        Dim strFilterBranch As String
        Dim strLunchTimeFrom, strLunchTimeTo, strShiftName, strShiftCode As String
        Dim lngEmployeeID As Int64
        Dim intRowCount, intRowCount2, intRowCount3, intNoOfShift, intCurrentShift As Integer
        Dim dtFromDate, dtToDate, dtEffectiveFrom, dtFromDateLoop As Date
        Dim dtEffectiveFromWeek, dtEffectiveToWeek, dtToDateWeek As Date
        Dim intShiftID, intRotationID, intRowCount4 As Integer
        Dim dtAttendanceDateTime As Date
        Dim drDailyAttendance As DataRow
        Dim dtInTime, dtOutTime, dtAttendanceTime, dt22, dt23 As Date
        Dim strDestinationAttendanceStatus As String
        Dim strFilterShift As String
        Dim intAttendanceShiftOtherthanCurrentShift As Integer
        Dim strAttendanceBranchOtherthanCurrentShift As String
        Dim dtAttendanceDateEmpAppDateSatisfiedBackDateshifts As Date
        Dim strFilterAttId, strFilterLastShift, strAttendanceTime As String
        Dim strAttendanceBranch As String
        Dim intAttendanceShift As Integer
        Dim dtAttendanceDate As Date
        Dim dtLunchFrom, dtLunchTo As Date
        Dim dtLastShiftDate As Date
        Dim blnAttendanceRecordExists As Boolean

        Dim blnNightShift As Boolean = False
        ' When set, a punch after an OUT opens a new IN on the same shift date. When clear or
        ' DBNull, every punch after the first IN of a shift date is written as OUT.
        Dim blnEmployeeMultipleInstanceOnSameDay As Boolean = IIf(IsDBNull(cboOrganisationList.Items(cboOrganisationList.SelectedIndex).Item("UseMultipleInstanceAttRegister")), False, cboOrganisationList.Items(cboOrganisationList.SelectedIndex).Item("UseMultipleInstanceAttRegister"))

        ' Distinct * drops punch rows repeated with identical values in every column. Both bounds
        ' are compared after Convert with style 103, the day/month/year format, on both sides.
        StrSql = "Select Distinct * From [Temp Attendance Machine Data] Where Convert(datetime,AttendanceDate,103) >= convert(datetime,@DateFrom,103)" & _
                " And Convert(datetime,AttendanceDate,103) <= Convert(datetime,@DateTo,103)" & _
              " Order By EmployeeCode,AttendanceDate,AttendanceTime"

        Dim adTempAttendance As New SqlDataAdapter(StrSql, cnTPForms)
        ' The parameters carry the masked-box text unchanged and SQL Server does the date parsing,
        ' so a malformed box value makes Fill raise an error and ends the run through
        ' ErrorHandler.
        adTempAttendance.SelectCommand.Parameters.AddWithValue("@DateFrom", mskDateFrom.Text)
        adTempAttendance.SelectCommand.Parameters.AddWithValue("@DateTo", mskDateTo.Text)
        dsTempAttendance.Clear()
        ' The table is named Attendance and is Tables(0) in every later Select on
        ' dsTempAttendance.
        adTempAttendance.Fill(dsTempAttendance, "Attendance")

        dtEmpDailyAttendanceAsatMonth = dsEMpDailyAttendance.Tables("EmpDailyAttendance")
        ' Clearing the shared table means the night-shift checks below, and the table handed to
        ' FindShiftApplicableToTime, see only shift rows created during this run. Clear removes
        ' rows outright instead of marking them Deleted, so the final Update sends inserts only,
        ' and stored rows in the range are removed by the explicit delete instead.
        dtEmpDailyAttendanceAsatMonth.Clear()
        dtDailyAttendance = dsDailyAttendance.Tables("DailyAttendance")

        'Get shift information applicable to employee at a given date, including all shifts applicable till the to date
        StrSql = "Select EmployeeID,RotationID As EmployeeRotationID,RDate,CurrentShift,C.*" & _
                 " From [EmployeeShiftDetails] " & _
                 " INNER JOIN" & _
                    " (select RotationType,NoOfShift,RotationPeriod,B.*" & _
                          " From [RotationMaster]" & _
                         " INNER JOIN " & _
                                " (Select RotationID As RotationDetailsRotationID,Branch,ShiftID,FomDate,ToDate,SrNo" & _
                                    " From [RotationDetails] " & _
                                     " Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
                                " ) B " & _
                          " On RotationID=B.RotationDetailsRotationID where DeductorAssesseeNo = " & intOrganisationAssesseeNo.ToString & ") C" & _
                  " On  RotationID=C.RotationDetailsRotationID" & _
                " Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And Convert(datetime,RDate,103) <= Convert(datetime,@DateTo,103)  " & _
                " And NoOfShift Is Not Null" & _
                " Order By EmployeeID,RDate,SrNo"

        Dim adEmpShiftDetails As New SqlDataAdapter(StrSql, cnTPForms)
        adEmpShiftDetails.SelectCommand.Parameters.AddWithValue("@DateTo", mskDateTo.Text)
        dsDailyShifts.Clear()
        ' The query joins each employee allocation to its rotation header and to every
        ' RotationDetails row, giving one row per detail row for each RDate, ordered by
        ' EmployeeID, RDate and SrNo. Only allocations dated on or before the end date are loaded,
        ' and every Select below narrows them further to RDate on or before the attendance date.
        adEmpShiftDetails.Fill(dsDailyShifts, "ShiftDetails")

        'Take all the employees and dates for which attendance mentioned in device data
        dtDailyEmployees = dsTempAttendance.Tables(0).DefaultView.ToTable(True, "EmployeeCode")
        ' Distinct (EmployeeCode, AttendanceDate) pairs drive the per-day loop, and the distinct
        ' codes just above drive the per-employee loop. Duplicate pairs collapse, so each day is
        ' processed once per employee.
        dtDailyAttendanceDates = dsTempAttendance.Tables(0).DefaultView.ToTable(True, "EmployeeCode", "AttendanceDate")

        ' Cleared for the same reason as the shift table: only rows added in this run are sent by
        ' the final Update.
        dtDailyAttendance.Rows.Clear()

        'For every employee
        For intRowCount3 = 0 To dtDailyEmployees.Rows.Count - 1
            ' The device code is matched against EmpID or EmployeeAttendanceID depending on
            ' blnUseEmployeeIDAsExternalAttendanceSystemID. A code matching neither skips the
            ' whole employee block, so its punches are not saved and its ID is not added to the
            ' delete list.
            If blnUseEmployeeIDAsExternalAttendanceSystemID Then
                strFilterAttId = "EmpID='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "'"
            Else
                strFilterAttId = "EmployeeAttendanceID='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "'"
            End If
            If dtEmployeeInfo.Select(strFilterAttId).Length > 0 Then
                ' When several employee rows share a code, the first one the Select returns
                ' supplies the ID.
                lngEmployeeID = dtEmployeeInfo.Select(strFilterAttId)(0).Item("EmployeeID")

                If strInID = "" Then strInID = lngEmployeeID.ToString Else strInID = strInID + "," + lngEmployeeID.ToString

                'Get attendance days for an employee for the period
                For intRowCount = 0 To dtDailyAttendanceDates.Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "'", "AttendanceDate ASC").Length - 1

                    ' Dates come from the Select sorted by AttendanceDate ascending. The same
                    ' Select is re-run on every pass, and the pass takes the intRowCount-th row.
                    dtAttendanceDate = dtDailyAttendanceDates.Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "'", "AttendanceDate ASC")(intRowCount).Item("AttendanceDate")

                    ' Reset for each date so a shift found for an earlier date never carries over.
                    ' If none of the rules below finds a shift, intShiftID stays 0 and the day's
                    ' punches are skipped by the test inside the While block.
                    intShiftID = 0
                    intRotationID = 0
                    strBranchName = ""

                    'Using attendance date find the employee's applicable shift on that particular date from the employee shift allocation
                    If dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC").Length > 0 Then
                        ' Because the rows are sorted by RDate descending, index 0 is the newest
                        ' allocation on or before the attendance date. Its rotation ID is written
                        ' on every shift row for the day.
                        intRotationID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "Rdate DESC")(0).Item("EmployeeRotationID")
                        ' A rotation with more than one shift goes through the rotation rules
                        ' below. Otherwise the Else branch simply takes the newest allocation's
                        ' shift, branch and rotation.
                        If dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("NoOfShift") > 1 Then
                            Dim intRotationType As Object
                            ' RotationType 1 rotates shifts by period and 2 assigns them by date
                            ' ranges; any other value leaves intShiftID at 0. Under Option Strict
                            ' Off the Object is compared numerically.
                            intRotationType = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("RotationType")

                            'For Rotating Shifts
                            If intRotationType = 1 Then
                                ' Weekly periods start on the weekday numbered intWeekstartFrom,
                                ' counted like DayOfWeek with Sunday as 0. For a Wednesday (3) and
                                ' intWeekstartFrom 1 the start is AddDays(-2), the Monday before.
                                ' With 5 the same step gives the Friday after, which is later than
                                ' the date, so 7 days are taken off. The allocation's RDate is
                                ' mapped to its week start the same way.
                                Dim intRotationPeriod As Object
                                ' RotationPeriod picks the cycle: 0 weekly, 1 half-month, 2
                                ' monthly, 3 ten-day spans. Each branch counts whole periods from
                                ' the period holding RDate to the period holding the attendance
                                ' date, advancing intCurrentShift once per period and wrapping
                                ' from NoOfShift back to 1. Weekly example with 3 shifts and
                                ' CurrentShift 1: an attendance week starting 14 days after the
                                ' effective week fails at offsets 0 and 7 days, advancing twice,
                                ' and matches at 14, so shift 3 applies.
                                intRotationPeriod = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("RotationPeriod")
                                'For Weekly Shifts
                                If intRotationPeriod = 0 Then
                                    'Find out beginning of the applicable week
                                    dtToDate = dtAttendanceDate.AddDays(-dtAttendanceDate.DayOfWeek + intWeekstartFrom)
                                    'If beginning of the week is greater than attendance date go to previous week
                                    If dtToDate > dtAttendanceDate Then dtToDate = dtToDate.AddDays(-7)

                                    'Number of shifts in the rotation
                                    intNoOfShift = Val(dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "Rdate DESC")(0).Item("NoOfShift"))
                                    'Find the effective date of the shift for the week
                                    dtEffectiveFrom = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "Rdate DESC")(0).Item("RDate")
                                    'Find the begining of the week of effective shift date
                                    dtEffectiveFromWeek = dtEffectiveFrom.AddDays(-dtEffectiveFrom.DayOfWeek + intWeekstartFrom)
                                    'If the beginning of the effective week is after effective date of shift change to previous week
                                    If dtEffectiveFromWeek > dtEffectiveFrom Then dtEffectiveFromWeek = dtEffectiveFromWeek.AddDays(-7)

                                    'Shift the rotation starts from
                                    intCurrentShift = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "Rdate DESC")(0).Item("CurrentShift")

                                    'For every shift in the rotation
                                    For intRowCount4 = 0 To intNoOfShift - 1
                                        'Increment shift during every week
                                        If (DateDiff(DateInterval.Day, dtEffectiveFromWeek.AddDays(7 * intRowCount4), dtToDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) Mod (intNoOfShift * 7) = 0 Then

                                            'Get the applicable shift of the current week
                                            intShiftID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("ShiftID")
                                            'Get the branch of applicable shift of the current week
                                            strBranchName = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("Branch")

                                            ' The rotation's shift stands when the day has no
                                            ' punch rows.
                                            intAttendanceShift = intShiftID
                                            'Find the shift applicable to the first attendance time of the current day
                                            If dsTempAttendance.Tables(0).Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "' And AttendanceDate='" + dtAttendanceDate + "'", "AttendanceTime ASC").Length > 0 Then
                                                Dim strAttendanceTime2 As Date
                                                ' The earliest punch of the day, given by the
                                                ' ascending AttendanceTime sort.
                                                strAttendanceTime2 = dsTempAttendance.Tables(0).Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "' And AttendanceDate='" + dtAttendanceDate + "'", "AttendanceTime ASC")(0).Item("AttendanceTime")
                                                ' FindShiftApplicableToTime on frmImportAttendance
                                                ' receives the earliest punch, the allocation's
                                                ' RDate, the shift rows and this run's shift-day
                                                ' table. Whatever it returns becomes the shift for
                                                ' the day, even when it differs from the rotation's
                                                ' choice; the branch found by the rotation is kept.
                                                intAttendanceShift = frmImportAttendance.FindShiftApplicableToTime(strAttendanceTime2, dtEffectiveFrom, dsDailyShifts, lngEmployeeID, dtAttendanceDate, dtEmpDailyAttendanceAsatMonth, dsShiftMaster)
                                            End If

                                            If intShiftID <> intAttendanceShift Then
                                                intShiftID = intAttendanceShift
                                            End If
                                            ' Leaves the loop at the first matching offset, so
                                            ' intShiftID and strBranchName come from the row at
                                            ' position intCurrentShift - 1 among the newest-first
                                            ' allocation rows.
                                            Exit For
                                        Else
                                            ' Wraps within 1 to NoOfShift: with 3 shifts, shift 3
                                            ' is followed by shift 1.
                                            If intCurrentShift = intNoOfShift Then
                                                intCurrentShift = 1
                                            Else
                                                intCurrentShift = intCurrentShift + 1
                                            End If
                                        End If
                                    Next

                                ElseIf intRotationPeriod = 1 Then
                                    ' For Fortnightly Shift Details
                                    dtEffectiveFrom = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("RDate")
                                    'Number of shifts in the rotation
                                    intNoOfShift = Val(dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("NoOfShift"))

                                    'Find the beginning of the effective half month For shift
                                    'If shift has started in second half of the month then set beginning of fortnight as the 16th of the month
                                    If dtEffectiveFrom.Day >= 16 Then
                                        ' For day 20 this is AddDays(-4), giving the 16th; day 16
                                        ' also gives the 16th. Below the 16th, the next branch
                                        ' gives the 1st. The attendance side at 193 uses the same
                                        ' rule, so both loop starts and targets fall on the 1st or
                                        ' the 16th.
                                        dtEffectiveFromWeek = dtEffectiveFrom.AddDays(-(dtEffectiveFrom.Day - 16))
                                    Else
                                        ' An RDate on days 1 to 15 maps to the 1st of its month.
                                        dtEffectiveFromWeek = dtEffectiveFrom.AddDays(-dtEffectiveFrom.Day + 1)
                                    End If
                                    'Find the beginning of the effective half month For shift change
                                    'If date of shift change is in second half of the month then set beginning of current fortnight as the 16th of the month
                                    If dtAttendanceDate.Day >= 16 Then
                                        dtToDateWeek = dtAttendanceDate.AddDays(-(dtAttendanceDate.Day - 16))
                                    Else
                                        dtToDateWeek = dtAttendanceDate.AddDays(-dtAttendanceDate.Day + 1)
                                    End If

                                    'Shift the rotation starts from
                                    intCurrentShift = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("CurrentShift")

                                    'For every fortnight, the fortnightly loop deals specifically with second half of the month
                                    'Second half of the month can have either 15 or 16 days depending on the month and the 16th is to be used so arrangement is made to recognise that
                                    intRowCount4 = 0
                                    ' The walk starts at the effective half-month and steps 1st,
                                    ' 16th, 1st of the next month, moving one shift per step, for
                                    ' at most NoOfShift steps; without a match intShiftID stays 0.
                                    ' Example with 2 shifts, RDate on the 3rd and attendance on
                                    ' the 20th: the walk starts on the 1st with target the 16th.
                                    ' The first test fails, the walk moves to the 16th with the
                                    ' next shift, and the equal-date test then matches.
                                    dtFromDateLoop = dtEffectiveFromWeek
                                    Do While intRowCount4 < intNoOfShift
                                        'For first half of the month
                                        If dtFromDateLoop.Day = 1 Then
                                            ' Three ways to match. The first holds when the day
                                            ' gap from the walk date to the target half, taken
                                            ' modulo NoOfShift*15, leaves fewer than 15 days to
                                            ' the end of that cycle. The second holds when both
                                            ' dates print the same, and the third when the gap is
                                            ' an exact multiple of the cycle. With 2 shifts and a
                                            ' gap of 15 days, 30 - 15 = 15 is not under 15 and 15
                                            ' mod 30 is not 0, so the walk moves on.
                                            If (intNoOfShift * 15) - (DateDiff(DateInterval.Day, dtFromDateLoop, dtToDateWeek, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod (intNoOfShift * 15)) < 15 Or Format(dtFromDateLoop, "dd/MM/yyyy") = Format(dtToDateWeek, "dd/MM/yyyy") Or (DateDiff(DateInterval.Day, dtFromDateLoop, dtToDateWeek, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) Mod (intNoOfShift * 15) = 0 Then

                                                'Get the applicable shift of the current fornight 
                                                intShiftID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("ShiftID")
                                                'Get the branch of applicable shift of the current fortnight
                                                strBranchName = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("Branch")
                                                ' Stops at the first matching half-month with the
                                                ' shift at position intCurrentShift - 1 of the
                                                ' newest-first allocation rows.
                                                Exit Do

                                            Else
                                                'this is as there are two loops for the first and second half of the month so to increment to 16th of the month
                                                dtFromDateLoop = dtFromDateLoop.AddDays(15)
                                                If intCurrentShift = intNoOfShift Then
                                                    intCurrentShift = 1
                                                Else
                                                    intCurrentShift = intCurrentShift + 1
                                                End If
                                                ' Counting steps bounds the walk at NoOfShift
                                                ' half-months.
                                                intRowCount4 = intRowCount4 + 1
                                            End If
                                        Else
                                            'For second half of the month
                                            If (intNoOfShift * 15) - (DateDiff(DateInterval.Day, dtFromDateLoop, dtToDateWeek, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod (intNoOfShift * 15)) < 15 Or Format(dtFromDateLoop, "dd/MM/yyyy") = Format(dtToDateWeek, "dd/MM/yyyy") Or (DateDiff(DateInterval.Day, dtFromDateLoop, dtToDateWeek, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) Mod (intNoOfShift * 15) = 0 Then
                                                'Get the applicable shift of the current fornight 
                                                intShiftID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("ShiftID")
                                                'Get the branch of applicable shift of the current fortnight
                                                strBranchName = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("Branch")
                                                Exit Do
                                            Else
                                                ' From the 16th the next half starts on the 1st of
                                                ' the following month. AddMonths(1) keeps the 16th
                                                ' and AddDays(-15) then lands on the 1st, whatever
                                                ' the month's length.
                                                dtFromDateLoop = dtFromDateLoop.AddMonths(1).AddDays(-dtFromDateLoop.Day + 1)
                                                If intCurrentShift = intNoOfShift Then
                                                    intCurrentShift = 1
                                                Else
                                                    intCurrentShift = intCurrentShift + 1
                                                End If
                                                intRowCount4 = intRowCount4 + 1
                                            End If
                                        End If
                                    Loop
                                    'For monthly shift rotation
                                ElseIf intRotationPeriod = 2 Then
                                    'Find the beginning month of the from date of current date
                                    dtFromDateLoop = dtAttendanceDate.AddDays(-dtAttendanceDate.Day + 1)
                                    'Number of shifts in the rotation
                                    intNoOfShift = Val(dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "Rdate DESC")(0).Item("NoOfShift"))
                                    'Find the effective date of the applicable shift
                                    dtEffectiveFrom = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "Rdate DESC")(0).Item("RDate")
                                    'Find the beginning month of the effective date
                                    dtEffectiveFromWeek = dtEffectiveFrom.AddDays(-dtEffectiveFrom.Day + 1)
                                    'Shift the rotation starts from
                                    intCurrentShift = IIf(IsDBNull(dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("CurrentShift")) = True, 1, dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("CurrentShift"))

                                    'For every shift in the rotation
                                    For intRowCount4 = 0 To intNoOfShift - 1
                                        'To get the applicable shift every month
                                        If (DateDiff(DateInterval.Month, dtEffectiveFromWeek.AddMonths(1 * intRowCount4), dtFromDateLoop, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) Mod (intNoOfShift * 1) = 0 Then
                                            'Get the applicable shift of the current month
                                            intShiftID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("ShiftID")
                                            ' Monthly example with 3 shifts and CurrentShift 1,
                                            ' for an attendance month 4 months after the effective
                                            ' month. Offset 0 gives 4 mod 3 = 1 and advances to
                                            ' shift 2. Offset 1 gives 3 mod 3 = 0 and matches, so
                                            ' shift 2 and its branch apply. A null CurrentShift
                                            ' starts the count at 1.
                                            strBranchName = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("Branch")

                                            intAttendanceShift = intShiftID
                                            'Find the shift applicable to the first attendance time of the current day
                                            If dsTempAttendance.Tables(0).Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "' And AttendanceDate='" + dtAttendanceDate + "'", "AttendanceTime ASC").Length > 0 Then
                                                Dim strAttendanceTime2 As Date
                                                strAttendanceTime2 = dsTempAttendance.Tables(0).Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "' And AttendanceDate='" + dtAttendanceDate + "'", "AttendanceTime ASC")(0).Item("AttendanceTime")
                                                ' As in the weekly branch, the shift returned for
                                                ' the earliest punch replaces the monthly rotation's
                                                ' choice.
                                                intAttendanceShift = frmImportAttendance.FindShiftApplicableToTime(strAttendanceTime2, dtEffectiveFrom, dsDailyShifts, lngEmployeeID, dtAttendanceDate, dtEmpDailyAttendanceAsatMonth, dsShiftMaster)

                                            End If
                                            If intShiftID <> intAttendanceShift Then
                                                intShiftID = intAttendanceShift
                                            End If
                                            Exit For
                                        Else
                                            ' Same wrap as the weekly branch: after the last shift
                                            ' the count returns to 1.
                                            If intCurrentShift = intNoOfShift Then
                                                intCurrentShift = 1
                                            Else
                                                intCurrentShift = intCurrentShift + 1
                                            End If
                                        End If
                                    Next
                                ElseIf intRotationPeriod = 3 Then
                                    'For Decade
                                    intNoOfShift = Val(dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "Rdate DESC")(0).Item("NoOfShift"))
                                    dtEffectiveFrom = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "Rdate DESC")(0).Item("RDate")
                                    'Find the beginning for the effective 10 day span For shift
                                    'If shift has started after the 10th of the month then set beginning of decade As the 11th Or 21st of the month
                                    If dtEffectiveFrom.Day >= 11 And dtEffectiveFrom.Day < 21 Then
                                        ' Day 14 gives AddDays(-3), the 11th; day 25 gives the
                                        ' 21st; days 1–10 give the 1st. The attendance date at 302
                                        ' uses the same mapping.
                                        dtEffectiveFromWeek = dtEffectiveFrom.AddDays(-(dtEffectiveFrom.Day - 11))
                                    ElseIf dtEffectiveFrom.Day >= 21 Then
                                        ' Days 21 to the month's end all map to the 21st, so the
                                        ' last span is 8 to 11 days long depending on the month's
                                        ' length.
                                        dtEffectiveFromWeek = dtEffectiveFrom.AddDays(-(dtEffectiveFrom.Day - 21))
                                    Else
                                        dtEffectiveFromWeek = dtEffectiveFrom.AddDays(-dtEffectiveFrom.Day + 1)
                                    End If
                                    'Find the beginning for the effective 10 day span For shift change
                                    'If date of shift change Is after the 10th of the month then set beginning of current decade as the 11th Or 21st of the month
                                    If dtAttendanceDate.Day >= 11 And dtAttendanceDate.Day < 21 Then
                                        dtToDateWeek = dtAttendanceDate.AddDays(-(dtAttendanceDate.Day - 11))
                                    ElseIf dtAttendanceDate.Day >= 21 Then
                                        dtToDateWeek = dtAttendanceDate.AddDays(-(dtAttendanceDate.Day - 21))
                                    Else
                                        dtToDateWeek = dtAttendanceDate.AddDays(-dtAttendanceDate.Day + 1)
                                    End If


                                    intCurrentShift = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("CurrentShift")

                                    ' The walk steps 1st, 11th, 21st, 1st of the next month,
                                    ' moving one shift per step, up to NoOfShift steps. Example
                                    ' with 3 shifts, RDate on the 5th and attendance on the 24th:
                                    ' the walk starts on the 1st with target the 21st. The gap is
                                    ' 20; 30 - 20 = 10 is not under 10 and 20 mod 30 is not 0, so
                                    ' it moves to the 11th. The gap there is 10 and it moves to
                                    ' the 21st, where the dates are equal and it matches two
                                    ' shifts on.
                                    intRowCount4 = 0
                                    dtFromDateLoop = dtEffectiveFromWeek
                                    Do While intRowCount4 < intNoOfShift
                                        'For first and second decade of the month
                                        If dtFromDateLoop.Day = 1 Or dtFromDateLoop.Day = 11 Then
                                            ' The same three-way test as the half-month walk, with
                                            ' a cycle of NoOfShift*10 days and a margin of 10.
                                            If (intNoOfShift * 10) - (DateDiff(DateInterval.Day, dtFromDateLoop, dtToDateWeek, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod (intNoOfShift * 10)) < 10 Or Format(dtFromDateLoop, "dd/MM/yyyy") = Format(dtToDateWeek, "dd/MM/yyyy") Or (DateDiff(DateInterval.Day, dtFromDateLoop, dtToDateWeek, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) Mod (intNoOfShift * 10) = 0 Then

                                                'Get the applicable shift of the current decade
                                                intShiftID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("ShiftID")
                                                strBranchName = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("Branch")
                                                Exit Do
                                            Else
                                                ' Steps from the 1st to the 11th or from the 11th to
                                                ' the 21st.
                                                dtFromDateLoop = dtFromDateLoop.AddDays(10)
                                                If intCurrentShift = intNoOfShift Then
                                                    intCurrentShift = 1
                                                Else
                                                    intCurrentShift = intCurrentShift + 1
                                                End If
                                                intRowCount4 = intRowCount4 + 1
                                            End If
                                        Else
                                            'For last decade of the month
                                            If (intNoOfShift * 10) - (DateDiff(DateInterval.Day, dtFromDateLoop, dtToDateWeek, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod (intNoOfShift * 10)) < 10 Or Format(dtFromDateLoop, "dd/MM/yyyy") = Format(dtToDateWeek, "dd/MM/yyyy") Or (DateDiff(DateInterval.Day, dtFromDateLoop, dtToDateWeek, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) Mod (intNoOfShift * 10) = 0 Then
                                                'Get the applicable shift of the current decade
                                                intShiftID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("ShiftID")
                                                strBranchName = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intCurrentShift - 1).Item("Branch")
                                                Exit Do
                                            Else
                                                ' From the 21st, AddMonths(1) keeps the 21st and
                                                ' AddDays(-20) gives the 1st of the next month.
                                                dtFromDateLoop = dtFromDateLoop.AddMonths(1).AddDays(-dtFromDateLoop.Day + 1)
                                                If intCurrentShift = intNoOfShift Then
                                                    intCurrentShift = 1
                                                Else
                                                    intCurrentShift = intCurrentShift + 1
                                                End If
                                                intRowCount4 = intRowCount4 + 1
                                            End If
                                        End If
                                    Loop
                                End If
                            ElseIf intRotationType = 2 Then
                                'For shifts allotted for a period find the shift whose period contains the attendance date
                                For intRowCount4 = 0 To dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC").Length - 1
                                    ' Formatting to dd/MM/yyyy and converting back with CDate
                                    ' drops the time of day. CDate reads that text with the
                                    ' current culture, so the culture must read it day-first.
                                    dtFromDate = CDate(Format(dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intRowCount4).Item("FomDate"), "dd/MM/yyyy"))
                                    ' A null ToDate leaves the range open, so it ends on the
                                    ' attendance date itself.
                                    If IsDBNull(dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intRowCount4).Item("ToDate")) Then
                                        dtToDate = CDate(Format(dtAttendanceDate, "dd/MM/yyyy"))
                                    Else
                                        dtToDate = CDate(Format(dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intRowCount4).Item("ToDate"), "dd/MM/yyyy"))
                                    End If
                                    ' The attendance date is replaced by its date-only value here,
                                    ' and later filters for the day use that value.
                                    dtAttendanceDate = CDate(Format(dtAttendanceDate, "dd/MM/yyyy"))
                                    ' The first row, newest RDate first, whose range contains the
                                    ' date supplies the shift and branch.
                                    If dtAttendanceDate >= dtFromDate And dtAttendanceDate <= dtToDate Then
                                        intShiftID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intRowCount4).Item("ShiftID")
                                        strBranchName = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(intRowCount4).Item("Branch")
                                        Exit For
                                    End If
                                Next
                            End If
                        Else
                            ' Single-shift allocations take the newest row's shift, branch and
                            ' rotation directly.
                            intShiftID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("ShiftID")
                            strBranchName = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("Branch")
                            intRotationID = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "'", "RDate DESC")(0).Item("EmployeeRotationID")
                        End If
                    End If

                    ' Holds the state of the latest punch row for the shift date and is recomputed
                    ' for every punch.
                    Dim strAttendanceStatus As String
' Restart point for the day. After a morning punch has been used to close the previous night shift
' and deleted, control jumps back here and the day's punches are read again without it.
nextrecord:
                    ' While 1 runs its body once, since Exit While ends it; only the GoTo below
                    ' makes a second pass.
                    While 1
                        'Insert OUT status for night shift for those who have done IN attendance but not OUT and the employee comes after the entire change of shift
                        ' Only For Shift
                        If intRotationID > 0 And intShiftID > 0 Then
                            ' Filters dsShiftMaster on branch name and shift ID of the allocated
                            ' shift.
                            strFilterShift = "BranchName='" & strBranchName & "' And ShiftID=" & intShiftID.ToString & "" ' To find in time
                            Dim dtExpectedOutTime As Date

                            'For every attendance time of the employee on the attendance date
                            For intRowCount4 = 0 To dsTempAttendance.Tables(0).Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "' And AttendanceDate='" + dtAttendanceDate + "'", "AttendanceTime ASC").Length - 1
                                Dim strFilterBranch2 As String

                                ' Each punch in ascending time order; the Select is re-run for
                                ' every index.
                                dtAttendanceDateTime = dsTempAttendance.Tables(0).Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "' And AttendanceDate='" + dtAttendanceDate + "'", "AttendanceTime ASC")(intRowCount4).Item("AttendanceTime")

                                ' The shift timings, night-shift closing, shift correction and
                                ' shift-day row are handled on the first punch only. Later punches
                                ' reuse the shift settled here.
                                If intRowCount4 = 0 Then
                                    ' The earliest punch time; every decision in this block is
                                    ' made from it.
                                    dtAttendanceDateEmpAppDateSatisfiedBackDateshifts = dsTempAttendance.Tables(0).Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "' And AttendanceDate='" + dtAttendanceDate + "'", "AttendanceTime ASC")(intRowCount4).Item("AttendanceTime")
                                    ' If the allocated shift is missing from dsShiftMaster this
                                    ' block is skipped, and dt22 and dt23 keep the values they
                                    ' already had.
                                    If dsShiftMaster.Tables(0).Select(strFilterShift).Length > 0 Then
                                        'If weekly half day take half day timings otherwise whole day
                                        If UCase(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("HalfDay")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("HalfDay"))) = UCase(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "dddd")) Then
                                            ' HalfDay is compared with the full weekday name of
                                            ' the first punch, both upper-cased. A DBNull HalfDay
                                            ' becomes empty text and cannot match a weekday name.
                                            dt22 = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("HalfDayIn")
                                            dt23 = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("HalfDayOUT")
                                            strLunchTimeFrom = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeFrom"))
                                            strLunchTimeTo = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeTo"))
                                        Else
                                            dt22 = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("InTime")
                                            dt23 = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("OutTime")
                                            strLunchTimeFrom = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeFrom"))
                                            strLunchTimeTo = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeTo"))
                                        End If

                                        ' Set when a row closing the previous night shift is
                                        ' written; a morning first punch is then consumed below.
                                        blnAttendanceRecordExists = False
                                        ' First case: this run already holds shift rows for the
                                        ' employee before this date, and no punch rows exist yet
                                        ' for the previous day. Dates are compared against
                                        ' DateValue of the first punch's day.
                                        If dtEmpDailyAttendanceAsatMonth.Select("EmployeeID=" & lngEmployeeID.ToString & " And " & _
                                                                                 "AttendanceDate<'" & DateValue(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "dd/MM/yyyy")) & "'", "AttendanceDate ASC").Length > 0 And _
                                           dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & DateValue(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts.AddDays(-1), "dd/MM/yyyy").ToString) & "'").Length = 0 Then

                                            ' The last row in ascending date order, which is the
                                            ' latest shift date before this one.
                                            dtLastShiftDate = dtEmpDailyAttendanceAsatMonth.Select("EmployeeID=" & lngEmployeeID.ToString & " And " & _
                                                                                "AttendanceDate<'" & DateValue(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "dd/MM/yyyy")) & "'", "AttendanceDate ASC")(dtEmpDailyAttendanceAsatMonth.Select("EmployeeID=" & lngEmployeeID.ToString & " And " & _
                                                                                "AttendanceDate<'" & Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "dd/MM/yyyy") & "'", "AttendanceDate ASC").Length - 1).Item("AttendanceDate")

                                            ' Only a shift dated exactly on the previous day can
                                            ' be closed.
                                            If Format(dtLastShiftDate, "dd/MM/yyyy") = Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts.AddDays(-1), "dd/MM/yyyy") Then
                                                strFilterLastShift = "EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & dtLastShiftDate & "'"
                                                If dtEmpDailyAttendanceAsatMonth.Select(strFilterLastShift).Length > 0 Then
                                                    intAttendanceShiftOtherthanCurrentShift = 0
                                                    ' The previous day's shift and branch. A null shift
                                                    ' becomes 0, and the check stops at the test that
                                                    ' follows.
                                                    intAttendanceShiftOtherthanCurrentShift = IIf(IsDBNull(dtEmpDailyAttendanceAsatMonth.Select(strFilterLastShift)(0).Item("ShiftID")) = True, 0, dtEmpDailyAttendanceAsatMonth.Select(strFilterLastShift)(0).Item("ShiftID"))
                                                    strAttendanceBranchOtherthanCurrentShift = IIf(IsDBNull(dtEmpDailyAttendanceAsatMonth.Select(strFilterLastShift)(0).Item("Branch")) = True, 0, dtEmpDailyAttendanceAsatMonth.Select(strFilterLastShift)(0).Item("Branch"))

                                                    If intAttendanceShiftOtherthanCurrentShift > 0 Then
                                                        ' This filter also requires DeductorAssesseeNo. It
                                                        ' overwrites strFilterShift, which is rebuilt for
                                                        ' the current shift further down.
                                                        strFilterShift = "DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And BranchName='" & strAttendanceBranchOtherthanCurrentShift & "' And ShiftID=" & intAttendanceShiftOtherthanCurrentShift.ToString & ""
                                                        If dsShiftMaster.Tables(0).Select(strFilterShift).Length > 0 Then
                                                            Dim dtTemp2 As Date = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("InTime")
                                                            dtOutTime = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("OutTime")
                                                            ' Closes only when the previous shift starts PM and
                                                            ' ends AM and today's first punch is AM. Example: a
                                                            ' 10 PM to 6 AM shift the day before and a 5:50 AM
                                                            ' punch today give an OUT row dated the day before
                                                            ' at 5:50.
                                                            If Strings.Right(Format(dtTemp2, "dd/MM/yyyy hh:mm:ss tt"), 2) = "PM" And Strings.Right(Format(dtOutTime, "dd/MM/yyyy hh:mm:ss tt"), 2) = "AM" And Strings.Right(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "dd/MM/yyyy hh:mm:ss tt"), 2) = "AM" Then
                                                                drDailyAttendance = dtDailyAttendance.NewRow
                                                                drDailyAttendance("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                                                drDailyAttendance("EmployeeID") = lngEmployeeID
                                                                drDailyAttendance("AttendanceDate") = dtLastShiftDate
                                                                drDailyAttendance("AttendanceStatus") = "OUT"
                                                                drDailyAttendance("AttendanceTime") = dtAttendanceDateEmpAppDateSatisfiedBackDateshifts
                                                                drDailyAttendance("ReasonIfAny") = ""
                                                                dtDailyAttendance.Rows.Add(drDailyAttendance)
                                                                blnAttendanceRecordExists = True
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        ElseIf UCase(Strings.Right(Format(dt22, "dd/MM/yyyy hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dt23, "dd/MM/yyyy hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "dd/MM/yyyy hh:mm:ss tt"), 2)) = "AM" And dtEmpDailyAttendanceAsatMonth.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtAttendanceDate.AddDays(-1)) & "' And NightShift =1").Length > 0 Then
                                            ' Second case, reached only when the first case's
                                            ' condition is false. Today's shift is itself a night
                                            ' shift, today's first punch is AM, and the previous
                                            ' day already has a shift row flagged NightShift = 1.
                                            dtLastShiftDate = CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts.AddDays(-1), "dd/MM/yyyy"))
                                            ' The OUT is written only when the previous day has no
                                            ' OUT row yet.
                                            If intShiftID > 0 And dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & DateValue(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts.AddDays(-1), "dd/MM/yyyy").ToString) & "' And Attendancestatus='OUT'").Length = 0 Then
                                                ' Before writing, this checks that the current
                                                ' shift, not the previous day's, exists in
                                                ' dsShiftMaster.
                                                strFilterShift = "DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And BranchName='" & strBranchName & "' And ShiftID=" & intShiftID.ToString & ""
                                                If dsShiftMaster.Tables(0).Select(strFilterShift).Length > 0 Then
                                                    drDailyAttendance = dtDailyAttendance.NewRow
                                                    drDailyAttendance("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                                    drDailyAttendance("EmployeeID") = lngEmployeeID
                                                    drDailyAttendance("AttendanceDate") = dtLastShiftDate
                                                    drDailyAttendance("AttendanceStatus") = "OUT"
                                                    drDailyAttendance("AttendanceTime") = dtAttendanceDateEmpAppDateSatisfiedBackDateshifts
                                                    drDailyAttendance("ReasonIfAny") = ""
                                                    dtDailyAttendance.Rows.Add(drDailyAttendance)
                                                    blnAttendanceRecordExists = True
                                                End If
                                            End If
                                        End If

                                        'If the morning attendance closed the previous night shift, drop it and process the remaining attendance again
                                        If blnAttendanceRecordExists And UCase(Strings.Right(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"), 2)) = "AM" Then
                                            ' Delete marks the punch row as Deleted.
                                            ' DataTable.Select skips deleted rows by default, so
                                            ' the restarted pass begins with the next punch. The
                                            ' index is 0 here, since this runs on the first punch
                                            ' only.
                                            dsTempAttendance.Tables(0).Select("EmployeeCode='" + dtDailyEmployees.Rows(intRowCount3).Item(0) + "' And AttendanceDate='" + dtAttendanceDate + "' And AttendanceTime='" + dtAttendanceDateEmpAppDateSatisfiedBackDateshifts + "'", "AttendanceTime ASC")(intRowCount4).Delete()
                                            GoTo nextrecord
                                        End If
                                        ' The same filter as the first lookup for the allocated
                                        ' shift, so row 0 exists. Name and code are taken from it
                                        ' before any correction.
                                        strFilterShift = "BranchName='" & strBranchName & "' And ShiftID=" & intShiftID.ToString & ""
                                        strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName"))
                                        strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode"))
                                        ' Becomes True when the first punch lies outside the
                                        ' shift's hours. All comparisons use Hour() on times
                                        ' rebuilt from hh:mm:ss tt text, so only whole hours 0 to
                                        ' 23 count and minutes are ignored.
                                        Dim blnDatesmet As Boolean = False
                                        'Check whether attendance time falls outside the interval of InTime and OutTime of the shift. In case of shift spanning the date, both the date portions of the shift are checked

                                        If UCase(Strings.Right(Format(dt22, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dt23, "hh:mm:ss tt"), 2)) = "AM" Then
                                            ' Night shift, with in time PM and out time AM.
                                            ' Example with 10 PM to 6 AM: a 3 PM punch has hour
                                            ' 15, below 21 (the in hour less one) and above 6, so
                                            ' it is outside.
                                            If Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) < Hour(CDate(Format(dt22.AddHours(-1), "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) > Hour(CDate(Format(dt23, "hh:mm:ss tt"))) Then
                                                blnDatesmet = True
                                            ElseIf UCase(Strings.Right(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dt23, "hh:mm:ss tt"), 2)) = "AM" Then
                                                ' A 2 AM punch against 10 PM to 6 AM reaches this
                                                ' test. 2 is below 6, but 2 + 24 = 26 is not below
                                                ' 22, so the punch stays inside the shift.
                                                If Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) < Hour(CDate(Format(dt23, "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) + 24 < Hour(CDate(Format(dt22, "hh:mm:ss tt"))) Then
                                                    blnDatesmet = True
                                                End If
                                            Else
                                                If Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) < Hour(CDate(Format(dt23, "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) < Hour(CDate(Format(dt22, "hh:mm:ss tt"))) Then
                                                    blnDatesmet = True
                                                End If
                                            End If
                                        ElseIf UCase(Strings.Right(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dt23, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dt22, "hh:mm:ss tt"), 2)) = "AM" Then

                                            If Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) < Hour(CDate(Format(dt22.AddHours(-1), "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) < Hour(CDate(Format(dt23, "hh:mm:ss tt"))) Then
                                                blnDatesmet = True
                                            ElseIf Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) > Hour(CDate(Format(dt23, "hh:mm:ss tt"))) + 24 And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) > Hour(CDate(Format(dt22, "hh:mm:ss tt"))) + 24 Then
                                                blnDatesmet = True
                                            End If
                                        ElseIf UCase(Strings.Right(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dt22.AddHours(-1), "hh:mm:ss tt"), 2)) = "PM" Then
                                            If Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) + 24 < Hour(CDate(Format(dt22.AddHours(-1), "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) < Hour(CDate(Format(dt23, "hh:mm:ss tt"))) Then
                                                blnDatesmet = True
                                            ElseIf Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) > Hour(CDate(Format(dt23, "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) > Hour(CDate(Format(dt22, "hh:mm:ss tt"))) Then
                                                blnDatesmet = True
                                            End If
                                        Else
                                            ' General case for a day shift. Example with 9 AM to 6
                                            ' PM: a 7 AM punch has hour 7, below 8 and below 18,
                                            ' so it is outside. An 8:30 AM punch has hour 8, not
                                            ' below 8, so it is inside. A 7 PM punch has hour 19,
                                            ' above 18 and above 9, so it is outside through the
                                            ' ElseIf.
                                            If Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) < Hour(CDate(Format(dt22.AddHours(-1), "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) < Hour(CDate(Format(dt23, "hh:mm:ss tt"))) Then
                                                blnDatesmet = True
                                            ElseIf Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) > Hour(CDate(Format(dt23, "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) > Hour(CDate(Format(dt22, "hh:mm:ss tt"))) Then
                                                blnDatesmet = True
                                            End If
                                        End If

                                        'If the attendance is outside the allotted shift, look for another shift of the rotation that covers it
                                        If blnDatesmet = True Then
                                            ' Candidates are the employee's allocation rows up to
                                            ' the date with any other shift ID, newest RDate first
                                            ' and by SrNo within it.
                                            For intRowCount2 = 0 To dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC").Length - 1

                                                If intRowCount2 = 0 Then
                                                    ' The newest candidate's RDate; only rows sharing
                                                    ' that allocation date are tried.
                                                    dtEffectiveFrom = dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(intRowCount2).Item("RDate")
                                                End If

                                                If IsDate(dtEffectiveFrom) Then
                                                    ' A row from an older allocation ends the search,
                                                    ' leaving the shift settled so far.
                                                    If dtEffectiveFrom <> dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(intRowCount2).Item("RDate") Then
                                                        Exit For
                                                    Else
                                                        ' A candidate whose branch and shift are missing
                                                        ' from dsShiftMaster is passed over.
                                                        strFilterShift = "BranchName='" + dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(intRowCount2).Item("Branch") + "'"
                                                        strFilterShift = strFilterShift + " And ShiftID=" & dsDailyShifts.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtAttendanceDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(intRowCount2).Item("ShiftID").ToString + ""

                                                        If dsShiftMaster.Tables(0).Select(strFilterShift).Length > 0 Then
                                                            strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName"))
                                                            strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode"))

                                                            ' Same half-day rule as for the allocated shift.
                                                            If UCase(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("HalfDay")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("HalfDay"))) = UCase(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "dddd")) Then
                                                                dt22 = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("HalfDayIn")
                                                                dt23 = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("HalfDayOUT")
                                                            Else
                                                                dt22 = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("InTime")
                                                                dt23 = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("OutTime")
                                                            End If
                                                            strLunchTimeFrom = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeFrom"))
                                                            strLunchTimeTo = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("LunchTimeTo"))
                                                            ' Accepted when the punch hour lies between the
                                                            ' candidate's in and out hours inclusive. Example: a
                                                            ' 2 PM to 10 PM candidate and a 3:40 PM punch give
                                                            ' 15, between 14 and 22.
                                                            If Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) >= Hour(CDate(Format(dt22, "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) <= Hour(CDate(Format(dt23, "hh:mm:ss tt"))) Then
                                                                intShiftID = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftID")
                                                                strBranchName = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("BranchName")

                                                                strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName"))
                                                                strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode"))
                                                                Exit For
                                                            Else
                                                                'Allow one hour before the in time of the shift
                                                                dt22 = dt22.AddHours(-1)
                                                                ' Retried with the in time one hour earlier. A 1:30
                                                                ' PM punch against the same candidate gives 13,
                                                                ' between 13 and 22.
                                                                If Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) >= Hour(CDate(Format(dt22, "hh:mm:ss tt"))) And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) <= Hour(CDate(Format(dt23, "hh:mm:ss tt"))) Then
                                                                    intShiftID = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftID")
                                                                    strBranchName = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("BranchName")

                                                                    strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName"))
                                                                    strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode"))
                                                                    Exit For
                                                                ElseIf Strings.Right(Format(dt22, "hh:mm:ss tt"), 2) = "PM" And Hour(CDate(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"))) >= Hour(CDate(Format(dt22, "hh:mm:ss tt"))) Then
                                                                    ' A candidate starting PM accepts any punch at or
                                                                    ' after its early in hour, even though the out hour
                                                                    ' of a night shift is smaller. Example: a 10 PM to 6
                                                                    ' AM candidate and a 9:15 PM punch give 21, which
                                                                    ' fails the test above because 21 is not at most 6
                                                                    ' but passes this one.
                                                                    intShiftID = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftID")
                                                                    strBranchName = dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("BranchName")

                                                                    strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName"))
                                                                    strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftCode"))

                                                                    Exit For
                                                                End If

                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Next
                                            ' Rebuilt for whichever shift is now current, original
                                            ' or replaced. Only the name is reloaded, so
                                            ' strShiftCode keeps the last value set above.
                                            strFilterShift = "BranchName='" & strBranchName & "' And ShiftID=" & intShiftID.ToString & ""
                                            strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strFilterShift)(0).Item("ShiftName"))
                                        End If
                                    End If

                                    ' Writes one shift row per employee per processed date, built
                                    ' from the first punch.
                                    If intShiftID > 0 And intRotationID > 0 Then
                                        'Record the shift worked for the day
                                        drDailyAttendance = dtEmpDailyAttendanceAsatMonth.NewRow
                                        drDailyAttendance("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                        drDailyAttendance("EmployeeID") = lngEmployeeID
                                        ' The shift date is the previous day for a night shift
                                        ' with an AM first punch. It is the next day for a shift
                                        ' whose in and out times are both AM with a PM first
                                        ' punch, and otherwise the punch's own day. It is assigned
                                        ' as dd/MM/yyyy text, and dt22 and dt23 may be half-day or
                                        ' replacement-shift times.
                                        If UCase(Strings.Right(Format(dt22, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dt23, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"), 2)) = "AM" Then
                                            ' Example: a 10 PM to 6 AM shift with a 5:50 AM punch
                                            ' on the 12th is recorded under the 11th.
                                            drDailyAttendance("AttendanceDate") = Format(dtAttendanceDate.AddDays(-1), "dd/MM/yyyy")
                                        ElseIf UCase(Strings.Right(Format(dt22, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dt23, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtAttendanceDateEmpAppDateSatisfiedBackDateshifts, "hh:mm:ss tt"), 2)) = "PM" Then
                                            drDailyAttendance("AttendanceDate") = Format(dtAttendanceDate.AddDays(1), "dd/MM/yyyy")
                                        Else
                                            drDailyAttendance("AttendanceDate") = Format(dtAttendanceDate, "dd/MM/yyyy")
                                        End If
                                        drDailyAttendance("ShiftID") = intShiftID
                                        drDailyAttendance("RotationID") = intRotationID
                                        drDailyAttendance("Branch") = strBranchName
                                        ' Designation, Department and Class, written as Category,
                                        ' come from the matched employee row, with DBNull written
                                        ' as empty text.
                                        drDailyAttendance("Designation") = IIf(IsDBNull(dtEmployeeInfo.Select(strFilterAttId)(0).Item("Designation")), "", dtEmployeeInfo.Select(strFilterAttId)(0).Item("Designation"))
                                        drDailyAttendance("Department") = IIf(IsDBNull(dtEmployeeInfo.Select(strFilterAttId)(0).Item("Department")), "", dtEmployeeInfo.Select(strFilterAttId)(0).Item("Department"))
                                        drDailyAttendance("Category") = IIf(IsDBNull(dtEmployeeInfo.Select(strFilterAttId)(0).Item("Class")), "", dtEmployeeInfo.Select(strFilterAttId)(0).Item("Class"))
                                        drDailyAttendance("ShiftName") = strShiftName
                                        ' The NightShift = 1 flag is what the second closing check
                                        ' on the following day looks for.
                                        If Strings.Right(Format(dt22, "hh:mm:ss tt"), 2) = "PM" And Strings.Right(Format(dt23, "hh:mm:ss tt"), 2) = "AM" Then
                                            drDailyAttendance("NightShift") = 1
                                        Else
                                            drDailyAttendance("NightShift") = 0

                                        End If
                                        ' Rows added here make up the inserts sent by
                                        ' adEMpDailyAttendance.Update at the end.
                                        dtEmpDailyAttendanceAsatMonth.Rows.Add(drDailyAttendance)
                                    End If
                                End If

                                ' Every punch, first or not, is dated and given IN or OUT against
                                ' the settled shift's normal InTime and OutTime, not the half-day
                                ' times.
                                Dim strFilterShiftIn As String
                                strFilterShiftIn = "BranchName='" & strBranchName & "' And ShiftID=" & intShiftID.ToString
                                ' In and out times are read for the branch and shift settled for
                                ' the day. If the filter matches no row, this line throws,
                                ' and ErrorHandler ends the whole import before anything is
                                ' deleted or saved.
                                dtInTime = dsShiftMaster.Tables(0).Select(strFilterShiftIn)(0).Item("InTime")
                                dtOutTime = dsShiftMaster.Tables(0).Select(strFilterShiftIn)(0).Item("OutTime")

                                'Find the last attendance status of the shift date
                                If UCase(Strings.Right(Format(dtInTime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dtOutTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtAttendanceDateTime, "hh:mm:ss tt"), 2)) = "AM" Then
                                    ' A night shift with an AM punch continues the previous day's
                                    ' sequence. A 6 AM punch handled here is looked up under the
                                    ' previous day, where the evening IN already sits, so it
                                    ' becomes that day's OUT.
                                    If dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtAttendanceDate.AddDays(-1), "dd/MM/yyyy") & "'").Length > 0 Then
                                        ' The last row the filter returns gives the current state,
                                        ' upper-cased.
                                        strAttendanceStatus = UCase(dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtAttendanceDate.AddDays(-1), "dd/MM/yyyy") & "'")(dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtAttendanceDate.AddDays(-1), "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                        ' With multiple instances off, an earlier OUT is treated
                                        ' like an open IN, so this punch is written as another
                                        ' OUT.
                                        If strAttendanceStatus = "OUT" And blnEmployeeMultipleInstanceOnSameDay = False Then
                                            strAttendanceStatus = "IN"
                                        End If
                                    Else
                                        ' No row yet for the shift date, so this punch opens it.
                                        strAttendanceStatus = "OUT"
                                    End If
                                ElseIf UCase(Strings.Right(Format(dtInTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtOutTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtAttendanceDateTime, "hh:mm:ss tt"), 2)) = "PM" Then
                                    If dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtAttendanceDate.AddDays(1), "dd/MM/yyyy") & "'").Length > 0 Then
                                        strAttendanceStatus = UCase(dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtAttendanceDate.AddDays(1), "dd/MM/yyyy") & "'")(dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtAttendanceDate.AddDays(1), "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                        If strAttendanceStatus = "OUT" And blnEmployeeMultipleInstanceOnSameDay = False Then
                                            strAttendanceStatus = "IN"
                                        End If
                                    Else
                                        strAttendanceStatus = "OUT"
                                    End If
                                Else
                                    If dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtAttendanceDate, "dd/MM/yyyy") & "'").Length > 0 Then
                                        strAttendanceStatus = UCase(dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtAttendanceDate, "dd/MM/yyyy") & "'")(dtDailyAttendance.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtAttendanceDate, "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                        If strAttendanceStatus = "OUT" And blnEmployeeMultipleInstanceOnSameDay = False Then
                                            strAttendanceStatus = "IN"
                                        End If
                                    Else
                                        strAttendanceStatus = "OUT"
                                    End If
                                End If


                                ' "OUT" here means the last state was out, so this punch is
                                ' written as IN. Example with punches at 9:00, 13:00, 14:00 and
                                ' 18:00 on a day shift: they give IN, OUT, IN, OUT when multiple
                                ' instances are allowed, and IN, OUT, OUT, OUT when not.
                                If strAttendanceStatus = "OUT" Then
                                    If intShiftID > 0 And intRotationID > 0 Then
                                        drDailyAttendance = dtDailyAttendance.NewRow
                                        drDailyAttendance("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                        drDailyAttendance("EmployeeID") = lngEmployeeID

                                        ' IN rows use the same three-way dating as the shift row.
                                        If UCase(Strings.Right(Format(dtInTime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dtOutTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtAttendanceDateTime, "hh:mm:ss tt"), 2)) = "AM" Then
                                            drDailyAttendance("AttendanceDate") = Format(dtAttendanceDate.AddDays(-1), "dd/MM/yyyy")
                                        ElseIf UCase(Strings.Right(Format(dtInTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtOutTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtAttendanceDateTime, "hh:mm:ss tt"), 2)) = "PM" Then
                                            drDailyAttendance("AttendanceDate") = Format(dtAttendanceDate.AddDays(1), "dd/MM/yyyy")
                                        Else
                                            drDailyAttendance("AttendanceDate") = Format(dtAttendanceDate, "dd/MM/yyyy")
                                        End If
                                        drDailyAttendance("AttendanceStatus") = "IN"
                                        drDailyAttendance("AttendanceTime") = dtAttendanceDateTime
                                        drDailyAttendance("ReasonIfAny") = ""
                                        dtDailyAttendance.Rows.Add(drDailyAttendance)
                                    End If
                                Else
                                    If intShiftID > 0 And intRotationID > 0 Then
                                        drDailyAttendance = dtDailyAttendance.NewRow
                                        drDailyAttendance("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                        drDailyAttendance("EmployeeID") = lngEmployeeID

                                        ' OUT rows move only night-shift AM punches back a day. A
                                        ' PM punch on a shift whose in and out times are both AM
                                        ' keeps its own date here.
                                        If UCase(Strings.Right(Format(dtInTime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dtOutTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtAttendanceDateTime, "hh:mm:ss tt"), 2)) = "AM" Then
                                            drDailyAttendance("AttendanceDate") = Format(dtAttendanceDate.AddDays(-1), "dd/MM/yyyy")
                                        Else
                                            drDailyAttendance("AttendanceDate") = Format(dtAttendanceDate, "dd/MM/yyyy")
                                        End If
                                        drDailyAttendance("AttendanceStatus") = "OUT"
                                        drDailyAttendance("AttendanceTime") = dtAttendanceDateTime
                                        drDailyAttendance("ReasonIfAny") = ""
                                        dtDailyAttendance.Rows.Add(drDailyAttendance)
                                    End If

                                End If
                            Next
                        End If
                        Exit While
                    End While
                Next

            End If

        Next
        ' strInID is empty when no device code matched an employee. Nothing is then deleted or
        ' saved, and the success message below is not shown.
        If strInID <> "" Then
            ' Removes the stored punch rows and shift rows of every matched employee in the range,
            ' using the same style 103 conversion as the read. The inserts below then replace
            ' those rows instead of sitting beside them.
            StrSql = "Delete From [Daily Attendance] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And Convert(datetime,AttendanceDate,103)>= convert(datetime,@DateFrom ,103)" & _
                        "  And Convert(datetime,AttendanceDate,103)<= convert(datetime,@DateTo,103) And EmployeeID In (" & strInID & ")"
            StrSql = StrSql + vbCrLf & "Delete From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And Convert(datetime,AttendanceDate,103)>= convert(datetime,@DateFrom,103)" & _
                            " And   Convert(datetime,AttendanceDate,103)<= convert(datetime,@DateTo,103) And EmployeeID In (" & strInID & ")"
            ' The transaction is begun on cnTPForms, which must already be open.
            trnDailyAttendance = cnTPForms.BeginTransaction()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTPForms, trnDailyAttendance)
            sqlCmdTPForms.Parameters.AddWithValue("@DateFrom", mskDateFrom.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@DateTo", mskDateTo.Text)
            ' A CommandTimeout of 0 lets the deletes run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0
            ' The delete and the two updates run in one transaction. If an update fails,
            ' ErrorHandler rolls it back, so the deleted range keeps its stored rows.
            sqlCmdTPForms.ExecuteNonQuery()

            Dim sqlcmbEmpDaliyAttendance As New SqlCommandBuilder
            ' The SelectCommand gets the transaction before the builder is created, so the
            ' builder's generated insert, update and delete commands run inside it. SqlClient
            ' rejects commands that carry no transaction on a connection with a pending one.
            adEMpDailyAttendance.SelectCommand.Transaction = trnDailyAttendance
            sqlcmbEmpDaliyAttendance = New SqlCommandBuilder(adEMpDailyAttendance)
            ' Shift rows are sent before punch rows. Both tables were cleared earlier, so each
            ' update inserts only the rows added in this run.
            adEMpDailyAttendance.Update(dsEMpDailyAttendance, "EmpDailyAttendance")

            Dim sqlcmbDailyAttendance As SqlCommandBuilder
            adDailyAttendance.SelectCommand.Transaction = trnDailyAttendance
            sqlcmbDailyAttendance = New SqlCommandBuilder(adDailyAttendance)
            adDailyAttendance.Update(dsDailyAttendance, "DailyAttendance")
            ' Commit makes the delete and both inserts permanent together. After it, the
            ' transaction's Connection is Nothing.
            trnDailyAttendance.Commit()

            ' Shown only after the commit has succeeded.
            MsgBox("Attendance Details for the Period from " & mskDateFrom.Text & " to " & mskDateTo.Text & " imported successfully." & vbCrLf & _
                   "Check Attendance Register from TaxPro -> Attendance -> Attendance Register Menu.", MsgBoxStyle.Information)
        Else
            MsgBox("No Attendance Details were imported for the Period from " & mskDateFrom.Text & " to " & mskDateTo.Text & ".", MsgBoxStyle.Information)
        End If

ExitProc:
        ' StrSql and sqlCmdTPForms are not declared in this method. They are cleared on both the
        ' normal path and the error path, since ErrorHandler resumes here.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Cursor = Cursors.Default
        Exit Sub
' Any error leaves the database untouched: before the delete nothing has run yet, and after it
' the transaction is rolled back.
ErrorHandler:
        ' SqlTransaction.Connection is Nothing once the transaction has been committed or rolled
        ' back, so Rollback runs only on a transaction that is still pending.
        If trnDailyAttendance IsNot Nothing AndAlso trnDailyAttendance.Connection IsNot Nothing Then trnDailyAttendance.Rollback()
        ' LogError receives the error text and this routine's name.
        Call LogError(Err.Description, "SaveDailyAttendance", True)
        ' Resume clears the error state and continues at ExitProc, which resets the cursor.
        Resume ExitProc

    End Sub
End Class
