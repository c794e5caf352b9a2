' Turns raw punch records for a date range into per-day shift records and IN/OUT rows, then
' replaces the stored rows for that range in one transaction. AutoSaveAttendance reads punches
' from the temporary machine table and each employee's shift assignments. It maps every punch code
' to an EmployeeID through dtEmployeeInfo, works out the shift in force on each punch date from
' the rotation rules, and fills the form's shared EmpDailyAttendance and DailyAttendance tables in
' memory. Only after every employee is processed does it delete the old rows, push the new ones
' through the form's adapters and record the last download for the device shown in the log grid.
' Errors roll the transaction back and are logged rather than thrown.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Threading
Imports FarPoint.Win.Spread
Imports Microsoft.Office.Interop

Partial Public Class frmTimeTrackInterface
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both arguments are day-first date strings: SQL reads them with convert style 103, and the
    ''' second delete also parses them with DateValue. A Nothing argument is sent to SQL as an empty
    ''' string. The method works on form state that must already be loaded: the open cnTpForms
    ''' connection, dtEmployeeInfo, dsShiftMaster, the two attendance datasets with their adapters,
    ''' and the last filled row of sprLog_Sheet1.
    ''' </summary>
    Public Sub AutoSaveAttendance(ByVal strFromDate As String, ByVal strToDate As String)
        ' Any runtime error from here on jumps to L2, which rolls back only if a transaction has
        ' been started.
        On Error GoTo L2

        Dim strOrgName, strOrgAddress, strLiAuthNo, strLiValidUpto, strLiIssuedTo As String
        Dim adFromGateTimeTrackInterface, adLogDetailsFormGateTimeTrack As SqlDataAdapter
        Dim adFromSkyTrack As SqlDataAdapter
        Dim adFromElatec As New SqlDataAdapter
        Dim adShiftDetails As New SqlDataAdapter
        Dim adFromEssl, adFromEssl7000, adFromFact, adFromRealTrack, adFromSanctum As SqlDataAdapter
        Dim dsFromGateTimeTrackInterface, dsLogDetailsFromGateTimeTrack As DataSet
        Dim dsFromSkyTrack As DataSet
        Dim dsFromElatec As New DataSet
        Dim dsShiftDetails As New DataSet
        Dim dsFromEssl, dsFromEssl7000, dsFromFact, dsFromRealTrack, dsFromSanctum As DataSet
        Dim dtConsolidateFromAttendance, dtConsolidateDailyAttendance, dtDailyAttendance, dtFromAttendance As New DataTable
        Dim dtShiftDetails, dtLogDetailsFromGateTime As DataTable
        Dim strMsg, strMsgShiftChanged As String
        Dim indFromRecords, indEmpRecords, indLogDetailsRecords, indConsolidateFromAttendance, indNxtRecToCompare, intRowCount As Integer
        Dim lngEmployeeCode As Long
        Dim datLogDate, datLogTime, datDailyLogDate As Date
        Dim strShiftFilter, strEmployeeIDs, strEmployeeFilter As String
        Dim datCurrFromDate, datCurrToDate As Date
        Dim datPrevFromDate, datPrevToDate As Date
        Dim dr As DataRow
        Dim blnDeviceTypeOtherThanBIOMETRIC As Boolean
        Dim datFromDate, datToDate, datShiftInTime, datShiftOutTime, datSHalfDayInTime, datSHalfDayOutTime, datMiddleDate As Date
        Dim intNoOfShift, intCurrentShift, intRotationGap, intShiftID As Integer
        Dim strBranch, strDesignation, strDepartment, strCategory, strAttendanceStatus, strShiftName, strShiftCode, strShiftFilter1 As String
        Dim datShiftLogTime, datShiftOutMaxTime As Date
        Dim intLogDetailsRecords As Integer
        Dim intPrevShiftID As Integer
        Dim strPrevBranch As String
        Dim blnShiftChanged As Boolean
        Dim strLunchTimeFrom, strLunchTimeTo As String
        Dim datLunchTimeFrom, datLunchTimeTo As Date
        Dim blnSameDayPunchMultipleTimes As Boolean
        Dim blnExcludeLunchTimeFromDailyAttendance As Boolean
        Dim blnUseMultipleInstanceAttendanceRegister As Boolean

        Dim intDeviceId As Integer
        Dim strDevicename As String

        Dim strClock1DeviceName, strClock2DeviceName, strClock3DeviceName, strClock4DeviceName, strClock5DeviceName, strClock6DeviceName As String
        Dim intDeviceId1, intDeviceId2, intDeviceId3, intDeviceId4, intDeviceId5, intDeviceId6 As Integer
        Dim strInFilter, strOutFilter As String
        Dim strTimeTrackDatabaseServerInstanceName, strTimeTrackDatabaseName As String

        Dim dtLastAttendanceDownloadDate As Date
        Dim dsFromHikVision As DataSet
        Dim dsFromEtimeToolIpClassTxt, dsFromEtimeToolPullMdbFile, TempdsFromEtimeToolPullMdbFile, dsFromEtimeToolPullMySql As DataSet
        Dim adFromEtimeTool, adEtimeToolPullMySql, TempAdEtimeToolPullMySql As OleDbDataAdapter
        Dim strFromDateFormat As String
        Dim dsFromGATEWAYConnect, dsFromMantraConnect, dsMantraIrisAttendanceMntFiles As DataSet
        Dim adFromGATEWAYConnect, adFromMantraConnect, adMantraIrisAttendanceMntFiles As SqlDataAdapter
        Dim adFromTimeWatch As SqlDataAdapter
        Dim dsFromTimeWatch As DataSet
        Dim datTempLogDate As Date
        Dim strShiftStartingTime As String
        ' Starts as Nothing so the error handler can tell whether BeginTransaction has run yet.
        Dim trnAutoSave As SqlTransaction = Nothing

        ' Both settings are read once, so the whole run uses the values in force when it started.
        blnExcludeLunchTimeFromDailyAttendance = blnExcludeBreakTimeFromDailyAttendance

        blnUseMultipleInstanceAttendanceRegister = TPFormMain.blnUseMultipleInstanceAttendanceRegister

        ' Distinct drops punch rows that are identical in every column, so a punch imported twice
        ' is counted once. The Order By returns each employee's punches in date and time order.
        StrSql = "Select Distinct * From [Temp Attendance Machine Data] Where " & _
        "convert(datetime,AttendanceDate,103) >= Convert(datetime,@FromDate,103) And " & _
        "Convert(datetime,AttendanceDate,103) <= Convert(datetime,@ToDate,103) " & _
        "Order By EmployeeCode,AttendanceDate,AttendanceTime"

        adFromElatec = New SqlDataAdapter(StrSql, cnTpForms)
        adFromElatec.SelectCommand.Parameters.AddWithValue("@FromDate", If(strFromDate, ""))
        adFromElatec.SelectCommand.Parameters.AddWithValue("@ToDate", If(strToDate, ""))
        ' Table 0 of dsFromElatec is the punch source for everything below, and punches moved to
        ' the previous night are deleted from it.
        adFromElatec.Fill(dsFromElatec, "Attendance")

        ' Points at the form's shared EmpDailyAttendance table, replacing the empty table made in
        ' the declaration. Clear removes rows outright instead of marking them deleted, so the
        ' adapter update at the end generates no DELETE for them and inserts only the per-day rows
        ' built in this run; the explicit SQL delete removes the old rows.
        dtFromAttendance = dsEmpDailyAttendance.Tables("EmpDailyAttendance")
        dtFromAttendance.Clear()

        dtDailyAttendance = dsDailyAttendance.Tables("DailyAttendance")

        ' Each assignment row in EmployeeShiftDetails is joined to every RotationDetails row of
        ' its rotation, so a rotation with three shifts yields three rows per assignment, ordered
        ' by SrNo. The rotation code below indexes into a date-descending selection of these rows
        ' with CurrentShift - 1 to pick a detail row. Only assignments starting on or before the
        ' end date are loaded, and rotations with no NoOfShift are left out.
        StrSql = "Select EmployeeID,RotationID As EmployeeRotationID,RDate,CurrentShift,C.* From [EmployeeShiftDetails] " & _
        " INNER JOIN (select RotationType,NoOfShift,RotationPeriod,B.* From [RotationMaster] INNER JOIN " & _
        " (Select RotationID As RotationDetailsRotationID,Branch,ShiftID,FomDate,ToDate,SrNo From [RotationDetails] " & _
        " Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " ) B " & _
        " On RotationID=B.RotationDetailsRotationID) C On " & _
        " RotationID=C.RotationDetailsRotationID Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And convert(datetime,RDate, 103) <=" & _
        " Convert(datetime,@ToDate,103)  " & _
        " And NoOfShift Is Not Null Order By EmployeeID,RDate,SrNo"
        adShiftDetails = New SqlDataAdapter(StrSql, cnTpForms)
        adShiftDetails.SelectCommand.Parameters.AddWithValue("@ToDate", If(strToDate, ""))
        adShiftDetails.Fill(dsShiftDetails, "ShiftDetails")

        ' Distinct employee codes drive the outer loop and distinct code-and-date pairs drive the
        ' inner one, so each employee is handled once per day that has punches.
        dtConsolidateFromAttendance = dsFromElatec.Tables(0).DefaultView.ToTable(True, "EmployeeCode")
        dtConsolidateDailyAttendance = dsFromElatec.Tables(0).DefaultView.ToTable(True, "EmployeeCode", "AttendanceDate")

        ' Cleared for the same reason as dtFromAttendance: only rows added below reach the
        ' database.
        dtDailyAttendance.Rows.Clear()

        For indFromRecords = 0 To dtConsolidateFromAttendance.Rows.Count - 1
            ' The punch code is matched against EmpID or EmployeeAttendanceID depending on the
            ' setting; a code with no matching employee is skipped entirely and adds nothing to
            ' the delete list.
            If blnUseEmployeeIDAsExternalAttendanceSystemID = True Then
                strEmployeeFilter = "EmpID='" + dtConsolidateFromAttendance.Rows(indFromRecords).Item(0) + "'"
            Else
                strEmployeeFilter = "EmployeeAttendanceID='" + dtConsolidateFromAttendance.Rows(indFromRecords).Item(0) + "'"
            End If

            If dtEmployeeInfo.Select(strEmployeeFilter).Length > 0 Then

                ' When several employees match the filter, the first one's EmployeeID is used.
                lngEmployeeCode = dtEmployeeInfo.Select(strEmployeeFilter)(0)("EmployeeID")

                ' Builds the comma list used in the IN clauses of the final deletes, so old rows
                ' are removed only for employees that had punches in this import.
                If strEmployeeIDs = "" Then
                    strEmployeeIDs = lngEmployeeCode.ToString
                Else
                    strEmployeeIDs = strEmployeeIDs & "," & lngEmployeeCode.ToString
                End If

                ' One pass per punch date of this employee, earliest first; the order matters
                ' because the previous-day checks look at rows already written for earlier dates
                ' in this run.
                For indEmpRecords = 0 To dtConsolidateDailyAttendance.Select("EmployeeCode='" + dtConsolidateFromAttendance.Rows(indFromRecords).Item(0) + "'", "AttendanceDate ASC").Length - 1

                    datLogDate = dtConsolidateDailyAttendance.Select("EmployeeCode='" + dtConsolidateFromAttendance.Rows(indFromRecords).Item(0) + "'", "AttendanceDate ASC")(indEmpRecords).Item("AttendanceDate")
                    ' Reset for each date: if no assignment applies, intShiftID and intRotationGap
                    ' stay 0 and the While below is skipped, so the date produces no rows.
                    intShiftID = 0
                    intRotationGap = 0
                    strBranch = ""
                    strLunchTimeFrom = ""
                    datLogTime = Nothing
                    strLunchTimeTo = ""

                    ' Selects every assignment row dated on or before the punch date, latest
                    ' first; row 0 belongs to the assignment in force, and intRotationGap takes
                    ' its EmployeeRotationID.
                    If dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC").Length > 0 Then

                        intRotationGap = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "Rdate DESC")(0)("EmployeeRotationID")

                        ' Rotations with more than one shift pick a shift by rule; a single-shift
                        ' rotation falls to the Else branch and uses row 0 directly.
                        If dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("NoOfShift") > 1 Then

                            ' RotationType 1 cycles through the shifts on a fixed period chosen by
                            ' RotationPeriod: 0 by weeks, 1 by half-months, 2 by months, 3 by
                            ' ten-day blocks. RotationType 2 uses explicit date ranges instead.
                            If dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RotationType") = 1 Then
                                If dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RotationPeriod") = 0 Then

                                    ' Moves the punch date back to the start of its week, where
                                    ' intWeekstartFrom is the DayOfWeek number the week starts on.
                                    ' With intWeekstartFrom = 1, a Wednesday (3) moves back 2 days
                                    ' to Monday; a Sunday (0) would move forward 1 day, past the
                                    ' log date, so the next If takes off 7 days to reach the
                                    ' previous Monday.
                                    datToDate = datLogDate.AddDays(-datLogDate.DayOfWeek + intWeekstartFrom)

                                    If datToDate > datLogDate Then
                                        datToDate = datToDate.AddDays(-7)
                                    End If

                                    intNoOfShift = Val(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("NoOfShift"))

                                    datFromDate = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RDate")

                                    ' The assignment's RDate is moved to the start of its own week
                                    ' the same way, so both ends of the count fall on week starts
                                    ' and their difference is a multiple of 7.
                                    datCurrFromDate = datFromDate.AddDays(-datFromDate.DayOfWeek + intWeekstartFrom)

                                    If datCurrFromDate > datFromDate Then
                                        datCurrFromDate = datCurrFromDate.AddDays(-7)
                                    End If

                                    ' The count starts from the latest row's CurrentShift at
                                    ' RDate's week and advances one shift per step.
                                    intCurrentShift = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("CurrentShift")

                                    ' Step i tests whether the log week lies a whole number of
                                    ' cycles (NoOfShift weeks) after RDate's week plus i weeks.
                                    ' With 3 shifts and the log week 14 days after RDate's week,
                                    ' step 0 gives 14 mod 21 = 14, step 1 gives 7 and step 2 gives
                                    ' 0. CurrentShift is therefore advanced twice, wrapping from
                                    ' NoOfShift back to 1, before its row is picked.
                                    For indNxtRecToCompare = 0 To intNoOfShift - 1
                                        If (DateDiff(DateInterval.Day, datCurrFromDate.AddDays(7 * indNxtRecToCompare), datToDate) Mod (intNoOfShift * 7)) = 0 Then
                                            ' The shift is read from position CurrentShift - 1 of
                                            ' the same descending selection, not from row 0.
                                            intShiftID = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("ShiftID")
                                            strBranch = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("Branch")
                                            Exit For
                                        Else
                                            If intCurrentShift = intNoOfShift Then
                                                intCurrentShift = 1
                                            Else
                                                intCurrentShift = intCurrentShift + 1
                                            End If
                                        End If
                                    Next

                                ElseIf dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RotationPeriod") = 1 Then

                                    datLogTime = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RDate")

                                    intNoOfShift = Val(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("NoOfShift"))

                                    ' Half-month blocks. Days 1–15 snap to the 1st and later days
                                    ' snap to the 16th; for example, day 20 becomes the 16th.
                                    ' Datlogtime holds RDate here and is overwritten per punch
                                    ' later.
                                    If datLogTime.Day >= 16 Then
                                        datFromDate = datLogTime.AddDays(-(datLogTime.Day - 16))
                                    Else
                                        datFromDate = datLogTime.AddDays(-(datLogTime.Day - 1))
                                    End If

                                    If datLogDate.Day >= 16 Then
                                        datToDate = datLogDate.AddDays(-(datLogDate.Day - 16))
                                    Else
                                        datToDate = datLogDate.AddDays(-(datLogDate.Day - 1))
                                    End If

                                    intCurrentShift = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("CurrentShift")

                                    indNxtRecToCompare = 0

                                    datCurrFromDate = datFromDate
                                    ' With 2 shifts, RDate on the 5th snaps to the 1st and a punch
                                    ' on the 20th of the same month snaps to the 16th. The first
                                    ' test has a difference of 15: 15 mod 30 = 15, and 30 - 15 =
                                    ' 15 is not below 15. The loop therefore moves to the 16th and
                                    ' advances the shift, and the second test, with a difference
                                    ' of 0, picks it.
                                    While indNxtRecToCompare < intNoOfShift
                                        If datCurrFromDate.Day = 1 Then
                                            ' Calendar half-months run 13 to 16 days, so the
                                            ' difference rarely lands on an exact multiple of
                                            ' NoOfShift * 15. The first clause also accepts a
                                            ' remainder less than 15 days short of a full cycle:
                                            ' with 2 shifts, 1st to 1st across a 28-day month
                                            ' gives 28 mod 30 = 28, and 30 - 28 = 2 matches.
                                            If (((intNoOfShift * 15) - (DateDiff(DateInterval.Day, datCurrFromDate, datToDate) Mod (intNoOfShift * 15))) < 15) Or (Format(datCurrFromDate, "dd/MM/yyyy") = Format(datToDate, "dd/MM/yyyy")) Or (DateDiff(DateInterval.Day, datCurrFromDate, datToDate) Mod (intNoOfShift * 15)) = 0 Then
                                                intShiftID = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("ShiftID")
                                                strBranch = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("Branch")
                                                Exit While
                                            Else
                                                ' A block starting on the 1st steps forward 15 days
                                                ' to the 16th of the same month.
                                                datCurrFromDate = datCurrFromDate.AddDays(15)
                                                If intCurrentShift = intNoOfShift Then
                                                    intCurrentShift = 1
                                                Else
                                                    intCurrentShift = intCurrentShift + 1
                                                End If
                                                indNxtRecToCompare = indNxtRecToCompare + 1
                                            End If
                                        Else
                                            If (((intNoOfShift * 15) - (DateDiff(DateInterval.Day, datCurrFromDate, datToDate) Mod (intNoOfShift * 15))) < 15) Or (Format(datCurrFromDate, "dd/MM/yyyy") = Format(datToDate, "dd/MM/yyyy")) Or (DateDiff(DateInterval.Day, datCurrFromDate, datToDate) Mod (intNoOfShift * 15)) = 0 Then
                                                intShiftID = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("ShiftID")
                                                strBranch = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("Branch")
                                                Exit While
                                            Else
                                                ' A block starting on the 16th steps to the 1st of
                                                ' the next month: AddMonths(1) keeps day 16, and
                                                ' subtracting Day - 1 days brings it back to the
                                                ' 1st.
                                                datCurrFromDate = datCurrFromDate.AddMonths(1).AddDays(-datCurrFromDate.Day + 1)
                                                If intCurrentShift = intNoOfShift Then
                                                    intCurrentShift = 1
                                                Else
                                                    intCurrentShift = intCurrentShift + 1
                                                End If
                                                indNxtRecToCompare = indNxtRecToCompare + 1
                                            End If
                                        End If
                                    End While

                                ElseIf dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RotationPeriod") = 2 Then

                                    ' In the monthly rotation both ends are reduced to the first
                                    ' of their month, so only the number of months between them
                                    ' matters.
                                    datFromDate = datLogDate.AddDays(-datLogDate.Day + 1)

                                    intNoOfShift = Val(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("NoOfShift"))

                                    datCurrFromDate = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RDate")

                                    ' A missing CurrentShift starts the cycle at shift 1; this is
                                    ' the only branch that allows for a null there.
                                    intCurrentShift = IIf(IsDBNull(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("CurrentShift")), 1, dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("CurrentShift"))

                                    indNxtRecToCompare = 0

                                    datCurrToDate = datCurrFromDate.AddDays(-datCurrFromDate.Day + 1)

                                    While indNxtRecToCompare < intNoOfShift
                                        ' With 3 shifts and the punch four months after RDate's
                                        ' month, step 0 counts 4 months and 4 mod 3 = 1; step 1
                                        ' counts 3 and 3 mod 3 = 0, so the shift after
                                        ' CurrentShift is chosen. DateDiff by month counts month
                                        ' boundaries crossed, not elapsed days.
                                        If (DateDiff(DateInterval.Month, datCurrToDate.AddMonths(1 * indNxtRecToCompare), datFromDate) Mod (intNoOfShift * 1)) = 0 Then
                                            intShiftID = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("ShiftID")
                                            strBranch = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("Branch")
                                            Exit While
                                        Else
                                            If intCurrentShift = intNoOfShift Then
                                                intCurrentShift = 1
                                            Else
                                                intCurrentShift = intCurrentShift + 1
                                            End If
                                            indNxtRecToCompare = indNxtRecToCompare + 1
                                        End If
                                    End While

                                ElseIf dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RotationPeriod") = 3 Then

                                    datLogTime = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RDate")

                                    intNoOfShift = Val(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("NoOfShift"))

                                    ' Ten-day blocks. Days 1–10 snap to the 1st, 11–20 to the
                                    ' 11th, and 21 onward to the 21st. Steps then follow the same
                                    ' pattern as the half-month case, using 10-day blocks.
                                    If datLogTime.Day >= 11 And datLogTime.Day < 21 Then
                                        datFromDate = datLogTime.AddDays(-(datLogTime.Day - 11))
                                    ElseIf datLogTime.Day >= 21 Then
                                        datFromDate = datLogTime.AddDays(-(datLogTime.Day - 21))
                                    Else
                                        datFromDate = datLogTime.AddDays(-(datLogTime.Day - 1))
                                    End If

                                    If datLogDate.Day >= 11 And datLogDate.Day < 21 Then
                                        datToDate = datLogDate.AddDays(-(datLogDate.Day - 11))
                                    ElseIf datLogDate.Day >= 21 Then
                                        datToDate = datLogDate.AddDays(-(datLogDate.Day - 21))
                                    Else
                                        datToDate = datLogDate.AddDays(-(datLogDate.Day - 1))
                                    End If

                                    intCurrentShift = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("CurrentShift")

                                    indNxtRecToCompare = 0

                                    datCurrFromDate = datFromDate
                                    ' With 3 shifts, RDate on the 5th snaps to the 1st and a punch
                                    ' on the 25th snaps to the 21st. From the 1st the difference
                                    ' is 20, and 30 - 20 = 10 is not below 10, so the loop steps
                                    ' to the 11th. There a difference of 10 fails the same way, so
                                    ' it steps to the 21st, where the difference of 0 matches. The
                                    ' shift two places after CurrentShift is used.
                                    While indNxtRecToCompare < intNoOfShift
                                        If datCurrFromDate.Day = 1 Or datCurrFromDate.Day = 11 Then
                                            ' The last block of a month runs from the 21st to
                                            ' month end, 8 to 11 days, so, as in the half-month
                                            ' case, a remainder less than 10 days short of a full
                                            ' cycle is accepted too.
                                            If (((intNoOfShift * 10) - (DateDiff(DateInterval.Day, datCurrFromDate, datToDate) Mod (intNoOfShift * 10))) < 10) Or (Format(datCurrFromDate, "dd/MM/yyyy") = Format(datToDate, "dd/MM/yyyy")) Or (DateDiff(DateInterval.Day, datCurrFromDate, datToDate) Mod (intNoOfShift * 10)) = 0 Then
                                                intShiftID = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("ShiftID")
                                                strBranch = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("Branch")
                                                Exit While
                                            Else
                                                datCurrFromDate = datCurrFromDate.AddDays(10)
                                                If intCurrentShift = intNoOfShift Then
                                                    intCurrentShift = 1
                                                Else
                                                    intCurrentShift = intCurrentShift + 1
                                                End If
                                                indNxtRecToCompare = indNxtRecToCompare + 1
                                            End If
                                        Else
                                            If (((intNoOfShift * 10) - (DateDiff(DateInterval.Day, datCurrFromDate, datToDate) Mod (intNoOfShift * 10))) < 10) Or (Format(datCurrFromDate, "dd/MM/yyyy") = Format(datToDate, "dd/MM/yyyy")) Or (DateDiff(DateInterval.Day, datCurrFromDate, datToDate) Mod (intNoOfShift * 10)) = 0 Then
                                                intShiftID = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("ShiftID")
                                                strBranch = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intCurrentShift - 1)("Branch")
                                                Exit While
                                            Else
                                                ' From the 21st the next block starts on the 1st of
                                                ' the following month, computed as in the half-month
                                                ' branch.
                                                datCurrFromDate = datCurrFromDate.AddMonths(1).AddDays(-datCurrFromDate.Day + 1)
                                                If intCurrentShift = intNoOfShift Then
                                                    intCurrentShift = 1
                                                Else
                                                    intCurrentShift = intCurrentShift + 1
                                                End If
                                                indNxtRecToCompare = indNxtRecToCompare + 1
                                            End If
                                        End If
                                    End While

                                End If

                            ElseIf dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("RotationType") = 2 Then
                                ' The date-range rotation walks the assignment rows latest first
                                ' and takes the first whose FomDate-to-ToDate range contains the
                                ' punch date. An empty ToDate leaves the range open up to the
                                ' punch date. Formatting through dd/MM/yyyy and back drops the
                                ' time part, so the comparison is by day. If no range contains the
                                ' date, intShiftID stays 0 and the date yields no rows.
                                For intRowCount = 0 To dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC").Length - 1
                                    datCurrFromDate = CDate(Format(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intRowCount)("FomDate"), "dd/MM/yyyy"))
                                    If IsDBNull(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intRowCount)("ToDate")) Then
                                        datCurrToDate = CDate(Format(datLogDate, "dd/MM/yyyy"))
                                    Else
                                        datCurrToDate = CDate(Format(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intRowCount)("ToDate"), "dd/MM/yyyy"))
                                    End If
                                    ' This overwrites datLogDate itself with its date part, and
                                    ' that value feeds every filter for the rest of this date's
                                    ' processing.
                                    datLogDate = CDate(Format(datLogDate, "dd/MM/yyyy"))
                                    If datLogDate >= datCurrFromDate And datLogDate <= datCurrToDate Then
                                        intShiftID = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intRowCount)("ShiftID")
                                        strBranch = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(intRowCount)("Branch")
                                        Exit For
                                    End If
                                Next
                            End If

                        Else
                            ' With one shift in the rotation, the latest assignment row gives the
                            ' shift, branch and rotation ID directly.
                            intShiftID = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("ShiftID")
                            strBranch = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("Branch")
                            intRotationGap = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "'", "RDate DESC")(0)("EmployeeRotationID")
                        End If
                    End If

                    ' The body runs once, ending at Exit While, unless a punch is moved to the
                    ' previous night; then Continue While restarts from the first remaining punch.
                    ' The loop is skipped when no shift or rotation was found.
                    While intRotationGap > 0 And intShiftID > 0
                        strShiftFilter = "BranchName='" & strBranch & "' And ShiftID=" & intShiftID.ToString & ""

                        ' Punches for this employee and date, in time order. The For bound is
                        ' fixed when the loop starts, so removing a punch restarts the whole While
                        ' instead of carrying on with the old count.
                        For intLogDetailsRecords = 0 To dsFromElatec.Tables(0).Select("EmployeeCode='" + dtConsolidateFromAttendance.Rows(indFromRecords).Item(0) + "' And AttendanceDate='" + datLogDate + "'", "AttendanceTime ASC").Length - 1
                            datLogTime = dsFromElatec.Tables(0).Select("EmployeeCode='" + dtConsolidateFromAttendance.Rows(indFromRecords).Item(0) + "' And AttendanceDate='" + datLogDate + "'", "AttendanceTime ASC")(intLogDetailsRecords).Item("AttendanceTime")

                            ' Only the first punch of the day fixes the shift, checks for an
                            ' overnight carry-over and writes the day's EmpDailyAttendance row;
                            ' later punches only add IN/OUT rows.
                            If intLogDetailsRecords = 0 Then
                                datShiftLogTime = dsFromElatec.Tables(0).Select("EmployeeCode='" + dtConsolidateFromAttendance.Rows(indFromRecords).Item(0) + "' And AttendanceDate='" + datLogDate + "'", "AttendanceTime ASC")(intLogDetailsRecords).Item("AttendanceTime")
                                ' If the assigned shift is not in dsShiftMaster for this branch,
                                ' the carry-over and fit checks are skipped, but the day row is
                                ' still written.
                                If dsShiftMaster.Tables(0).Select(strShiftFilter).Length > 0 Then
                                    ' When the shift's HalfDay matches the weekday name of the
                                    ' punch, ignoring case, the half-day in and out times replace
                                    ' the normal ones; lunch times are read in both cases.
                                    If UCase(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("HalfDay")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("HalfDay"))) = UCase(Format(datShiftLogTime, "dddd")) Then
                                        datSHalfDayInTime = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("HalfDayIn")
                                        datSHalfDayOutTime = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("HalfDayOUT")
                                        strLunchTimeFrom = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeFrom"))
                                        strLunchTimeTo = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeTo"))
                                    Else
                                        datSHalfDayInTime = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("InTime")
                                        datSHalfDayOutTime = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("OutTime")
                                        strLunchTimeFrom = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeFrom"))
                                        strLunchTimeTo = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeTo"))
                                    End If
                                    blnShiftChanged = False
                                    ' For a carry-over, the employee must already have a per-day
                                    ' row for an earlier date in this run, and no OUT row may
                                    ' exist yet for the previous calendar day. The latest such
                                    ' earlier row is then taken, and it must be for exactly the
                                    ' previous day.
                                    If dtFromAttendance.Select("EmployeeID=" & lngEmployeeCode.ToString & " And AttendanceDate<'" & Format(datShiftLogTime, "dd/MM/yyyy") & "'", "AttendanceDate ASC").Length > 0 And dtDailyAttendance.Select("EmployeeID=" & lngEmployeeCode.ToString & " And AttendanceDate='" & DateValue(Format(datShiftLogTime.AddDays(-1), "dd/MM/yyyy").ToString()) & "' And Attendancestatus='OUT'").Length = 0 Then
                                        datPrevFromDate = dtFromAttendance.Select("EmployeeID=" & lngEmployeeCode.ToString & " And AttendanceDate<'" & Format(datShiftLogTime, "dd/MM/yyyy") & "'", "AttendanceDate ASC")(dtFromAttendance.Select("EmployeeID=" & lngEmployeeCode.ToString & " And AttendanceDate<'" & Format(datShiftLogTime, "dd/MM/yyyy") & "'", "AttendanceDate ASC").Length - 1)("AttendanceDate")
                                        If Format(datPrevFromDate, "dd/MM/yyyy") = Format(datShiftLogTime.AddDays(-1), "dd/MM/yyyy") Then
                                            strShiftFilter1 = "EmployeeID=" & lngEmployeeCode.ToString & " And AttendanceDate='" & datPrevFromDate & "'"
                                            If dtFromAttendance.Select(strShiftFilter1).Length > 0 Then
                                                intPrevShiftID = IIf(IsDBNull(dtFromAttendance.Select(strShiftFilter1)(0)("ShiftID")), 0, dtFromAttendance.Select(strShiftFilter1)(0)("ShiftID"))
                                                strPrevBranch = IIf(IsDBNull(dtFromAttendance.Select(strShiftFilter1)(0)("Branch")), 0, dtFromAttendance.Select(strShiftFilter1)(0)("Branch"))

                                                ' A previous-day row with no shift ID gives 0 and
                                                ' skips the overnight check.
                                                If intPrevShiftID > 0 Then
                                                    strShiftFilter = "DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And BranchName='" & strPrevBranch & "' And ShiftID=" & intPrevShiftID.ToString & ""
                                                    If dsShiftMaster.Tables(0).Select(strShiftFilter).Length > 0 Then
                                                        Dim datShiftLogTimeMin As Date = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("InTime")
                                                        datShiftOutMaxTime = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("OutTime")
                                                        ' An overnight shift is recognised by an in time in
                                                        ' the PM and an out time in the AM. With yesterday's
                                                        ' shift from 22:00 to 06:00, a first punch at 05:40
                                                        ' today is written as yesterday's OUT, keeping the
                                                        ' full punch time, and blnShiftChanged is set.
                                                        If Microsoft.VisualBasic.Right(Format(datShiftLogTimeMin, "dd/MM/yyyy hh:mm:ss tt"), 2) = "PM" And Microsoft.VisualBasic.Right(Format(datShiftOutMaxTime, "dd/MM/yyyy hh:mm:ss tt"), 2) = "AM" And Microsoft.VisualBasic.Right(Format(datShiftLogTime, "dd/MM/yyyy hh:mm:ss tt"), 2) = "AM" Then
                                                            dr = dtDailyAttendance.NewRow

                                                            dr.Item("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                                            dr.Item("EmployeeID") = lngEmployeeCode
                                                            dr.Item("AttendanceDate") = datPrevFromDate
                                                            dr.Item("AttendanceStatus") = "OUT"
                                                            dr.Item("AttendanceTime") = datShiftLogTime
                                                            dr.Item("ReasonIfAny") = ""
                                                            dtDailyAttendance.Rows.Add(dr)
                                                            blnShiftChanged = True
                                                        End If

                                                    End If

                                                End If
                                            End If
                                        End If
                                    End If
                                    ' Restores the filter for the assigned shift, which the
                                    ' carry-over check may have replaced with the previous day's
                                    ' shift.
                                    strShiftFilter = "BranchName='" & strBranch & "' And ShiftID=" & intShiftID.ToString & ""
                                    ' A punch used as last night's OUT is removed from today's
                                    ' punches. Delete marks the row deleted, and DataTable.Select
                                    ' skips deleted rows by default, so the restart begins with
                                    ' the next punch. The OUT row now stored for the previous date
                                    ' stops the carry-over from firing again.
                                    If blnShiftChanged = True And UCase(Microsoft.VisualBasic.Right(Format(datShiftLogTime, "hh:mm:ss tt"), 2)) = "AM" Then
                                        dsFromElatec.Tables(0).Select("EmployeeCode='" + dtConsolidateFromAttendance.Rows(indFromRecords).Item(0) + "' And AttendanceDate='" + datLogDate + "' And AttendanceTime='" + datShiftLogTime + "'", "AttendanceTime ASC")(intLogDetailsRecords).Delete()
                                        Continue While
                                    End If
                                    strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName"))
                                    strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode"))

                                    ' blnShiftChanged is reused here to mean that the first punch
                                    ' falls outside the assigned shift's hours, allowing one hour
                                    ' of slack.
                                    blnShiftChanged = False
                                    ' For an overnight shift from 22:00 to 06:00, the first clause
                                    ' flags hours 7 to 20 and the second flags hours 0 to 6, so
                                    ' every hour below 21 is flagged.
                                    If UCase(Microsoft.VisualBasic.Right(Format(datSHalfDayInTime, "hh:mm:ss tt"), 2)) = "PM" And UCase(Microsoft.VisualBasic.Right(Format(datSHalfDayOutTime, "hh:mm:ss tt"), 2)) = "AM" Then
                                        If Hour(Format(datShiftLogTime, "hh:mm:ss tt")) < Hour(Format(datSHalfDayInTime.AddHours(-1), "hh:mm:ss tt")) And Hour(Format(datShiftLogTime, "hh:mm:ss tt")) > Hour(Format(datSHalfDayOutTime, "hh:mm:ss tt")) Then
                                            blnShiftChanged = True
                                        ElseIf Hour(Format(datShiftLogTime, "hh:mm:ss tt")) < Hour(Format(datSHalfDayOutTime.AddHours(1), "hh:mm:ss tt")) And Hour(Format(datShiftLogTime, "hh:mm:ss tt")) < Hour(Format(datSHalfDayInTime, "hh:mm:ss tt")) Then
                                            blnShiftChanged = True
                                        End If
                                    Else
                                        ' For a day shift from 09:00 to 18:00, a punch in hour 7
                                        ' is flagged (before 8 and before 18), hour 8 is not, and
                                        ' hour 20 is flagged (after 19 and after 9). Whole hours
                                        ' are compared, so minutes play no part.
                                        If Hour(Format(datShiftLogTime, "hh:mm:ss tt")) < Hour(Format(datSHalfDayInTime.AddHours(-1), "hh:mm:ss tt")) And Hour(Format(datShiftLogTime, "hh:mm:ss tt")) < Hour(Format(datSHalfDayOutTime, "hh:mm:ss tt")) Then
                                            blnShiftChanged = True
                                        ElseIf Hour(Format(datShiftLogTime, "hh:mm:ss tt")) > Hour(Format(datSHalfDayOutTime.AddHours(1), "hh:mm:ss tt")) And Hour(Format(datShiftLogTime, "hh:mm:ss tt")) > Hour(Format(datSHalfDayInTime, "hh:mm:ss tt")) Then
                                            blnShiftChanged = True
                                        End If
                                    End If

                                    If blnShiftChanged = True Then
                                        ' Looks for another shift of the latest assignment date
                                        ' that fits the punch. Only rows sharing the RDate of the
                                        ' first row found are tried, in SrNo order, and the
                                        ' current shift is excluded.
                                        For indLogDetailsRecords = 0 To dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC").Length - 1
                                            If indLogDetailsRecords = 0 Then
                                                datCurrFromDate = dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(indLogDetailsRecords)("RDate")
                                            End If
                                            If dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(indLogDetailsRecords)("RDate") <> datCurrFromDate Then
                                                Exit For
                                            End If
                                            strShiftFilter = "BranchName='" & dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(indLogDetailsRecords)("Branch") & "'"
                                            strShiftFilter = strShiftFilter & " And ShiftID=" & dsShiftDetails.Tables(0).Select("EmployeeID=" & lngEmployeeCode.ToString & " And RDate<='" & datLogDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(indLogDetailsRecords)("ShiftID").ToString & ""
                                            If dsShiftMaster.Tables(0).Select(strShiftFilter).Length > 0 Then
                                                strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName"))
                                                strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode"))
                                                If UCase(Format(datShiftLogTime, "dddd")) = UCase(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("HalfDay")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("HalfDay"))) Then
                                                    datSHalfDayInTime = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("HalfDayIn")
                                                    datSHalfDayOutTime = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("HalfDayOUT")
                                                Else
                                                    datSHalfDayInTime = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("InTime")
                                                    datSHalfDayOutTime = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("OutTime")
                                                End If
                                                strLunchTimeFrom = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeFrom"))
                                                strLunchTimeTo = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeTo"))
                                                ' A shift fits when the punch hour lies between its
                                                ' in and out hours. Failing that, the in time is
                                                ' pulled an hour earlier and tried again; a shift
                                                ' whose widened in time is PM also fits any punch at
                                                ' or after that hour, which covers shifts ending
                                                ' after midnight. The first fit replaces intShiftID
                                                ' and strBranch.
                                                If Hour(Format(datShiftLogTime, "hh:mm:ss tt")) >= Hour(Format(datSHalfDayInTime, "hh:mm:ss tt")) And Hour(Format(datShiftLogTime, "hh:mm:ss tt")) <= Hour(Format(datSHalfDayOutTime, "hh:mm:ss tt")) Then
                                                    intShiftID = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftID")
                                                    strBranch = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("BranchName")
                                                    strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName"))
                                                    strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode"))
                                                    Exit For
                                                Else
                                                    datSHalfDayInTime = datSHalfDayInTime.AddHours(-1)
                                                    If Hour(Format(datShiftLogTime, "hh:mm:ss tt")) >= Hour(Format(datSHalfDayInTime, "hh:mm:ss tt")) And Hour(Format(datShiftLogTime, "hh:mm:ss tt")) <= Hour(Format(datSHalfDayOutTime, "hh:mm:ss tt")) Then
                                                        intShiftID = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftID")
                                                        strBranch = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("BranchName")
                                                        strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName"))
                                                        strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode"))
                                                        Exit For
                                                    Else
                                                        If Microsoft.VisualBasic.Right(Format(datSHalfDayInTime, "hh:mm:ss tt"), 2) = "PM" And (Hour(Format(datShiftLogTime, "hh:mm:ss tt")) >= Hour(Format(datSHalfDayInTime, "hh:mm:ss tt"))) Then
                                                            intShiftID = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftID")
                                                            strBranch = dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("BranchName")
                                                            strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName"))
                                                            strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode"))
                                                            Exit For
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                        ' Name, code and lunch times are reloaded for whichever
                                        ' shift is now current, which is the original one when
                                        ' nothing fitted.
                                        strShiftFilter = "BranchName='" & strBranch & "' And ShiftID=" & intShiftID.ToString & ""
                                        strShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftName"))
                                        strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("ShiftCode"))
                                        strLunchTimeFrom = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeFrom"))
                                        strLunchTimeTo = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strShiftFilter)(0)("LunchTimeTo"))
                                    End If
                                End If

                                ' Writes one EmpDailyAttendance row per employee and date, with
                                ' shift, rotation, branch and the employee's designation and
                                ' department, plus Class stored as Category.
                                If intShiftID > 0 And intRotationGap > 0 Then
                                    dr = dtFromAttendance.NewRow

                                    dr.Item("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                    dr.Item("EmployeeID") = lngEmployeeCode
                                    dr.Item("AttendanceDate") = Format(datLogDate, "dd/MM/yyyy")
                                    dr.Item("ShiftID") = intShiftID
                                    dr.Item("RotationID") = intRotationGap
                                    dr.Item("Branch") = strBranch
                                    dr.Item("Designation") = IIf(IsDBNull(dtEmployeeInfo.Select(strEmployeeFilter)(0)("Designation")), "", dtEmployeeInfo.Select(strEmployeeFilter)(0)("Designation"))
                                    dr.Item("Department") = IIf(IsDBNull(dtEmployeeInfo.Select(strEmployeeFilter)(0)("Department")), "", dtEmployeeInfo.Select(strEmployeeFilter)(0)("Department"))
                                    dr.Item("Category") = IIf(IsDBNull(dtEmployeeInfo.Select(strEmployeeFilter)(0)("Class")), "", dtEmployeeInfo.Select(strEmployeeFilter)(0)("Class"))
                                    dr.Item("ShiftName") = strShiftName
                                    dtFromAttendance.Rows.Add(dr)
                                End If
                            End If

                            ' When break time is excluded, the first punch at or after the
                            ' lunch-end hour is forced to IN, unless an IN at or after lunch end
                            ' already exists for the day, and the normal toggle is skipped for it.
                            ' With lunch from 13:00 to 14:00 and punches at 09:00, 13:05 and
                            ' 14:10, the toggle gives IN and OUT, and 14:10 becomes IN.
                            If blnExcludeLunchTimeFromDailyAttendance = True And Trim(strLunchTimeTo) <> "" Then
                                datLunchTimeFrom = CDate(strLunchTimeFrom)
                                datLunchTimeTo = CDate(strLunchTimeTo)
                                datTempLogDate = CDate(Format(datLogDate, "dd/MM/yyyy").ToString() & Space(1) & TimeValue(datLunchTimeTo))

                                If Hour(datLogTime) >= Hour(datLunchTimeTo) And dtDailyAttendance.Select("EmployeeID=" & lngEmployeeCode.ToString & " And AttendanceDate='" & datLogDate & "' And AttendanceTime>='" & datTempLogDate & "' And AttendanceStatus='IN'").Length = 0 Then
                                    If intShiftID > 0 And intRotationGap > 0 Then
                                        dr = dtDailyAttendance.NewRow

                                        dr.Item("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                        dr.Item("EmployeeID") = lngEmployeeCode
                                        dr.Item("AttendanceDate") = Format(datLogDate, "dd/MM/yyyy")
                                        dr.Item("AttendanceStatus") = "IN"
                                        dr.Item("AttendanceTime") = datLogTime
                                        dr.Item("ReasonIfAny") = ""
                                        dtDailyAttendance.Rows.Add(dr)
                                        Continue For
                                    End If
                                End If
                            End If
                            ' strAttendanceStatus holds the status of the last row Select returns
                            ' for this date, and the opposite status is written; with no rows yet,
                            ' the first punch becomes IN. When the multiple-instance register is
                            ' off, a last OUT is treated as IN, so after the first IN every later
                            ' punch of the day is OUT. When it is on, punches alternate IN, OUT,
                            ' IN.
                            If dtDailyAttendance.Select("EmployeeID=" & lngEmployeeCode.ToString & " And AttendanceDate='" & Format(datLogDate, "dd/MM/yyyy") & "'").Length > 0 Then
                                strAttendanceStatus = UCase(dtDailyAttendance.Select("EmployeeID=" & lngEmployeeCode.ToString & " And AttendanceDate='" & Format(datLogDate, "dd/MM/yyyy") & "'")(dtDailyAttendance.Select("EmployeeID=" & lngEmployeeCode.ToString & " And AttendanceDate='" & Format(datLogDate, "dd/MM/yyyy") & "'").Length - 1)("AttendanceStatus"))
                                If strAttendanceStatus = "OUT" And blnUseMultipleInstanceAttendanceRegister = False Then
                                    strAttendanceStatus = "IN"
                                End If
                            Else
                                strAttendanceStatus = "OUT"
                            End If
                            If strAttendanceStatus = "OUT" Then
                                If intShiftID > 0 And intRotationGap > 0 Then
                                    dr = dtDailyAttendance.NewRow
                                    dr.Item("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                    dr.Item("EmployeeID") = lngEmployeeCode
                                    dr.Item("AttendanceDate") = Format(datLogDate, "dd/MM/yyyy")
                                    dr.Item("AttendanceStatus") = "IN"
                                    dr.Item("AttendanceTime") = datLogTime
                                    dr.Item("ReasonIfAny") = ""
                                    dtDailyAttendance.Rows.Add(dr)
                                End If
                            Else
                                If intShiftID > 0 And intRotationGap > 0 Then
                                    dr = dtDailyAttendance.NewRow
                                    dr.Item("DeductorAssesseeNo") = intOrganisationAssesseeNo
                                    dr.Item("EmployeeID") = lngEmployeeCode
                                    dr.Item("AttendanceDate") = Format(datLogDate, "dd/MM/yyyy")
                                    dr.Item("AttendanceStatus") = "OUT"
                                    dr.Item("AttendanceTime") = datLogTime
                                    dr.Item("ReasonIfAny") = ""
                                    dtDailyAttendance.Rows.Add(dr)
                                End If
                            End If
                        Next
                        Exit While
                    End While

                Next
            End If
        Next

        ' The deletes and inserts below, up to the last download record, run in one transaction.
        trnAutoSave = cnTpForms.BeginTransaction()
        ' With no matched employees nothing is deleted or saved, but the last-download record is
        ' still replaced.
        If strEmployeeIDs <> "" Then
            ' Old rows for the date range and these employees are removed first, so the adapters
            ' below only need to insert. The two DELETE statements run as one batch; the second
            ' compares dates as month-first text built through DateValue.
            StrSql = "Delete From [Daily Attendance] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And Convert(datetime,AttendanceDate,103)>= " & _
            "Convert(datetime,@FromDate,103)  And Convert(datetime,AttendanceDate,103)<= Convert(datetime,@ToDate,103) And EmployeeID In (" & strEmployeeIDs & ")"

            StrSql = StrSql & vbNewLine & "Delete From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
            " And Convert(nvarchar(10),AttendanceDate,101)>='" & Format(DateValue(strFromDate), "MM/dd/yyyy") & "' And   Convert(nvarchar(10),AttendanceDate,101)<='" & _
            Format(DateValue(strToDate), "MM/dd/yyyy") & "' And EmployeeID In (" & strEmployeeIDs & ")"

            sqlCmd = New SqlCommand(StrSql, cnTpForms, trnAutoSave)
            sqlCmd.Parameters.AddWithValue("@FromDate", If(strFromDate, ""))
            sqlCmd.Parameters.AddWithValue("@ToDate", If(strToDate, ""))
            ' A CommandTimeout of 0 lets the command run with no time limit.
            sqlCmd.CommandTimeout = 0
            sqlCmd.ExecuteNonQuery()
            sqlCmd = Nothing

            Dim cbLatestEmpDailyAttendance As New SqlCommandBuilder
            ' SqlClient refuses commands on a connection with a pending local transaction unless
            ' they carry that transaction, so each select command is enlisted before a command
            ' builder derives commands from it. Update then sends only the rows added in this run.
            adEmpDailyAttendance.SelectCommand.Transaction = trnAutoSave
            cbLatestEmpDailyAttendance = New SqlCommandBuilder(adEmpDailyAttendance)
            adEmpDailyAttendance.Update(dsEmpDailyAttendance, "EmpDailyAttendance")

            Dim cbLatestDailyAttendance As SqlCommandBuilder
            adDailyAttendance.SelectCommand.Transaction = trnAutoSave
            cbLatestDailyAttendance = New SqlCommandBuilder(adDailyAttendance)
            adDailyAttendance.Update(dsDailyAttendance, "DailyAttendance")
        End If

        'code for last downloaded attendance date
        StrSql = "Delete From [Last Attendance Download] Where OrganizationID = " & intDeductorId.ToString & " And DeviceIP = @DeviceIP"
        ' The device is identified by the Tag of column 0 in the last filled row of the log sheet.
        ' That device's previous last-download row for this organisation is removed and a new one
        ' is inserted.
        sqlCmd = New SqlCommand(StrSql, cnTpForms, trnAutoSave)
        sqlCmd.Parameters.AddWithValue("@DeviceIP", If(CStr(sprLog_Sheet1.Cells(sprLog_Sheet1.NonEmptyRowCount - 1, 0).Tag), ""))
        sqlCmd.CommandTimeout = 0
        sqlCmd.ExecuteNonQuery()

        ' The text of that same cell is converted into dtLastAttendanceDownloadDate using the
        ' format chosen in cboDateFormat, or dd/MM/yyyy when none is chosen.
        If cboDateFormat.Text <> "" Then
            ConvertoDate(sprLog_Sheet1.Cells(sprLog_Sheet1.NonEmptyRowCount - 1, 0).Text, dtLastAttendanceDownloadDate, cboDateFormat.Text)
        Else
            ConvertoDate(sprLog_Sheet1.Cells(sprLog_Sheet1.NonEmptyRowCount - 1, 0).Text, dtLastAttendanceDownloadDate, "dd/MM/yyyy")
        End If
        ' LogDate and LogTime both receive the same value, read back by SQL with day-first style
        ' 103 from the date's ToString text.
        StrSql = "Insert INTO [Last Attendance Download] (OrganizationID,DeviceIP,Logdate,LogTime) Values (" & intDeductorId.ToString & ", @DeviceIP,Convert(datetime,'" & dtLastAttendanceDownloadDate.ToString & "',103),convert(datetime,'" & dtLastAttendanceDownloadDate.ToString & "',103))"
        sqlCmd = New SqlCommand(StrSql, cnTpForms, trnAutoSave)
        sqlCmd.Parameters.AddWithValue("@DeviceIP", If(CStr(sprLog_Sheet1.Cells(sprLog_Sheet1.NonEmptyRowCount - 1, 0).Tag), ""))
        sqlCmd.CommandTimeout = 0
        sqlCmd.ExecuteNonQuery()
        ' Commit runs only after every step above has succeeded, and the message box appears only
        ' after it.
        trnAutoSave.Commit()
        MsgBox("Attendance Imported Successfully", MsgBoxStyle.Information)
        'code for last downloaded attendance date over

L1:     StrSql = Nothing
        sqlCmd = Nothing
        ' blnLogDownloaded is set on both the success and the error path, because the handler
        ' resumes here.
        blnLogDownloaded = True
        ' The calling thread is blocked for three seconds before returning, in both cases.
        Thread.Sleep(3000)
        Exit Sub
' Any error is logged and execution resumes at L1, so nothing is thrown to the caller. The rest of
' the work is skipped, and deletes or updates already run are rolled back.
L2:     If trnAutoSave IsNot Nothing AndAlso trnAutoSave.Connection IsNot Nothing Then trnAutoSave.Rollback()
        ' The rollback check above relies on Connection becoming Nothing once a transaction is
        ' committed or rolled back, so an error after Commit does not attempt a second rollback.
        LogError(Err.Description, "frmTimeTrackInterface - AutoSaveAttendance", True)
        ' Resume clears the current error and continues at the shared cleanup.
        Resume L1
    End Sub

End Class
