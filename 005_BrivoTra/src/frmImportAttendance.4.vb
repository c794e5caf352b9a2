' Turns the raw attendance-machine punches of a date range into the organisation's daily
' attendance register and stores it in one database transaction. SaveDailyAttendance loads the
' range's punches and all rotation assignments. For each employee and punch date it works out the
' shift in force from the latest assignment on or before that date (fixed, weekly, half-monthly,
' monthly, ten-day or date-range rotations), and it can replace that shift when the day's first
' punch falls outside it. It then fills two form-level tables in memory: a day row per employee
' and date with shift, rotation and employee details, and an IN or OUT row per punch. While doing
' so it reads back the rows already built, to pair punches and to carry early-morning punches back
' to a night shift of the previous day. Finally it deletes the stored rows of the processed
' employees in the range and inserts the new ones through command-builder adapters; on any failure
' it rolls back and logs the error.
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports TeamNet.Data.FileExport
Partial Public Class frmImportAttendance
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects cnTpForms to be open, an organisation selected in cboOrganisationList, and
    ''' dtEmployeeInfo, dsShiftMaster, the two attendance datasets and their adapters already
    ''' prepared by the form. Both in-memory result tables are rebuilt from nothing on every call.
    ''' The DELETE before the inserts replaces what an earlier run stored for the same employees and
    ''' period, so the import can be repeated for a range.
    ''' </summary>
    Private Sub SaveDailyAttendance()
        Dim CntAtt As Integer
        Dim dtFromDate As Date
        Dim STime, ETime As Date
        Dim strShiftName1, strShiftCode, StrFromDate1, StrToDate1 As String
        Dim dtFromTime, dtToTime As Date
        ' Stays Nothing until the write phase; the error handler uses that to tell whether there
        ' is a transaction to roll back.
        Dim trnSave As SqlTransaction = Nothing

        ' Any runtime error from here on, including a missing employee or shift-master row in the
        ' lookups below, jumps to sdaerr. Until the transaction starts only the two Fill calls
        ' touch the database, so an error in the long in-memory phase leaves the stored register
        ' unchanged.
        On Error GoTo sdaerr
        ' The wait cursor is restored at sdaexit on both the success and the error path.
        Me.Cursor = Cursors.WaitCursor


        Dim Adstemp As New SqlDataAdapter
        Dim Adsdaily As New SqlDataAdapter
        Dim dsTemp, dsAttendanceregister As New DataSet
        Dim dtTempAttendanceArrangedDate, dtEmployeecollection As New DataTable
        Dim dtAttendanceregister, dtAttendanceregisterTemp As New DataTable
        Dim blnHightHalfDayHoursNotInclusiveInTotalHours As Boolean = False

        ' DBNull in the selected organisation's column is read as False.
        blnHightHalfDayHoursNotInclusiveInTotalHours = CBool(IIf(IsDBNull(cboOrganisationList.Items(cboOrganisationList.SelectedIndex)("ExcludeBreakTimeFromDailyAttendance")) = True, False, cboOrganisationList.Items(cboOrganisationList.SelectedIndex)("ExcludeBreakTimeFromDailyAttendance")))
        Dim StrEmpCode, StrShift, ConStr As String
        Dim intCurrentRotationID, Kr, Lr, mr, intRotationLoop As Integer
        Dim dtFrom, dtTOOfLastRotation, dtCurrentWeekStart As Date
        Dim strShiftID As Integer
        Dim drDailyNew As DataRow
        Dim blnUseMultipleInstanceAttRegister As Boolean
        Dim strReportingBranchName As String
        ' When True, a punch after an OUT opens a new IN/OUT pair on the same day; when False,
        ' which is also the DBNull case, every punch after the first IN is written as OUT (see the
        ' status logic near the end of the punch loop).
        blnUseMultipleInstanceAttRegister = CBool(IIf(IsDBNull(cboOrganisationList.Items(cboOrganisationList.SelectedIndex)("UseMultipleInstanceAttRegister")) = True, False, cboOrganisationList.Items(cboOrganisationList.SelectedIndex)("UseMultipleInstanceAttRegister")))
        ' Distinct drops exactly repeated punch rows. The dates are stored as text and compared
        ' through style 103 (dd/mm/yyyy), so the masked boxes must hold day-first dates; later
        ' lookups re-sort with DataTable.Select rather than relying on this ORDER BY.
        StrSql = "Select Distinct * From [Temp Attendance Machine Data] Where Convert(datetime,AttendanceDate,103) >= convert(datetime,@FromDate,103) And Convert(datetime,AttendanceDate,103) <= Convert(datetime,@ToDate,103) Order By EmployeeCode,AttendanceDate,AttendanceTime"
        Adstemp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        ' Both bounds are bound as the raw masked-box text and converted by SQL Server, so a date
        ' it cannot convert makes Fill fail and ends the import through sdaerr.
        Adstemp.SelectCommand.Parameters.AddWithValue("@FromDate", mskFromDate.Text)
        Adstemp.SelectCommand.Parameters.AddWithValue("@ToDate", mskToDate.Text)
        dsTemp.Clear()
        Adstemp.Fill(dsTemp, "Attendance")
        ' This table receives one day row per employee and punch date. Clear removes rows outright
        ' rather than marking them deleted, so the later adapter Update only inserts; the stored
        ' rows of the period are removed by the explicit DELETE instead.
        dtAttendanceregister = dsEmpDailyAttendance.Tables("EmpDailyAttendance")
        dtAttendanceregister.Clear()
        ' This table receives one IN or OUT row per punch. It is also read back inside the loop,
        ' both to decide each punch's status and to detect a night-shift OUT already carried to
        ' the previous day, so its rows must be added in date and punch order.
        dtAttendanceregisterTemp = dsDailyAttendance.Tables("DailyAttendance")
        ' Returns one row per employee assignment and rotation slot: each EmployeeShiftDetails row
        ' (assignment date RDate, starting slot CurrentShift) is joined with every RotationDetails
        ' row of its rotation (ShiftID, Branch, FomDate, ToDate, SrNo) and the rotation's type,
        ' period and slot count. There is no lower date bound, because a punch date uses the
        ' latest assignment on or before it, which can lie well before the range.
        StrSql = "Select EmployeeID,RotationID As EmployeeRotationID,RDate,CurrentShift,C.* From [EmployeeShiftDetails] " & _
                " INNER JOIN (select RotationType,NoOfShift,RotationPeriod,B.* From [RotationMaster] INNER JOIN " & _
                " (Select RotationID As RotationDetailsRotationID,Branch,ShiftID,FomDate,ToDate,SrNo From [RotationDetails] " & _
                " Where DeductorAssesseeNo=" & Me.intOrganisationAssesseeNo.ToString & " ) B" & _
                " On RotationID=B.RotationDetailsRotationID where DeductorAssesseeNo = " & Me.intOrganisationAssesseeNo.ToString & ") C" & _
                " On  RotationID=C.RotationDetailsRotationID" & _
                " Where DeductorAssesseeNo=" & Me.intOrganisationAssesseeNo.ToString & " And Convert(datetime,RDate,103) <= Convert(datetime,@ToDate,103)  " & _
                " And NoOfShift Is Not Null Order By EmployeeID,RDate,SrNo"
        ' Kept in a separate local DataSet; every assignment lookup below goes through its first
        ' table.
        Adsdaily = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        Adsdaily.SelectCommand.Parameters.AddWithValue("@ToDate", mskToDate.Text)
        dsAttendanceregister.Clear()
        Adsdaily.Fill(dsAttendanceregister, "ShiftDetails")

        ' ToTable(True, ...) returns distinct rows: one per employee code for the outer loop, and
        ' one per code and date for the inner loop over that employee's punch dates.
        dtEmployeecollection = dsTemp.Tables(0).DefaultView.ToTable(True, "EmployeeCode")
        dtTempAttendanceArrangedDate = dsTemp.Tables(0).DefaultView.ToTable(True, "EmployeeCode", "AttendanceDate")

        ' Rows.Clear empties the punch table the same way Clear emptied the day table, so only
        ' rows built by this call reach the database.
        dtAttendanceregisterTemp.Rows.Clear()

        For Kr = 0 To dtEmployeecollection.Rows.Count - 1
            ' The machine code on a punch is matched against either EmpID or EmployeeAttendanceID,
            ' depending on the form-wide setting.
            If blnUseEmployeeIDAsExternalAttendanceSystemID = True Then
                StrEmpCode = "EmpID='" + dtEmployeecollection.Rows(Kr).Item(0) + "'"
            Else
                StrEmpCode = "EmployeeAttendanceID='" + dtEmployeecollection.Rows(Kr).Item(0) + "'"
            End If
            Dim lngEmployeeID As Long
            ' Codes with no matching employee are skipped entirely: they produce no rows and are
            ' not added to ConStr, so their stored attendance is not deleted either.
            If dtEmployeeInfo.Select(StrEmpCode).Length > 0 Then
                ' The first matching employee row supplies EmployeeID; the same filter in
                ' StrEmpCode is used again for designation, department and class when the day row
                ' is written.
                lngEmployeeID = dtEmployeeInfo.Select(StrEmpCode)(0).Item("EmployeeID")
                ' ConStr collects the IDs of processed employees as a comma list for the IN clause
                ' of the final DELETE. It starts as Nothing, which the VB = operator treats as
                ' equal to "", so the first ID is written without a leading comma.
                If ConStr = "" Then
                    ConStr = lngEmployeeID.ToString
                Else
                    ConStr = ConStr + "," + lngEmployeeID.ToString
                End If
                ' Punch dates are processed in ascending order, which matters because the
                ' night-shift checks further down read rows already built for the previous day.
                For Lr = 0 To dtTempAttendanceArrangedDate.Select("EmployeeCode='" + dtEmployeecollection.Rows(Kr).Item(0) + "'", "AttendanceDate ASC").Length - 1
                    dtFromDate = dtTempAttendanceArrangedDate.Select("EmployeeCode='" + dtEmployeecollection.Rows(Kr).Item(0) + "'", "AttendanceDate ASC")(Lr).Item("AttendanceDate")
                    ' mr (the assignment's rotation ID) and strShiftID start at zero for each
                    ' date. If no assignment or no matching slot is found they stay zero, and the
                    ' date's punches are skipped at NextIteration.
                    mr = 0 : strShiftID = 0 : strReportingBranchName = ""
                    ' Assignment rows of the employee on or before this date, newest first, so
                    ' element 0 carries the latest RDate. The rotation branches below index this
                    ' array by slot number (intCurrentRotationID - 1), so they rely on the first
                    ' NoOfShift elements being the latest assignment's slots in slot order.
                    If dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC").Length > 0 Then
                        mr = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "Rdate DESC")(0).Item("EmployeeRotationID")
                        ' A slot count above 1 means a rotating pattern whose slot is computed
                        ' from the dates; otherwise the latest row's shift is used directly in the
                        ' Else branch.
                        If dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("NoOfShift") > 1 Then

                            ' RotationType 1 cycles the slots by calendar period; RotationType 2
                            ' picks the row whose FomDate..ToDate range holds the date. Any other
                            ' value leaves strShiftID at zero, so the date is skipped.
                            Select Case dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("RotationType")
                                Case 1
                                    ' The period length is 7 days for 0, a half-month starting on
                                    ' the 1st or 16th for 1, a calendar month for 2, and ten-day
                                    ' blocks starting on the 1st, 11th or 21st for 3. In each case
                                    ' intCurrentRotationID starts at the assignment's CurrentShift
                                    ' and advances cyclically once per period until the punch
                                    ' date's period matches, with at most CntAtt tries.
                                    Select Case dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("RotationPeriod")
                                        Case 0
                                            ' Start of the week that holds the punch date, with
                                            ' intWeekstartFrom as the DayOfWeek number weeks begin
                                            ' on. With weeks from Monday (1), Wednesday the 10th
                                            ' (DayOfWeek 3) moves back 2 days to Monday the 8th.
                                            ' With weeks from Thursday (4), Wednesday moves
                                            ' forward 1 day, past the date, so the check below
                                            ' goes back 7 days to the previous Thursday.
                                            dtCurrentWeekStart = dtFromDate.AddDays(-dtFromDate.DayOfWeek + intWeekstartFrom)
                                            If dtCurrentWeekStart > dtFromDate Then
                                                dtCurrentWeekStart = dtCurrentWeekStart.AddDays(-7)
                                            End If
                                            ' Val turns the slot count into a number; CntAtt is
                                            ' reused as the punch index further down.
                                            CntAtt = Val(dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("NoOfShift"))
                                            dtFrom = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("RDate")
                                            ' The same week-start rule applied to the assignment
                                            ' date, giving the week in which slot CurrentShift is
                                            ' active.
                                            dtTOOfLastRotation = dtFrom.AddDays(-dtFrom.DayOfWeek + intWeekstartFrom)
                                            If dtTOOfLastRotation > dtFrom Then
                                                dtTOOfLastRotation = dtTOOfLastRotation.AddDays(-7)
                                            End If
                                            intCurrentRotationID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("CurrentShift")
                                            ' Week k after the assignment week (k =
                                            ' intRotationLoop) uses the starting slot advanced k
                                            ' times, and it matches when its distance to the punch
                                            ' week is a multiple of the whole cycle. Example: 3
                                            ' slots, assignment week starting 1 Jan at slot 2,
                                            ' punch week starting 15 Jan. k=0 gives 14 mod 21, so
                                            ' it advances to slot 3; k=1 gives 7 and wraps to slot
                                            ' 1; k=2 gives 0, so slot 1 applies.
                                            For intRotationLoop = 0 To CntAtt - 1
                                                If DateDiff(DateInterval.Day, dtTOOfLastRotation.AddDays(7 * intRotationLoop), dtCurrentWeekStart) Mod (7 * CntAtt) = 0 Then 'Total 28 days for each rotation Day 0,1,2,3--28
                                                    strShiftID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("ShiftID")
                                                    strReportingBranchName = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("Branch")
                                                    ' The slot's shift is checked against the day's
                                                    ' earliest punch. FindShiftApplicableToTime receives
                                                    ' that punch time together with the assignment rows
                                                    ' and the day table built so far, and its result
                                                    ' replaces the slot's shift when the two differ.
                                                    Dim lngNewShiftIDFromMappedShiftMaster As Integer = strShiftID
                                                    If dsTemp.Tables(0).Select("EmployeeCode='" & dtEmployeecollection.Rows(Kr).Item(0) & "' And AttendanceDate='" & dtFromDate & "'", "AttendanceTime ASC").Length > 0 Then
                                                        Dim dtCurrentDate As Date = CDate(dsTemp.Tables(0).Select("EmployeeCode='" & dtEmployeecollection.Rows(Kr).Item(0) & "' And AttendanceDate='" & dtFromDate & "'", "AttendanceTime ASC")(0).Item("AttendanceTime"))
                                                        lngNewShiftIDFromMappedShiftMaster = FindShiftApplicableToTime(dtCurrentDate, dtFrom, dsAttendanceregister, lngEmployeeID, dtFromDate, dtAttendanceregister, dsShiftMaster)
                                                    End If
                                                    ' Exit For keeps the slot's shift and branch. Exit
                                                    ' Select leaves the innermost Select Case, the one
                                                    ' on RotationPeriod, which ends the lookup with the
                                                    ' substituted shift ID while strReportingBranchName
                                                    ' stays the slot's branch.
                                                    If strShiftID = lngNewShiftIDFromMappedShiftMaster Then
                                                        Exit For
                                                    Else
                                                        strShiftID = lngNewShiftIDFromMappedShiftMaster
                                                        Exit Select
                                                    End If
                                                Else
                                                    ' Moves to the next slot, wrapping from the last one
                                                    ' (CntAtt) back to 1; the same step is used by every
                                                    ' period type.
                                                    If intCurrentRotationID = CntAtt Then
                                                        intCurrentRotationID = 1
                                                    Else
                                                        intCurrentRotationID = intCurrentRotationID + 1
                                                    End If
                                                End If
                                            Next

                                        Case 1
                                            ' The half-month logic starts from the assignment date
                                            ' and the slot CurrentShift recorded with it.
                                            dtTOOfLastRotation = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("RDate")
                                            CntAtt = Val(dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("NoOfShift"))

                                            Dim dtTOOfLastRotationForCurrentNoOfShifts As Date
                                            ' Half-month containing the assignment date: days 16
                                            ' onward start on the 16th and earlier days on the
                                            ' 1st, so RDate 20 Jan gives 16 Jan and RDate 5 Jan
                                            ' gives 1 Jan.
                                            If dtTOOfLastRotation.Day >= 16 Then
                                                dtTOOfLastRotationForCurrentNoOfShifts = dtTOOfLastRotation.AddDays(-(dtTOOfLastRotation.Day - 16)) 'Start Date of Previous Fortnight
                                            Else
                                                dtTOOfLastRotationForCurrentNoOfShifts = dtTOOfLastRotation.AddDays(-dtTOOfLastRotation.Day + 1) 'Start Date of Previous Month
                                            End If
                                            Dim dtFromForCurrentDateShift As Date
                                            ' The same rule applied to the punch date gives the
                                            ' half-month that a slot is wanted for.
                                            If dtFromDate.Day >= 16 Then
                                                dtFromForCurrentDateShift = dtFromDate.AddDays(-(dtFromDate.Day - 16)) 'Start date of Current Fortnight
                                            Else
                                                dtFromForCurrentDateShift = dtFromDate.AddDays(-dtFromDate.Day + 1) 'Start Date of Current Month
                                            End If

                                            ' Unlike the weekly and monthly cases, this branch
                                            ' does not call FindShiftApplicableToTime; the slot's
                                            ' shift is used as it is.
                                            intCurrentRotationID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("CurrentShift")

                                            ' Each pass tests whether the candidate half-month is
                                            ' the punch half-month modulo a full cycle of CntAtt *
                                            ' 15 days; the "remainder short of the cycle below 15"
                                            ' test absorbs months that are not 30 days long.
                                            ' Example: 2 slots, slot 1 from 16 Jan, punch period 1
                                            ' Mar. The distance is 44 days and 30 - 14 = 16, so
                                            ' there is no match; the candidate moves to 1 Feb at
                                            ' slot 2. The distance is then 28, and 30 - 28 = 2 <
                                            ' 15, so slot 2 applies.
                                            For intRotationLoop = 0 To CntAtt - 1
                                                ' Both branches use the same match test and differ
                                                ' only in how the candidate advances after a miss.
                                                If dtTOOfLastRotationForCurrentNoOfShifts.Day = 1 Then
                                                    If (CntAtt * 15 - DateDiff(DateInterval.Day, dtTOOfLastRotationForCurrentNoOfShifts, dtFromForCurrentDateShift) Mod (CntAtt * 15)) < 15 Or Format(dtTOOfLastRotationForCurrentNoOfShifts, "dd/MM/yyyy") = Format(dtFromForCurrentDateShift, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, dtTOOfLastRotationForCurrentNoOfShifts, dtFromForCurrentDateShift) Mod (CntAtt * 15) = 0 Then
                                                        strShiftID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("ShiftID")
                                                        strReportingBranchName = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("Branch")
                                                        Exit For
                                                    Else
                                                        ' From the 1st, the next half-month starts 15 days
                                                        ' later, on the 16th.
                                                        dtTOOfLastRotationForCurrentNoOfShifts = dtTOOfLastRotationForCurrentNoOfShifts.AddDays(15)
                                                        If intCurrentRotationID = CntAtt Then
                                                            intCurrentRotationID = 1
                                                        Else
                                                            intCurrentRotationID = intCurrentRotationID + 1
                                                        End If
                                                    End If
                                                Else
                                                    If (CntAtt * 15 - DateDiff(DateInterval.Day, dtTOOfLastRotationForCurrentNoOfShifts, dtFromForCurrentDateShift) Mod (CntAtt * 15)) < 15 Or Format(dtTOOfLastRotationForCurrentNoOfShifts, "dd/MM/yyyy") = Format(dtFromForCurrentDateShift, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, dtTOOfLastRotationForCurrentNoOfShifts, dtFromForCurrentDateShift) Mod (CntAtt * 15) = 0 Then
                                                        strShiftID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("ShiftID")
                                                        strReportingBranchName = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("Branch")
                                                        Exit For
                                                    Else
                                                        ' AddMonths(1) from the 16th followed by going back
                                                        ' Day - 1 days lands on the 1st of the following
                                                        ' month, e.g. 16 Jan becomes 16 Feb and then 1 Feb.
                                                        ' If no pass matches within CntAtt tries, strShiftID
                                                        ' stays zero and the date's punches are skipped.
                                                        dtTOOfLastRotationForCurrentNoOfShifts = dtTOOfLastRotationForCurrentNoOfShifts.AddMonths(1).AddDays(-dtTOOfLastRotationForCurrentNoOfShifts.Day + 1)
                                                        If intCurrentRotationID = CntAtt Then
                                                            intCurrentRotationID = 1
                                                        Else
                                                            intCurrentRotationID = intCurrentRotationID + 1
                                                        End If
                                                    End If
                                                End If

                                            Next

                                        Case 2
                                            Dim dtTOOfLastRotationForCurrentNoOfShifts As Date

                                            ' This holds the first day of the punch date's month,
                                            ' and dtFromForCurrentDateShift below holds the first
                                            ' day of the assignment's month. A null CurrentShift
                                            ' starts the cycle at slot 1.
                                            dtTOOfLastRotationForCurrentNoOfShifts = dtFromDate.AddDays(-dtFromDate.Day + 1) 'Start Date of a Month
                                            CntAtt = Val(dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("NoOfShift"))
                                            dtFrom = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("RDate")
                                            intCurrentRotationID = IIf(IsDBNull(dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("CurrentShift")) = True, 1, dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("CurrentShift"))

                                            Dim dtFromForCurrentDateShift As Date
                                            dtFromForCurrentDateShift = dtFrom.AddDays(-dtFrom.Day + 1) 'Start Date of the Month of the Rotation
                                            ' Month k after the assignment month uses the starting
                                            ' slot advanced k times, and it matches when the month
                                            ' distance is a multiple of CntAtt. Example: 3 slots,
                                            ' assignment 10 Jan at slot 1. For a punch on 5 Feb,
                                            ' k=0 gives 1 month and advances to slot 2, then k=1
                                            ' gives 0, so slot 2 applies. A punch on 5 Apr matches
                                            ' at k=0 (3 mod 3 = 0) with slot 1.
                                            For intRotationLoop = 0 To CntAtt - 1
                                                If DateDiff(DateInterval.Month, dtFromForCurrentDateShift.AddMonths(1 * intRotationLoop), dtTOOfLastRotationForCurrentNoOfShifts) Mod (CntAtt * 1) = 0 Then
                                                    strShiftID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("ShiftID")
                                                    strReportingBranchName = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("Branch")

                                                    Dim lngNewShiftIDFromMappedShiftMaster As Integer = strShiftID
                                                    ' As in the weekly case, the day's earliest punch
                                                    ' can replace the slot's shift, and Exit Select then
                                                    ' ends the period selection with the replacement.
                                                    If dsTemp.Tables(0).Select("EmployeeCode='" & dtEmployeecollection.Rows(Kr).Item(0) & "' And AttendanceDate='" & dtFromDate & "'", "AttendanceTime ASC").Length > 0 Then
                                                        Dim dtCurrentDate As Date = CDate(dsTemp.Tables(0).Select("EmployeeCode='" & dtEmployeecollection.Rows(Kr).Item(0) & "' And AttendanceDate='" & dtFromDate & "'", "AttendanceTime ASC")(0).Item("AttendanceTime"))
                                                        lngNewShiftIDFromMappedShiftMaster = FindShiftApplicableToTime(dtCurrentDate, dtFrom, dsAttendanceregister, lngEmployeeID, dtFromDate, dtAttendanceregister, dsShiftMaster)
                                                    End If
                                                    If strShiftID = lngNewShiftIDFromMappedShiftMaster Then
                                                        Exit For
                                                    Else
                                                        strShiftID = lngNewShiftIDFromMappedShiftMaster
                                                        Exit Select
                                                    End If
                                                Else
                                                    If intCurrentRotationID = CntAtt Then
                                                        intCurrentRotationID = 1
                                                    Else
                                                        intCurrentRotationID = intCurrentRotationID + 1
                                                    End If
                                                End If
                                            Next
                                        Case 3
                                            dtTOOfLastRotation = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("RDate")
                                            CntAtt = Val(dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("NoOfShift"))

                                            Dim dtTOOfLastRotationForCurrentNoOfShifts As Date
                                            ' Ten-day block containing the assignment date: days
                                            ' 1-10 start on the 1st, 11-20 on the 11th and 21
                                            ' onward on the 21st, so the last block runs to month
                                            ' end; RDate 25 Mar gives 21 Mar.
                                            If dtTOOfLastRotation.Day >= 11 And dtTOOfLastRotation.Day < 21 Then
                                                dtTOOfLastRotationForCurrentNoOfShifts = dtTOOfLastRotation.AddDays(-(dtTOOfLastRotation.Day - 11)) 'Start Date of Previous TenDate
                                            ElseIf dtTOOfLastRotation.Day >= 21 Then
                                                dtTOOfLastRotationForCurrentNoOfShifts = dtTOOfLastRotation.AddDays(-(dtTOOfLastRotation.Day - 21)) 'Start Date of Previous TenDate
                                            Else
                                                dtTOOfLastRotationForCurrentNoOfShifts = dtTOOfLastRotation.AddDays(-dtTOOfLastRotation.Day + 1) 'Start Date of Previous Month
                                            End If
                                            Dim dtFromForCurrentDateShift As Date
                                            If dtFromDate.Day >= 11 And dtFromDate.Day < 21 Then
                                                dtFromForCurrentDateShift = dtFromDate.AddDays(-(dtFromDate.Day - 11)) 'Start Date of TenDate
                                            ElseIf dtFromDate.Day >= 21 Then
                                                dtFromForCurrentDateShift = dtFromDate.AddDays(-(dtFromDate.Day - 21)) 'Start Date of TenDate
                                            Else
                                                dtFromForCurrentDateShift = dtFromDate.AddDays(-dtFromDate.Day + 1) 'Start Date of Current Month
                                            End If

                                            intCurrentRotationID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("CurrentShift")

                                            ' Same scheme as the half-month case, with 10-day
                                            ' blocks and a cycle of CntAtt * 10 days. Example: 3
                                            ' slots, slot 1 from 11 Jan, punch block starting 21
                                            ' Jan. The distance is 10 and 30 - 10 = 20, so there
                                            ' is no match; the candidate moves to 21 Jan at slot
                                            ' 2. The dates are then equal, so slot 2 applies.
                                            For intRotationLoop = 0 To CntAtt - 1
                                                If dtTOOfLastRotationForCurrentNoOfShifts.Day = 1 Or dtTOOfLastRotationForCurrentNoOfShifts.Day = 11 Then
                                                    If (CntAtt * 10 - DateDiff(DateInterval.Day, dtTOOfLastRotationForCurrentNoOfShifts, dtFromForCurrentDateShift) Mod (CntAtt * 10)) < 10 Or Format(dtTOOfLastRotationForCurrentNoOfShifts, "dd/MM/yyyy") = Format(dtFromForCurrentDateShift, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, dtTOOfLastRotationForCurrentNoOfShifts, dtFromForCurrentDateShift) Mod (CntAtt * 10) = 0 Then
                                                        strShiftID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("ShiftID")
                                                        strReportingBranchName = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("Branch")
                                                        Exit For
                                                    Else
                                                        ' From the 1st or 11th, the next block starts 10
                                                        ' days later.
                                                        dtTOOfLastRotationForCurrentNoOfShifts = dtTOOfLastRotationForCurrentNoOfShifts.AddDays(10)
                                                        If intCurrentRotationID = CntAtt Then
                                                            intCurrentRotationID = 1
                                                        Else
                                                            intCurrentRotationID = intCurrentRotationID + 1
                                                        End If
                                                    End If
                                                Else
                                                    If (CntAtt * 10 - DateDiff(DateInterval.Day, dtTOOfLastRotationForCurrentNoOfShifts, dtFromForCurrentDateShift) Mod (CntAtt * 10)) < 10 Or Format(dtTOOfLastRotationForCurrentNoOfShifts, "dd/MM/yyyy") = Format(dtFromForCurrentDateShift, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, dtTOOfLastRotationForCurrentNoOfShifts, dtFromForCurrentDateShift) Mod (CntAtt * 10) = 0 Then
                                                        strShiftID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("ShiftID")
                                                        strReportingBranchName = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(intCurrentRotationID - 1).Item("Branch")
                                                        Exit For
                                                    Else
                                                        ' From the 21st, the next block is the 1st of the
                                                        ' next month: 21 Mar becomes 21 Apr and then goes
                                                        ' back 20 days to 1 Apr.
                                                        dtTOOfLastRotationForCurrentNoOfShifts = dtTOOfLastRotationForCurrentNoOfShifts.AddMonths(1).AddDays(-dtTOOfLastRotationForCurrentNoOfShifts.Day + 1)
                                                        If intCurrentRotationID = CntAtt Then
                                                            intCurrentRotationID = 1
                                                        Else
                                                            intCurrentRotationID = intCurrentRotationID + 1
                                                        End If
                                                    End If
                                                End If

                                            Next

                                    End Select
                                ' Walks the newest-first assignment rows and takes the first whose
                                ' FomDate..ToDate range contains the punch date; a null ToDate
                                ' leaves the range open up to the punch date itself. If no range
                                ' contains it, strShiftID stays zero and the date is skipped.
                                Case 2
                                    ''For Swapping Rotation 
                                    Dim Cr As Integer
                                    Dim dtFromForPrevTo As Date

                                    Dim NewDate As Date

                                    For Cr = 0 To dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC").Length - 1

                                        ' Formatting to dd/MM/yyyy and assigning the text back to
                                        ' a Date drops the time of day, so the range test compares
                                        ' whole dates; the implicit conversion back reads the text
                                        ' with the current culture.
                                        NewDate = Format(dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(Cr).Item("FomDate"), "dd/MM/yyyy")
                                        If IsDBNull(dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(Cr).Item("ToDate")) = True Then
                                            dtFromForPrevTo = Format(dtFromDate, "dd/MM/yyyy")
                                        Else
                                            dtFromForPrevTo = Format(dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(Cr).Item("ToDate"), "dd/MM/yyyy")
                                        End If
                                        ' dtFromDate itself is overwritten with its date-only
                                        ' value, and that value is used by every later lookup and
                                        ' row written for this date.
                                        dtFromDate = Format(dtFromDate, "dd/MM/yyyy")
                                        ' The range test is inclusive at both ends.
                                        If dtFromDate >= NewDate And dtFromDate <= dtFromForPrevTo Then
                                            strShiftID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(Cr).Item("ShiftID")
                                            strReportingBranchName = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(Cr).Item("Branch")
                                            Exit For
                                        End If
                                    Next
                            End Select
                        Else
                            ' Single-slot pattern: the latest assignment row supplies the shift,
                            ' the branch and the rotation ID directly.
                            strShiftID = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("ShiftID")
                            strReportingBranchName = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("Branch")
                            mr = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "'", "RDate DESC")(0).Item("EmployeeRotationID")
                        End If
                    End If
' Reached normally after the shift lookup, and again through GoTo when the date's first punch has
' just been used up as the previous night's OUT. On the restart, the remaining punches are
' selected again, because DataTable.Select skips rows marked deleted.
NextIteration:
                    ' Dates without a rotation and a shift produce no rows at all. StrShift
                    ' locates the shift's definition in dsShiftMaster by branch and shift ID.
                    If mr > 0 And strShiftID > 0 Then
                        StrShift = "BranchName='" & strReportingBranchName & "'" & " And " & "ShiftID=" & strShiftID.ToString & ""

                        Dim nightatt As Integer
                        ' CntAtt is reused here as the index of the date's punches in time order.
                        ' Only the first punch (index 0) fixes the shift times and adds the day
                        ' row; every punch then gets an IN or OUT row.
                        For CntAtt = 0 To dsTemp.Tables(0).Select("EmployeeCode='" & dtEmployeecollection.Rows(Kr).Item(0) & "' And AttendanceDate='" & dtFromDate & "'", "AttendanceTime ASC").Length - 1
                            STime = dsTemp.Tables(0).Select("EmployeeCode='" & dtEmployeecollection.Rows(Kr).Item(0) & "' And AttendanceDate='" & dtFromDate & "'", "AttendanceTime ASC")(CntAtt).Item("AttendanceTime")
                            Dim IntermediateDate As Date
                            If CntAtt = 0 Then
                                ' ETime keeps the date's first punch for the later passes, and it
                                ' drives the shift and carry-over decisions, while STime is the
                                ' punch being classified.
                                ETime = dsTemp.Tables(0).Select("EmployeeCode='" & dtEmployeecollection.Rows(Kr).Item(0) & "' And AttendanceDate='" & dtFromDate & "'", "AttendanceTime ASC")(CntAtt).Item("AttendanceTime")
                                If dsShiftMaster.Tables(0).Select(StrShift).Length > 0 Then
                                    ' When the shift's HalfDay column names the punch's weekday
                                    ' (both upper-cased, full day name), the half-day in and out
                                    ' times apply instead of the normal ones; DBNull matches no
                                    ' day.
                                    If UCase(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("HalfDay")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("HalfDay"))) = UCase(Format(ETime, "dddd")) Then
                                        dtFromTime = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("HalfDayIn")
                                        dtToTime = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("HalfDayOUT")
                                        StrFromDate1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeFrom")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeFrom"))
                                        StrToDate1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeTo")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeTo"))
                                    Else
                                        dtFromTime = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("InTime")
                                        dtToTime = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("OutTime")
                                        StrFromDate1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeFrom")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeFrom"))
                                        StrToDate1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeTo")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeTo"))
                                    End If
                                    ' Set when the first punch has been written as the previous
                                    ' day's OUT.
                                    Dim ForceAttTIMEOutByOne As Boolean = False
                                    ' First carry-over case. It applies when the employee already
                                    ' has a day row from this run for an earlier date (the latest
                                    ' is the last element of the ascending selection) but no punch
                                    ' row yet dated the day before this punch. If that latest day
                                    ' is exactly yesterday and its shift runs from a PM in-time to
                                    ' an AM out-time, an AM punch today is written as yesterday's
                                    ' OUT. That OUT row, dated yesterday, keeps the restarted pass
                                    ' from taking this branch again.
                                    If dtAttendanceregister.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate<'" & DateValue(Format(ETime, "dd/MM/yyyy")) & "'", "AttendanceDate ASC").Length > 0 And dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & DateValue(Format(ETime.AddDays(-1), "dd/MM/yyyy").ToString) & "'").Length = 0 Then
                                        IntermediateDate = dtAttendanceregister.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate<'" & DateValue(Format(ETime, "dd/MM/yyyy")) & "'", "AttendanceDate ASC")(dtAttendanceregister.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate<'" & Format(ETime, "dd/MM/yyyy") & "'", "AttendanceDate ASC").Length - 1).Item("AttendanceDate")
                                        If Format(IntermediateDate, "dd/MM/yyyy") = Format(ETime.AddDays(-1), "dd/MM/yyyy") Then
                                            Dim IntermediateDateLastShiftID As String = "EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & IntermediateDate & "'"
                                            If dtAttendanceregister.Select(IntermediateDateLastShiftID).Length > 0 Then
                                                Dim ShiftIDLast As Integer = IIf(IsDBNull(dtAttendanceregister.Select(IntermediateDateLastShiftID)(0).Item("ShiftID")) = True, 0, dtAttendanceregister.Select(IntermediateDateLastShiftID)(0).Item("ShiftID"))
                                                Dim BranchLast As String = IIf(IsDBNull(dtAttendanceregister.Select(IntermediateDateLastShiftID)(0).Item("Branch")) = True, 0, dtAttendanceregister.Select(IntermediateDateLastShiftID)(0).Item("Branch"))
                                                If ShiftIDLast > 0 Then
                                                    ' StrShift now points at yesterday's shift, and it
                                                    ' keeps that value for the lookups further down even
                                                    ' when no OUT is forced.
                                                    StrShift = "DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And BranchName='" & BranchLast & "' And ShiftID=" & ShiftIDLast.ToString & "" : ''Checking the Last Day OUT From current date IN
                                                    If dsShiftMaster.Tables(0).Select(StrShift).Length > 0 Then
                                                        Dim InTimeLast As Date = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("InTime")
                                                        Dim OutTimeLast As Date = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("OutTime")
                                                        ' The AM/PM test reads the last two characters of a
                                                        ' 12-hour format. A shift is therefore treated as
                                                        ' crossing midnight exactly when its in-time is PM
                                                        ' and its out-time is AM, and the same test is used
                                                        ' throughout the method.
                                                        If Strings.Right(Format(InTimeLast, "dd/MM/yyyy hh:mm:ss tt"), 2) = "PM" And Strings.Right(Format(OutTimeLast, "dd/MM/yyyy hh:mm:ss tt"), 2) = "AM" And Strings.Right(Format(ETime, "dd/MM/yyyy hh:mm:ss tt"), 2) = "AM" Then
                                                            drDailyNew = dtAttendanceregisterTemp.NewRow
                                                            drDailyNew("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                                            drDailyNew("EmployeeID") = lngEmployeeID
                                                            drDailyNew("AttendanceDate") = IntermediateDate
                                                            drDailyNew("AttendanceStatus") = "OUT"
                                                            drDailyNew("AttendanceTime") = ETime ''This time has to be taken as this OUT will still point to PervShiftID
                                                            drDailyNew("ReasonIfAny") = ""
                                                            dtAttendanceregisterTemp.Rows.Add(drDailyNew)
                                                            ForceAttTIMEOutByOne = True
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    ElseIf UCase(Strings.Right(Format(dtFromTime, "dd/MM/yyyy hh:mm:ss tt"), 2)) = "PM" And _
                                           UCase(Strings.Right(Format(dtToTime, "dd/MM/yyyy hh:mm:ss tt"), 2)) = "AM" And _
                                           UCase(Strings.Right(Format(ETime, "dd/MM/yyyy hh:mm:ss tt"), 2)) = "AM" And _
                                           dtAttendanceregister.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtFromDate.AddDays(-1)) & "' And NightShift =1").Length > 0 Then
                                        ' Second carry-over case, reached when the conditions of
                                        ' the first do not hold: today's own shift crosses
                                        ' midnight, the punch is AM and yesterday's day row is
                                        ' flagged NightShift. IntermediateDate becomes yesterday,
                                        ' and the OUT is added only while yesterday has no OUT
                                        ' row, which also stops the restart from forcing a second
                                        ' one.
                                        IntermediateDate = Format(ETime.AddDays(-1), "dd/MM/yyyy")
                                        If strShiftID > 0 And dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & DateValue(Format(ETime.AddDays(-1), "dd/MM/yyyy").ToString) & "' And Attendancestatus='OUT'").Length = 0 Then
                                            ' This filter also includes the organisation number,
                                            ' and like the one above it stays in StrShift for the
                                            ' lookups below.
                                            StrShift = "DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And BranchName='" & strReportingBranchName & "' And ShiftID=" & strShiftID.ToString & ""
                                            If dsShiftMaster.Tables(0).Select(StrShift).Length > 0 Then
                                                ''Check (a) Current Shift(IN PREVDAY DATE ELSE SO OUT ON PREVDAY)OUT is forced by one as this IN is less than or equal to 4Am.And Shift let from previous date is Night SHIFT. So this OUT punch must belong to Previous date with same shiftid as IN date
                                                drDailyNew = dtAttendanceregisterTemp.NewRow
                                                drDailyNew("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                                drDailyNew("EmployeeID") = lngEmployeeID
                                                drDailyNew("AttendanceDate") = IntermediateDate      ''This OUT is still pointing to PervShiftID
                                                drDailyNew("AttendanceStatus") = "OUT"
                                                drDailyNew("AttendanceTime") = ETime ''This time has to be taken as this OUT will still point to PervShiftID
                                                drDailyNew("ReasonIfAny") = ""
                                                dtAttendanceregisterTemp.Rows.Add(drDailyNew)
                                                ForceAttTIMEOutByOne = True
                                            End If
                                        End If
                                    End If
                                    ' A forced punch is removed from the in-memory punch set, and
                                    ' the date restarts at NextIteration, so the next punch
                                    ' becomes the first one. Example: night shift 22:00-06:00, 1
                                    ' Mar already holding a night-shift day row, and punches at
                                    ' 05:55 and 21:50 on 2 Mar. 05:55 becomes 1 Mar's OUT and is
                                    ' deleted, then 21:50 is handled as 2 Mar's first punch.
                                    If ForceAttTIMEOutByOne = True And UCase(Strings.Right(Format(ETime, "hh:mm:ss tt"), 2)) = "AM" Then
                                        dsTemp.Tables(0).Select("EmployeeCode='" & dtEmployeecollection.Rows(Kr).Item(0) & "' And AttendanceDate='" & dtFromDate & "' And AttendanceTime='" & ETime & "'", "AttendanceTime ASC")(CntAtt).Delete()
                                        GoTo NextIteration
                                    Else
                                        ''To Avoid DBNull.value Error as Object reference not set to an instance of an object.
                                        strShiftName1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName"))
                                        strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode"))

                                        ' blnNewdateOut marks a first punch that lies outside the
                                        ' assigned shift's window, so that another shift of the
                                        ' same assignment is looked for below; only whole hours
                                        ' are compared. Example, day shift 09:00-18:00 with no IN
                                        ' yet today: a 07:00 punch is before the hour preceding
                                        ' the in-time (7 < 8) and sets the flag. An 08:30 punch
                                        ' fails 8 < 8 and does not. A 19:00 punch is after both
                                        ' the in-time and the out-time and sets it.
                                        Dim blnNewdateOut As Boolean = False
                                        ''New Shift time lapping from 12:00 pm To 11:59 am
                                        If UCase(Strings.Right(Format(dtFromTime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dtToTime, "hh:mm:ss tt"), 2)) = "AM" Then
                                            If DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtFromTime.AddHours(-1), "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) > DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) Then
                                                blnNewdateOut = True
                                            ElseIf UCase(Strings.Right(Format(ETime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtToTime, "hh:mm:ss tt"), 2)) = "AM" Then
                                                If DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) + 24 < DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) Then
                                                    blnNewdateOut = True
                                                End If
                                            ElseIf DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) Then
                                                blnNewdateOut = True
                                            End If
                                        ElseIf UCase(Strings.Right(Format(ETime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dtToTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtFromTime, "hh:mm:ss tt"), 2)) = "AM" Then
                                            If DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtFromTime.AddHours(-1), "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) Then
                                                blnNewdateOut = True
                                            ElseIf DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) > DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) + 24 And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) > DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) + 24 Then
                                                blnNewdateOut = True
                                            End If
                                        ElseIf UCase(Strings.Right(Format(ETime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtFromTime.AddHours(-1), "hh:mm:ss tt"), 2)) = "PM" Then
                                            If DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) + 24 < DatePart(DateInterval.Hour, CDate(Format(dtFromTime.AddHours(-1), "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) Then
                                                blnNewdateOut = True
                                            ElseIf DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) > DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) > DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) Then
                                                blnNewdateOut = True
                                            End If
                                        ElseIf DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtFromTime.AddHours(-1), "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) Then
                                            blnNewdateOut = True
                                        ElseIf DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) > DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) > DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) Then
                                            blnNewdateOut = True
                                        ElseIf dtAttendanceregisterTemp.Select("EmployeeID = " & lngEmployeeID.ToString & " And AttendanceDate ='" & DateValue(dtFromDate) & "' And AttendanceStatus ='IN'").Length > 0 Then
                                            Dim CurrentInATT As Date = CDate(dtAttendanceregisterTemp.Select("EmployeeID = " & lngEmployeeID.ToString & " And AttendanceDate ='" & DateValue(dtFromDate) & "' And AttendanceStatus ='IN'")(0).Item("AttendanceTime"))

                                            If DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) < DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) Then
                                                blnNewdateOut = True
                                            ElseIf UCase(Strings.Right(Format(CurrentInATT, "hh:mm:ss tt"), 2)) = "PM" Then '' Prev IN PM
                                                If DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) + 24 - DatePart(DateInterval.Hour, CDate(Format(CurrentInATT, "hh:mm:ss tt"))) > 5 Then
                                                    blnNewdateOut = True
                                                End If
                                            ElseIf UCase(Strings.Right(Format(CurrentInATT, "hh:mm:ss tt"), 2)) = "AM" Then
                                                If DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) - DatePart(DateInterval.Hour, CDate(Format(CurrentInATT, "hh:mm:ss tt"))) > 5 Then
                                                    blnNewdateOut = True
                                                End If
                                            End If
                                        End If
                                        If blnNewdateOut = True Then
                                            ' Candidates are assignment rows on or before the date
                                            ' with a different shift, newest RDate first and then
                                            ' slot order. Only rows sharing the newest candidate
                                            ' RDate are tried, because the loop exits at the first
                                            ' older one. A candidate is adopted when the punch
                                            ' hour lies between its in and out hours, or between
                                            ' them with the in-time one hour earlier, or, for a PM
                                            ' in-time, at or after the in-time hour. Example: a
                                            ' 19:00 punch fits a 14:00-22:00 candidate, since 14
                                            ' <= 19 <= 22.
                                            For nightatt = 0 To dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "' And ShiftID <>" & strShiftID.ToString & " ", "RDate DESC,SrNo ASC").Length - 1
                                                If nightatt = 0 Then
                                                    dtTOOfLastRotation = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "' And ShiftID <>" & strShiftID.ToString & " ", "RDate DESC,SrNo ASC")(nightatt).Item("RDate")
                                                End If
                                                If IsDate(dtTOOfLastRotation) = True Then
                                                    If dtTOOfLastRotation = dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "' And ShiftID <>" & strShiftID.ToString & " ", "RDate DESC,SrNo ASC")(nightatt).Item("RDate") Then
                                                        StrShift = "BranchName='" & dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "' And ShiftID <>" & strShiftID.ToString & " ", "RDate DESC,SrNo ASC")(nightatt).Item("Branch") & "'"
                                                        StrShift = StrShift + " And " + "ShiftID=" & dsAttendanceregister.Tables(0).Select("EmployeeID=" & lngEmployeeID.ToString & " And RDate<='" & dtFromDate & "' And ShiftID <>" & strShiftID.ToString & " ", "RDate DESC,SrNo ASC")(nightatt).Item("ShiftID").ToString & ""
                                                        If dsShiftMaster.Tables(0).Select(StrShift).Length > 0 Then
                                                            strShiftName1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName"))
                                                            strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode"))
                                                            ' Each candidate's name, code and times overwrite
                                                            ' the current ones as soon as it is read. If none is
                                                            ' adopted, dtFromTime, dtToTime and StrShift stay at
                                                            ' the last candidate tried, and the day row and
                                                            ' punch dating below use them.
                                                            If UCase(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("HalfDay")) = UCase(Format(ETime, "dddd")) Then
                                                                dtFromTime = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("HalfDayIn")
                                                                dtToTime = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("HalfDayOUT")
                                                            Else
                                                                dtFromTime = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("InTime")
                                                                dtToTime = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("OutTime")
                                                            End If
                                                            StrFromDate1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeFrom")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeFrom"))
                                                            StrToDate1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeTo")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("LunchTimeTo"))
                                                            If DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) >= DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) <= DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) Then ''Change to current date with same Shift 
                                                                ' Adopting a candidate takes shift ID and branch
                                                                ' from the shift-master row, which also changes the
                                                                ' shift that the punch rows below are dated against.
                                                                strShiftID = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftID")
                                                                strReportingBranchName = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("BranchName")
                                                                strShiftName1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName"))
                                                                strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode"))
                                                                Exit For
                                                            Else
                                                                ' The retry with the in-time one hour earlier
                                                                ' accepts punches up to an hour before the shift
                                                                ' starts.
                                                                dtFromTime = dtFromTime.AddHours(-1)
                                                                If DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) >= DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt"))) And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) <= DatePart(DateInterval.Hour, CDate(Format(dtToTime, "hh:mm:ss tt"))) Then ' New Date Manual time out one hour before in case of half day
                                                                    strShiftID = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftID")
                                                                    strReportingBranchName = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("BranchName")
                                                                    strShiftName1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName"))
                                                                    strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode"))
                                                                    Exit For
                                                                End If
                                                            End If
                                                            If Strings.Right(Format(dtFromTime, "hh:mm:ss tt"), 2) = "PM" And DatePart(DateInterval.Hour, CDate(Format(ETime, "hh:mm:ss tt"))) >= (DatePart(DateInterval.Hour, CDate(Format(dtFromTime, "hh:mm:ss tt")))) Then ' If strshift is In at 6PM Out at MIDNIGHT OR 11:59 PM OUT AND STIME at 3PM then Shift Id of strshift applicable to that employee
                                                                strShiftID = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftID")
                                                                strReportingBranchName = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("BranchName")
                                                                strShiftName1 = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftName"))
                                                                strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode")) = True, "", dsShiftMaster.Tables(0).Select(StrShift)(0).Item("ShiftCode"))
                                                                Exit For

                                                            End If
                                                        End If
                                                    Else
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                                ' Adds the day row once per date, from its first punch. The row's
                                ' date follows the shift: an AM punch on a midnight-crossing shift
                                ' is booked on the previous day, and a PM punch on a shift with
                                ' both times AM on the next day. Example: shift 22:00-06:00 with a
                                ' first punch at 05:50 on 2 Mar gives a row dated 1 Mar.
                                If strShiftID > 0 And mr > 0 Then
                                    drDailyNew = dtAttendanceregister.NewRow
                                    drDailyNew("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                    drDailyNew("EmployeeID") = lngEmployeeID
                                    If UCase(Strings.Right(Format(dtFromTime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(dtToTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(ETime, "hh:mm:ss tt"), 2)) = "AM" Then 'Record date should be Previous date in case of midnight shift
                                        drDailyNew("AttendanceDate") = Format(dtFromDate.AddDays(-1), "dd/MM/yyyy")
                                    ElseIf UCase(Strings.Right(Format(ETime, "hh:mm:ss tt"), 2)) = "AM" And (ETime.Hour >= 0 And ETime.Hour <= 4) And LicenseTPCRN = "1579421916" Then
                                        drDailyNew("AttendanceDate") = Format(dtFromDate.AddDays(-1), "dd/MM/yyyy")
                                    ElseIf UCase(Strings.Right(Format(dtFromTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(dtToTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(ETime, "hh:mm:ss tt"), 2)) = "PM" Then
                                        drDailyNew("AttendanceDate") = Format(dtFromDate.AddDays(1), "dd/MM/yyyy")
                                    Else
                                        drDailyNew("AttendanceDate") = Format(dtFromDate, "dd/MM/yyyy")
                                    End If
                                    drDailyNew("ShiftID") = strShiftID
                                    drDailyNew("RotationID") = mr
                                    drDailyNew("Branch") = strReportingBranchName
                                    ' Employee details come from dtEmployeeInfo with DBNull stored
                                    ' as empty text; Category is taken from the Class column.
                                    drDailyNew("Designation") = IIf(IsDBNull(dtEmployeeInfo.Select(StrEmpCode)(0).Item("Designation")) = True, "", dtEmployeeInfo.Select(StrEmpCode)(0).Item("Designation"))
                                    drDailyNew("Department") = IIf(IsDBNull(dtEmployeeInfo.Select(StrEmpCode)(0).Item("Department")) = True, "", dtEmployeeInfo.Select(StrEmpCode)(0).Item("Department"))
                                    drDailyNew("Category") = IIf(IsDBNull(dtEmployeeInfo.Select(StrEmpCode)(0).Item("Class")) = True, "", dtEmployeeInfo.Select(StrEmpCode)(0).Item("Class"))
                                    drDailyNew("ShiftName") = strShiftName1
                                    ' NightShift = 1 marks a shift running from a PM in-time to an
                                    ' AM out-time; the second carry-over check reads this flag on
                                    ' the previous day's row.
                                    If Strings.Right(Format(dtFromTime, "hh:mm:ss tt"), 2) = "PM" And Strings.Right(Format(dtToTime, "hh:mm:ss tt"), 2) = "AM" Then
                                        drDailyNew("NightShift") = 1
                                    Else
                                        drDailyNew("NightShift") = 0
                                    End If
                                    dtAttendanceregister.Rows.Add(drDailyNew)
                                End If
                            End If
                            Dim StrAtt As String
                            StrAtt = "ShiftID=" & strShiftID.ToString

                            Dim FinalInTime, FinalOUTTIME As Date
                            ' Punch dating uses the normal InTime and OutTime of whatever shift
                            ' StrShift points at, not the half-day times, and is re-read for every
                            ' punch. A missing shift-master row raises an error here and ends the
                            ' import through sdaerr.
                            FinalInTime = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("InTime")
                            FinalOUTTIME = dsShiftMaster.Tables(0).Select(StrShift)(0).Item("OutTime")

                            ' strAttStatus is the status of the last row that the selection
                            ' returns for the date this punch belongs to, found with the same
                            ' date-shifting rules as the day row; no row gives OUT. The row
                            ' written is the opposite, except that without the multiple-instance
                            ' setting an OUT is read as IN. Example, punches at 09:00, 13:00,
                            ' 14:00 and 18:00: IN, OUT, OUT, OUT with the setting off, and IN,
                            ' OUT, IN, OUT with it on.
                            Dim strAttStatus As String
                            If UCase(Strings.Right(Format(FinalInTime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(FinalOUTTIME, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(STime, "hh:mm:ss tt"), 2)) = "AM" Then
                                If dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate.AddDays(-1), "dd/MM/yyyy") & "'").Length > 0 Then
                                    strAttStatus = UCase(dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate.AddDays(-1), "dd/MM/yyyy") & "'")(dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate.AddDays(-1), "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                    If strAttStatus = "OUT" And blnUseMultipleInstanceAttRegister = False Then
                                        strAttStatus = "IN"
                                    End If
                                Else
                                    strAttStatus = "OUT"
                                End If
                            ElseIf UCase(Strings.Right(Format(STime, "hh:mm:ss tt"), 2)) = "AM" And (STime.Hour >= 0 And STime.Hour <= 4) And LicenseTPCRN = "1579421916" Then
                                If dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate.AddDays(-1), "dd/MM/yyyy") & "'").Length > 0 Then
                                    strAttStatus = UCase(dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate.AddDays(-1), "dd/MM/yyyy") & "'")(dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate.AddDays(-1), "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                    If strAttStatus = "OUT" And blnUseMultipleInstanceAttRegister = False Then
                                        strAttStatus = "IN"
                                    End If
                                Else
                                    strAttStatus = "OUT"
                                End If
                            ElseIf UCase(Strings.Right(Format(FinalInTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(FinalOUTTIME, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(STime, "hh:mm:ss tt"), 2)) = "PM" Then
                                If dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate.AddDays(1), "dd/MM/yyyy") & "'").Length > 0 Then
                                    strAttStatus = UCase(dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate.AddDays(1), "dd/MM/yyyy") & "'")(dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate.AddDays(1), "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                    If strAttStatus = "OUT" And blnUseMultipleInstanceAttRegister = False Then
                                        strAttStatus = "IN"
                                    End If
                                Else
                                    strAttStatus = "OUT"
                                End If
                            ElseIf dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate, "dd/MM/yyyy") & "'").Length > 0 Then
                                strAttStatus = UCase(dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate, "dd/MM/yyyy") & "'")(dtAttendanceregisterTemp.Select("EmployeeID=" & lngEmployeeID.ToString & " And AttendanceDate='" & Format(dtFromDate, "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                If strAttStatus = "OUT" And blnUseMultipleInstanceAttRegister = False Then
                                    strAttStatus = "IN"
                                End If
                            Else
                                strAttStatus = "OUT"
                            End If
                            ' A status of OUT writes an IN, and any other value writes an OUT;
                            ' both are written only when a rotation and a shift are known.
                            If strAttStatus = "OUT" Then
                                If strShiftID > 0 And mr > 0 Then
                                    drDailyNew = dtAttendanceregisterTemp.NewRow
                                    drDailyNew("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                    drDailyNew("EmployeeID") = lngEmployeeID
                                    ' IN rows are dated like the status lookup, except that the
                                    ' license-specific early-morning rule is not applied to them.
                                    If UCase(Strings.Right(Format(FinalInTime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(FinalOUTTIME, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(STime, "hh:mm:ss tt"), 2)) = "AM" Then ''Check if the last IN was PM and Now last OUT is AM Means that last IN is next day Date
                                        drDailyNew("AttendanceDate") = Format(dtFromDate.AddDays(-1), "dd/MM/yyyy")
                                    ElseIf UCase(Strings.Right(Format(FinalInTime, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(FinalOUTTIME, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(STime, "hh:mm:ss tt"), 2)) = "PM" Then
                                        drDailyNew("AttendanceDate") = Format(dtFromDate.AddDays(1), "dd/MM/yyyy")
                                    Else
                                        drDailyNew("AttendanceDate") = Format(dtFromDate, "dd/MM/yyyy")
                                    End If
                                    drDailyNew("AttendanceStatus") = "IN"
                                    ' AttendanceTime keeps the full punch value from the machine
                                    ' data, while AttendanceDate is set from the booked day as
                                    ' dd/MM/yyyy text.
                                    drDailyNew("AttendanceTime") = STime
                                    drDailyNew("ReasonIfAny") = ""
                                    dtAttendanceregisterTemp.Rows.Add(drDailyNew)
                                End If
                            Else
                                If strShiftID > 0 And mr > 0 Then
                                    drDailyNew = dtAttendanceregisterTemp.NewRow
                                    drDailyNew("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                    drDailyNew("EmployeeID") = lngEmployeeID
                                    ' OUT rows move to the previous day for an AM punch on a
                                    ' midnight-crossing shift or under the license-specific
                                    ' early-morning rule, and never to the next day.
                                    If UCase(Strings.Right(Format(FinalInTime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(FinalOUTTIME, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(STime, "hh:mm:ss tt"), 2)) = "AM" Then ''Check if the last IN was PM and Now last OUT is AM Means that last IN is next day Date
                                        drDailyNew("AttendanceDate") = Format(dtFromDate.AddDays(-1), "dd/MM/yyyy")
                                    ElseIf UCase(Strings.Right(Format(STime, "hh:mm:ss tt"), 2)) = "AM" And (STime.Hour >= 0 And STime.Hour <= 4) And LicenseTPCRN = "1579421916" Then
                                        drDailyNew("AttendanceDate") = Format(dtFromDate.AddDays(-1), "dd/MM/yyyy")
                                    Else
                                        drDailyNew("AttendanceDate") = Format(dtFromDate, "dd/MM/yyyy")
                                    End If
                                    drDailyNew("AttendanceStatus") = "OUT"
                                    drDailyNew("AttendanceTime") = STime
                                    drDailyNew("ReasonIfAny") = ""
                                    dtAttendanceregisterTemp.Rows.Add(drDailyNew)
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next
        ' Only employees with at least one matched punch are in ConStr, so stored rows of other
        ' employees in the range are left alone. With no matched employee nothing is deleted or
        ' saved, and the success message is not shown.
        If ConStr <> "" Then
            ' Both DELETEs remove the stored rows of the processed employees for the range. The
            ' text dates are matched with style 103, as in the load query; the organisation number
            ' and the ID list are spliced into the text, and the two dates are parameters.
            StrSql = "Delete From [Daily Attendance] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And Convert(datetime,AttendanceDate,103)>= convert(datetime,@FromDate ,103) " & _
                " And Convert(datetime,AttendanceDate,103)<= convert(datetime,@ToDate,103) And EmployeeID In (" & ConStr & ")"
            StrSql = StrSql & vbNewLine & "Delete From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And Convert(datetime,AttendanceDate,103)>= convert(datetime,@FromDate,103)" & _
               " And   Convert(datetime,AttendanceDate,103)<= convert(datetime,@ToDate,103) And EmployeeID In (" & ConStr & ")"
            ' BeginTransaction needs cnTpForms to be open; this one transaction carries the DELETE
            ' and both adapter updates.
            trnSave = cnTpForms.BeginTransaction()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms, trnSave)
            sqlCmdTPForms.Parameters.AddWithValue("@FromDate", mskFromDate.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@ToDate", mskToDate.Text)
            sqlCmdTPForms.CommandTimeout = 0
            ' The delete and the two Updates run in one transaction. If an Update fails after
            ' this, sdaerr rolls it back, so the period's stored rows are kept.
            ' CommandTimeout 0 means the command never times out.
            sqlCmdTPForms.ExecuteNonQuery()

            ' Each adapter's SelectCommand is enlisted in trnSave before its builder is created.
            ' The builder works through SelectCommand, and SqlClient rejects commands on a
            ' connection with a pending local transaction unless they carry it. All rows in both
            ' tables are in the Added state after the earlier Clear calls, so each Update only
            ' inserts; day rows go in first, then punch rows.
            Dim sqlcmdbldREG As New SqlClient.SqlCommandBuilder
            adEmpDailyAttendance.SelectCommand.Transaction = trnSave
            sqlcmdbldREG = New SqlClient.SqlCommandBuilder(adEmpDailyAttendance)
            adEmpDailyAttendance.Update(dsEmpDailyAttendance, "EmpDailyAttendance")
            adDailyAttendance.SelectCommand.Transaction = trnSave
            sqlcmdbldREG = New SqlClient.SqlCommandBuilder(adDailyAttendance)
            adDailyAttendance.Update(dsDailyAttendance, "DailyAttendance")
            ' The success message appears only after Commit returns; an error before that goes to
            ' sdaerr instead.
            trnSave.Commit()
            MsgBox("Attendance Details for the Period from " & mskFromDate.Text & " to " & mskToDate.Text & " imported successfully." & vbNewLine & "Check Attendance Register from TaxPro -> Attendance -> Attendance Register Menu.", MsgBoxStyle.Information)
        Else
            MsgBox("No Attendance Details were imported for the Period from " & mskFromDate.Text & " to " & mskToDate.Text & ".", MsgBoxStyle.Information)
        End If
' Shared exit for both paths: it clears the form-level SQL text and command and restores the
' cursor set at the start.
sdaexit:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Me.Cursor = Cursors.Default
        Exit Sub
sdaerr:
        ' Rollback runs only for a begun transaction that is still attached to a connection. After
        ' Commit or Rollback its Connection is Nothing, so an error raised after committing does
        ' not try to roll back.
        If trnSave IsNot Nothing AndAlso trnSave.Connection IsNot Nothing Then trnSave.Rollback()
        ' Err.Description is logged under the method name, then Resume sdaexit clears the error
        ' and leaves through the normal exit path.
        Errors.LogError(Err.Description, "SaveDailyAttendance", True) : Resume sdaexit
    End Sub
End Class
