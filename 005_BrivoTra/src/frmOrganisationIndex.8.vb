' Turns unimported punches from AttendanceMachineLogs into per-day shift rows in [Employee Daily
' Attendance Details] and IN/OUT rows in [Daily Attendance]. AutoSaveAttendance first loads the
' logs, the employee records, the shift master and the rotation assignments into memory. It then
' walks each mapped employee's punches date by date. For each date it works out the rotation shift
' from the latest assignment on or before that date, and may swap in another shift when the first
' punch lies outside the shift hours. It then writes one shift row and labels every punch IN or
' OUT from the last status recorded in this run. After each log row it flags the log as imported
' and writes all three tables back, so work finished before an error stays saved.
Imports System.Data.SqlClient

Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import in one pass and takes no parameters. Connection, assessee and deductor
    ''' numbers, week start and feature switches all come from TPFormMain shared members. Every
    ''' query is built in TPFormMain.StrSql before use, and StrSql is reset on exit.
    ''' </summary>
    Public Sub AutoSaveAttendance()
        ' Any runtime error jumps to ErrHandler, which logs it and ends the run; examples are a
        ' DBNull cast or indexing a Select result that came back empty. Employees after the
        ' failing row are not processed, while rows already written by the per-row updates stay in
        ' the database.
        On Error GoTo ErrHandler
        Dim cb As New SqlClient.SqlCommandBuilder
        Dim da As New SqlClient.SqlDataAdapter
        Dim adp_oleDbAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim dsNew As New DataSet
        Dim DtUniqueEmps As New DataTable
        Dim dtDailyAttendance As New DataTable
        Dim dtEmpDailyAttendance As New DataTable
        Dim mShiftName As String, strShiftCode As String
        Dim StrFilter, StrFilterShift, strHFilterShift As String, LncTFr As String, LncTTo As String
        Dim iFlagRot As Integer
        Dim I, J, iSN, iSC, iTRotI, iCRot, iRR, K As Integer
        ' iEmpName holds the employee's numeric EmployeeID taken from EmployeeInfo.
        Dim iEmpName As Long
        Dim iDate, tdate As Date
        Dim tim As Date, tIn As Date, stim As Date, htOt1 As Date, htOt2 As Date, htIn1 As Date, htIn2 As Date
        Dim htShiftIn As Date, htShiftOut As Date, tShiftIn As Date, tShiftOut As Date
        Dim tPrevDate As Date, tPrevIn As Date, tPrevOut As Date, tInTime As Date
        Dim dtLunchFrom As Date, dtLunchTo As Date, tLunchEnd As Date
        Dim strStatus As String, strPrevFilter As String, strPrevBranch As String
        Dim iPrevShift As Integer
        Dim blnShiftChange As Boolean

        Dim StrFilterRot As String = ""

        Dim StrN As String
        Dim drow As DataRow
        Dim drLog As DataRow
        ' Both switches are read once so the whole run uses the same settings. The first enables
        ' the post-lunch IN rule further down, and the second changes how a punch that follows an
        ' OUT is labelled.
        Dim blnExcludeBreakTimeFromDailyAttendance As Boolean = TPFormMain.blnExcludeBreakTimeFromDailyAttendance
        Dim blnUseMultipleInstanceAttendanceRegister As Boolean = TPFormMain.blnUseMultipleInstanceAttendanceRegister

        ' Only log rows whose ImportFlag is 0 or NULL and whose date is on or after a fixed cutoff
        ' are read. Ordering by employee, date and time gives each employee's punches in sequence.
        ' The adapter da is kept so its command builder can later write back ImportFlag changes
        ' and deleted punches.
        TPFormMain.StrSql = "Select Distinct * From [AttendanceMachineLogs] Where IsNull(ImportFlag,0) = 0 And convert(datetime,AttendanceDate, 103) >= Convert(datetime,'26/03/2019',103) Order By EmployeeCode,AttendanceDate,AttendanceTime"
        TPFormMain.CheckDatabaseConnection()
        da = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        da.Fill(ds, "Attendance")
        Dim dtAttendanceMachineLogs As New DataTable
        dtAttendanceMachineLogs = ds.Tables("Attendance")
        ' Today's rows are fetched only to give the adapter and table their schema. The table is
        ' emptied right after, so it ends up holding just the shift rows this run creates.
        TPFormMain.StrSql = "Select DeductorAssesseeNo, EmployeeID, AttendanceDate, ShiftID, RotationID, Branch, Designation, Department, Category, ShiftName,NightShift From [Employee Daily Attendance Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And convert(datetime,AttendanceDate, 103) = Convert(datetime,@AttendanceDate,103)"
        Dim daEmpDailyAttendanceDetails As New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        daEmpDailyAttendanceDetails.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
        ' The date goes in as dd/MM/yyyy text to match the style 103 conversion on the SQL side,
        ' so it is read day-first.
        daEmpDailyAttendanceDetails.SelectCommand.Parameters.AddWithValue("@AttendanceDate", Date.Now.ToString("dd/MM/yyyy"))
        Dim dsEmpDailyAttendanceDetails As New DataSet
        daEmpDailyAttendanceDetails.Fill(dsEmpDailyAttendanceDetails, "EmpDailyAttendance")
        dtEmpDailyAttendance = dsEmpDailyAttendanceDetails.Tables("EmpDailyAttendance")
        ' Clear removes the rows instead of marking them deleted, so the later Update issues no
        ' DELETE for them. Every later lookup in this table sees only rows added during this run.
        dtEmpDailyAttendance.Clear()

        ' [Daily Attendance] holds one row per punch with status IN or OUT. As with the shift
        ' table, today's rows serve only as schema and are removed before the loop.
        TPFormMain.StrSql = "Select DeductorAssesseeNo,EmployeeID, AttendanceDate , AttendanceStatus, AttendanceTime, ReasonIfAny From [Daily Attendance] Where DeductorAssesseeNo=@DeductorAssesseeNo And convert(datetime,AttendanceDate, 103) = Convert(datetime,@AttendanceDate,103)"
        TPFormMain.CheckDatabaseConnection()
        Dim daDailyAttendance As New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        daDailyAttendance.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
        daDailyAttendance.SelectCommand.Parameters.AddWithValue("@AttendanceDate", Date.Now.ToString("dd/MM/yyyy"))
        Dim dsDailyAttendance As New DataSet
        daDailyAttendance.Fill(dsDailyAttendance, "DailyAttendance")
        dtDailyAttendance = dsDailyAttendance.Tables("DailyAttendance")

        ' EmployeeInfo maps the machine's employee code to EmployeeID and supplies Designation,
        ' Department and Class for each shift row. It is filtered by deductor id, not by assessee
        ' number.
        TPFormMain.StrSql = "Select * From EmployeeInfo Where DeductorId =@DeductorId"
        Dim daEmpInfo As New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        daEmpInfo.SelectCommand.Parameters.AddWithValue("@DeductorId", TPFormMain.intDeductorId)
        Dim dsEmpInfo As New DataSet
        Dim dtEmpInfo As New DataTable
        daEmpInfo.Fill(dsEmpInfo, "EmpInfo")
        dtEmpInfo = dsEmpInfo.Tables(0)

        ' ShiftMaster rows are looked up later by BranchName and ShiftID. They supply the normal
        ' and half-day in and out times, lunch times, shift name and shift code.
        TPFormMain.StrSql = "Select * From [ShiftMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By BranchName,ShiftID"
        TPFormMain.CheckDatabaseConnection()
        Dim dacShiftMaster As New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        dacShiftMaster.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
        Dim dsShiftMaster As New DataSet
        dacShiftMaster.Fill(dsShiftMaster, "ShiftMaster")

        ' Each result row joins an employee's rotation assignment (RDate, CurrentShift) with its
        ' rotation's type, shift count and period, plus one RotationDetails line (branch, shift,
        ' date range, SrNo). Only assignments dated on or before today that have NoOfShift set are
        ' kept, ordered by employee, RDate and SrNo.
        TPFormMain.StrSql = "Select EmployeeID,RotationID As EmployeeRotationID,RDate,CurrentShift,C.* From [EmployeeShiftDetails] " & _
            " INNER JOIN (select RotationType,NoOfShift,RotationPeriod,B.* From [RotationMaster] INNER JOIN " & _
            " (Select RotationID As RotationDetailsRotationID,Branch,ShiftID,FomDate,ToDate,SrNo From [RotationDetails] " & _
            " Where DeductorAssesseeNo=@DeductorAssesseeNo ) B " & _
            " On RotationID=B.RotationDetailsRotationID) C On  RotationID=C.RotationDetailsRotationID Where DeductorAssesseeNo=@DeductorAssesseeNo" _
            & " And convert(datetime,RDate, 103) <= Convert(datetime,@AttendanceDate,103) " & _
            "  And NoOfShift Is Not Null Order By EmployeeID,RDate,SrNo"
        TPFormMain.CheckDatabaseConnection()
        Dim dachr As New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        dachr.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
        dachr.SelectCommand.Parameters.AddWithValue("@AttendanceDate", Date.Now.ToString("dd/MM/yyyy"))
        dachr.Fill(dsNew, "ShiftDetails")

        ' Passing True to ToTable gives one row per distinct EmployeeCode found among the
        ' unimported logs.
        DtUniqueEmps = DtAttendanceMachineLogs.DefaultView.ToTable(True, "EmployeeCode")

        ' Emptied the same way as the shift table, so the duplicate check at GoRoti and every
        ' status lookup consider only punches recorded during this run.
        dtDailyAttendance.Rows.Clear()

        For I = 0 To DtUniqueEmps.Rows.Count - 1
            ' The machine code is matched against EmpID or EmployeeAttendanceID, depending on the
            ' TPFormMain switch. Codes with no matching employee are skipped, and their logs keep
            ' ImportFlag 0, so they are read again on the next run.
            If TPFormMain.blnUseEmployeeIDAsExternalAttendanceSystemID Then
                StrFilter = "EmpID='" + DtUniqueEmps.Rows(I).Item(0) + "'"
            Else
                StrFilter = "EmployeeAttendanceID='" + DtUniqueEmps.Rows(I).Item(0) + "'"
            End If
            If dtEmpInfo.Select(StrFilter).Length > 0 Then
                ' Only the first matching employee record is used.
                iEmpName = dtEmpInfo.Select(StrFilter)(0).Item("EmployeeID")
                ' StrN collects the EmployeeIDs as a comma list. Further down it only serves to
                ' tell whether any employee matched before the final update.
                If StrN = "" Then
                    StrN = iEmpName.ToString
                Else
                    StrN = StrN & "," & iEmpName.ToString
                End If

                ' All of the employee's log rows are taken, one per punch. The first row of a date
                ' drives the processing of all punches of that date at GoRoti. Later rows of the
                ' same date find that date already recorded, so they only get their ImportFlag
                ' set.
                Dim drEmpLogs() As DataRow = DtAttendanceMachineLogs.Select("EmployeeCode='" + DtUniqueEmps.Rows(I).Item(0) + "'", "AttendanceDate ASC")
                For J = 0 To drEmpLogs.Length - 1
                    drLog = drEmpLogs(J)
                    ' Rows deleted during the previous-day OUT handling stay in this array, and
                    ' reading a deleted row's fields throws, so they are skipped.
                    If drLog.RowState = DataRowState.Deleted Then Continue For
                    ' iCRot (shift id) and iRR (rotation id) start at 0 for each row, and both
                    ' must end up positive for anything to be written for this punch.
                    iDate = drLog.Item("AttendanceDate")
                    iCRot = 0
                    iRR = 0
                    StrFilterShift = ""
                    LncTFr = ""
                    LncTTo = ""
                    ' The matching assignment is the one with the latest RDate not after the punch
                    ' date. Every lookup below repeats this same Select, and index 0 is that
                    ' newest row.
                    If dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC").Length > 0 Then
                        iRR = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "Rdate DESC")(0).Item("EmployeeRotationID")
                        ' A rotation with one shift skips the rotation arithmetic and uses the
                        ' assignment row's own shift and branch.
                        If dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("NoOfShift") > 1 Then

                            ' RotationType 1 cycles through shifts on a fixed period, while
                            ' RotationType 2 picks the row whose FomDate to ToDate range covers
                            ' the date. Any other value leaves iCRot at 0, so nothing is recorded
                            ' for the punch.
                            Select Case dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("RotationType")
                                Case 1
                                    Select Case dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("RotationPeriod")
                                        Case 0
                                            'Every Week Rotation
                                            tdate = iDate.AddDays((-(iDate.DayOfWeek) + (TPFormMain.intWeekstartFrom)))
                                            ' Get the Start Date as the first-day "intWeekstartFrom" and the Current Date as the input to get the Start Date for that week
                                            If tdate > iDate Then
                                                ' Example with intWeekstartFrom 1: a Wednesday
                                                ' (DayOfWeek 3) gives a tdate two days earlier. A
                                                ' Sunday (0) first gives the following Monday, which
                                                ' is after the date, so seven days are taken off to
                                                ' reach the Monday before.
                                                tdate = tdate.AddDays(-7)
                                            End If
                                            iSN = Val(dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("NoOfShift"))
                                            htIn1 = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("RDate")
                                            htIn2 = htIn1.AddDays((-(htIn1.DayOfWeek) + (TPFormMain.intWeekstartFrom)))
                                            If htIn2 > htIn1 Then
                                                htIn2 = htIn2.AddDays(-7)
                                            End If
                                            ' iSC starts as the assignment's CurrentShift, a
                                            ' 1-based slot that is used as an index into the
                                            ' matching rows. Each failed loop step advances it by
                                            ' one, wrapping from iSN back to 1.
                                            iSC = (dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("CurrentShift"))

                                            ' Tries up to iSN weekly offsets from RDate's week
                                            ' start until one lies a whole number of full cycles
                                            ' before tdate. Example: three shifts, RDate's week
                                            ' starting on the 1st, tdate on the 15th and
                                            ' CurrentShift 1. Offsets 0 and 1 leave remainders 14
                                            ' and 7 of 21, offset 2 leaves 0, so slot 3 is used.
                                            For iTRotI = 0 To iSN - 1
                                                If (DateDiff(DateInterval.Day, htIn2.AddDays(7 * iTRotI), tdate) Mod (iSN * 7)) = 0 Then
                                                    ' The slot indexes the rows of the whole Select,
                                                    ' newest RDate first, so the newest assignment must
                                                    ' contribute at least iSC rows at the front.
                                                    iCRot = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("ShiftID")
                                                    StrFilterShift = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("Branch")
                                                    iFlagRot = iCRot
                                                    ' iFlagRot starts as the rotation's shift and is
                                                    ' replaced by what
                                                    ' frmImportAttendance.FindShiftApplicableToTime
                                                    ' returns for the earliest punch of the date. Both
                                                    ' branches below leave iCRot equal to iFlagRot and
                                                    ' end the loop.
                                                    If DtAttendanceMachineLogs.Select("EmployeeCode='" + DtUniqueEmps.Rows(I).Item(0) + "' And AttendanceDate='" + iDate + "'", "AttendanceTime ASC").Length > 0 Then
                                                        iFlagRot = frmImportAttendance.FindShiftApplicableToTime(DtAttendanceMachineLogs.Select("EmployeeCode='" + DtUniqueEmps.Rows(I).Item(0) + "' And AttendanceDate='" + iDate + "'", "AttendanceTime ASC")(0).Item("AttendanceTime"), htIn1, dsNew, iEmpName, iDate, dtEmpDailyAttendance, dsShiftMaster)
                                                    End If
                                                    If iCRot = iFlagRot Then
                                                        Exit For
                                                    Else
                                                        iCRot = iFlagRot
                                                        Exit For
                                                    End If
                                                Else
                                                    If iSC = iSN Then
                                                        iSC = 1
                                                    Else
                                                        iSC = iSC + 1
                                                    End If
                                                End If
                                            Next
                                        ' Half-monthly rotation, with periods starting on the 1st
                                        ' and the 16th. htIn2 is the period start of RDate and
                                        ' htOt2 that of the punch date. htOt1 walks forward from
                                        ' htIn2 one period at a time while iSC advances with it.
                                        Case 1
                                            htIn1 = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("RDate")
                                            iSN = Val(dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("NoOfShift"))
                                            ' Half-month anchors: day 16 or later maps to the
                                            ' 16th, and days 1 to 15 map to the 1st. Example: an
                                            ' RDate on the 20th gives the 16th, and one on the 9th
                                            ' gives the 1st.
                                            If htIn1.Day >= 16 Then
                                                htIn2 = htIn1.AddDays(-(htIn1.Day - 16))
                                            Else
                                                htIn2 = htIn1.AddDays(-(htIn1.Day) + 1)
                                            End If
                                            If iDate.Day >= 16 Then
                                                htOt2 = iDate.AddDays(-(iDate.Day - 16))
                                            Else
                                                htOt2 = iDate.AddDays(-(iDate.Day) + 1)
                                            End If
                                            iSC = (dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("CurrentShift"))
                                            iTRotI = 0
                                            htOt1 = htIn2
                                            Do While iTRotI < iSN
                                                ' Periods that start on the 1st advance by 15 days
                                                ' and those on the 16th jump to the next month's
                                                ' 1st; both branches use the same match test.
                                                If htOt1.Day = 1 Then
                                                    ' A period matches when it equals the target period
                                                    ' start, lies a whole number of cycles (iSN times 15
                                                    ' days) before it, or falls within 15 days of the
                                                    ' next cycle boundary; Mod binds tighter than the
                                                    ' subtraction. Example: two shifts, RDate on the 5th
                                                    ' (so htIn2 is the 1st), punch on the 20th (so htOt2
                                                    ' is the 16th), CurrentShift 1. From the 1st the gap
                                                    ' is 15 and the remainder 15, and 30 minus 15 is not
                                                    ' below 15. So htOt1 moves to the 16th and the slot
                                                    ' to 2, the dates are then equal, and slot 2 is
                                                    ' taken.
                                                    If (iSN * 15 - DateDiff(DateInterval.Day, htOt1, htOt2) Mod (iSN * 15) < 15 Or Format(htOt1, "dd/MM/yyyy") = Format(htOt2, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, htOt1, htOt2) Mod (iSN * 15) = 0) Then
                                                        iCRot = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("ShiftID")
                                                        StrFilterShift = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("Branch")
                                                        Exit Do
                                                    Else
                                                        htOt1 = htOt1.AddDays(15)
                                                        If iSN <> iSC Then
                                                            iSC = iSC + 1
                                                        Else
                                                            iSC = 1
                                                        End If
                                                        iTRotI = iTRotI + 1
                                                    End If
                                                Else
                                                    If (iSN * 15 - DateDiff(DateInterval.Day, htOt1, htOt2) Mod (iSN * 15) < 15 Or Format(htOt1, "dd/MM/yyyy") = Format(htOt2, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, htOt1, htOt2) Mod (iSN * 15) = 0) Then
                                                        iCRot = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("ShiftID")
                                                        StrFilterShift = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("Branch")
                                                        Exit Do
                                                    Else
                                                        ' Going to the same day next month and then back to
                                                        ' day 1 turns the 16th of one month into the 1st of
                                                        ' the next, whatever the month's length.
                                                        htOt1 = htOt1.AddMonths(1).AddDays(-htOt1.Day + 1)
                                                        If iSN <> iSC Then
                                                            iSC = iSC + 1
                                                        Else
                                                            iSC = 1
                                                        End If
                                                        iTRotI = iTRotI + 1
                                                    End If
                                                End If
                                            Loop
                                        ' Monthly rotation: tdate is the first of the punch month
                                        ' and htIn1 the first of RDate's month, and the loop
                                        ' counts whole months between them.
                                        Case 2
                                            '...................Monthly Rotation.............................
                                            tdate = iDate.AddDays(-(iDate.Day) + 1)
                                            iSN = Val(dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("NoOfShift"))
                                            htOt2 = (dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("RDate"))
                                            ' A NULL CurrentShift is treated as slot 1; the other
                                            ' periods use the column as it is.
                                            iSC = (IIf(IsDBNull(dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("CurrentShift")), 1, dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("CurrentShift")))
                                            iTRotI = 0
                                            htIn1 = htOt2.AddDays(-(htOt2.Day) + 1)
                                            Do While iTRotI < iSN
                                                ' Example: two shifts, RDate in January, punch in
                                                ' April, CurrentShift 1. At step 0 the gap is 3
                                                ' months with remainder 1, so the slot moves to 2.
                                                ' At step 1 the gap from February is 2 months with
                                                ' remainder 0, so slot 2 is used. iTRotI rises on
                                                ' every pass, so at most iSN offsets are tried.
                                                If (DateDiff(DateInterval.Month, htIn1.AddMonths(1 * iTRotI), tdate) Mod (iSN * 1)) = 0 Then
                                                    iCRot = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("ShiftID")
                                                    StrFilterShift = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("Branch")
                                                    iFlagRot = iCRot
                                                    If DtAttendanceMachineLogs.Select("EmployeeCode='" + DtUniqueEmps.Rows(I).Item(0) + "' And AttendanceDate='" + iDate + "'", "AttendanceTime ASC").Length > 0 Then
                                                        ' As in the weekly case, the helper receives RDate
                                                        ' with the date's earliest punch, and its answer
                                                        ' becomes the shift.
                                                        iFlagRot = frmImportAttendance.FindShiftApplicableToTime(DtAttendanceMachineLogs.Select("EmployeeCode='" + DtUniqueEmps.Rows(I).Item(0) + "' And AttendanceDate='" + iDate + "'", "AttendanceTime ASC")(0).Item("AttendanceTime"), htOt2, dsNew, iEmpName, iDate, dtEmpDailyAttendance, dsShiftMaster)
                                                    End If
                                                    If iCRot = iFlagRot Then
                                                        Exit Do
                                                    Else
                                                        iCRot = iFlagRot
                                                        Exit Do
                                                    End If
                                                Else
                                                    If iSC = iSN Then
                                                        iSC = 1
                                                    Else
                                                        iSC = iSC + 1
                                                    End If
                                                End If
                                                iTRotI = iTRotI + 1
                                            Loop
                                        ' Ten-day rotation, with periods starting on the 1st, 11th
                                        ' and 21st. htIn1 is RDate's period start and htIn2 the
                                        ' punch date's, and they are matched with the same test as
                                        ' the half-monthly case using a 10-day step.
                                        Case 3
                                            htOt2 = (dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("RDate"))
                                            iSN = Val(dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("NoOfShift"))

                                            ' Ten-day anchors: days 11 to 20 map to the 11th, day
                                            ' 21 or later maps to the 21st, and days 1 to 10 map
                                            ' to the 1st. Example: the 14th gives the 11th and the
                                            ' 25th gives the 21st.
                                            If htOt2.Day >= 11 And htOt2.Day < 21 Then
                                                htIn1 = htOt2.AddDays(-(htOt2.Day - 11))
                                            ElseIf htOt2.Day >= 21 Then
                                                htIn1 = htOt2.AddDays(-(htOt2.Day - 21))
                                            Else
                                                htIn1 = htOt2.AddDays(-(htOt2.Day) + 1)
                                            End If

                                            If iDate.Day >= 11 And iDate.Day < 21 Then
                                                htIn2 = iDate.AddDays(-(iDate.Day - 11))
                                            ElseIf iDate.Day >= 21 Then
                                                htIn2 = iDate.AddDays(-(iDate.Day - 21))
                                            Else
                                                htIn2 = iDate.AddDays(-(iDate.Day) + 1)
                                            End If

                                            iSC = (dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("CurrentShift"))
                                            iTRotI = 0
                                            htOt1 = htIn1
                                            Do While iTRotI < iSN
                                                If htOt1.Day = 1 Or htOt1.Day = 11 Then
                                                    ' Example: three shifts, RDate on the 5th (so htIn1
                                                    ' is the 1st), punch on the 14th (so htIn2 is the
                                                    ' 11th). The gap is 10 with remainder 10 of 30, 30
                                                    ' minus 10 is not below 10 and the dates differ. So
                                                    ' htOt1 steps to the 11th with the next slot, and
                                                    ' there the dates match.
                                                    If (iSN * 10 - DateDiff(DateInterval.Day, htOt1, htIn2) Mod (iSN * 10) < 10 Or Format(htOt1, "dd/MM/yyyy") = Format(htIn2, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, htOt1, htIn2) Mod (iSN * 10) = 0) Then
                                                        iCRot = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("ShiftID")
                                                        StrFilterShift = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("Branch")
                                                        Exit Do
                                                    Else
                                                        htOt1 = htOt1.AddDays(10)
                                                        If iSN <> iSC Then
                                                            iSC = iSC + 1
                                                        Else
                                                            iSC = 1
                                                        End If
                                                        iTRotI = iTRotI + 1
                                                    End If
                                                Else
                                                    If (iSN * 10 - DateDiff(DateInterval.Day, htOt1, htIn2) Mod (iSN * 10) < 10 Or Format(htOt1, "dd/MM/yyyy") = Format(htIn2, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, htOt1, htIn2) Mod (iSN * 10) = 0) Then
                                                        iCRot = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("ShiftID")
                                                        StrFilterShift = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iSC - 1).Item("Branch")
                                                        Exit Do
                                                    Else
                                                        ' After the period starting on the 21st, the walk
                                                        ' goes to the 1st of the next month, so the last
                                                        ' period runs from the 21st to month end.
                                                        htOt1 = htOt1.AddMonths(1).AddDays(-htOt1.Day + 1)
                                                        If iSN <> iSC Then
                                                            iSC = iSC + 1
                                                        Else
                                                            iSC = 1
                                                        End If
                                                        iTRotI = iTRotI + 1
                                                    End If
                                                End If
                                            Loop
                                    End Select
                                ' Date-range rotation: the first row, newest RDate first, whose
                                ' FomDate to ToDate range contains the punch date is used. A NULL
                                ' ToDate leaves the range open at the punch date itself.
                                Case 2
                                    For iRow As Integer = 0 To dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC").Length - 1
                                        tim = CDate(Format(dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iRow).Item("FomDate"), "dd/MM/yyyy"))
                                        If IsDBNull(dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iRow).Item("ToDate")) Then
                                            tdate = CDate(Format(iDate, "dd/MM/yyyy"))
                                        Else
                                            tdate = CDate(Format(dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iRow).Item("ToDate"), "dd/MM/yyyy"))
                                        End If
                                        ' iDate is rebuilt from its dd/MM/yyyy text, which drops
                                        ' any time part so the range test compares dates only. The
                                        ' new value is also what the rest of this log row uses.
                                        iDate = CDate(Format(iDate, "dd/MM/yyyy"))
                                        If iDate >= tim And iDate <= tdate Then
                                            iCRot = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iRow).Item("ShiftID")
                                            StrFilterShift = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(iRow).Item("Branch")
                                            Exit For
                                        End If
                                    Next
                            End Select
                        Else
                            ' NoOfShift of 1 or less: the newest assignment row gives the shift,
                            ' branch and rotation id directly.
                            iCRot = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("ShiftID")
                            StrFilterShift = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("Branch")
                            iRR = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "'", "RDate DESC")(0).Item("EmployeeRotationID")
                        End If
                    End If
GoRoti:
                    ' Punches are recorded only when both a rotation and a shift were found, and
                    ' a date's punches are recorded once, while this run has no IN/OUT for it.
                    If iRR > 0 And iCRot > 0 And dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate, "dd/MM/yyyy") & "'").Length = 0 Then
                        ' strHFilterShift selects the ShiftMaster row for the chosen branch and
                        ' shift. It is reassigned below when a previous-day or alternative shift
                        ' is examined, and later ShiftMaster reads go through whichever filter it
                        ' holds at that moment.
                        strHFilterShift = "BranchName='" & StrFilterShift & "' And ShiftID=" & iCRot.ToString & ""
                        ' Each pass re-runs the Select for this date's punches in time order.
                        ' Deleted rows drop out of Select results, which is why a restart via
                        ' GoRoti sees the next punch as the first.
                        For K = 0 To DtAttendanceMachineLogs.Select("EmployeeCode='" + DtUniqueEmps.Rows(I).Item(0) + "' And AttendanceDate='" + iDate + "'", "AttendanceTime ASC").Length - 1
                            tIn = CDate(DtAttendanceMachineLogs.Select("EmployeeCode='" + DtUniqueEmps.Rows(I).Item(0) + "' And AttendanceDate='" + iDate + "'", "AttendanceTime ASC")(K).Item("AttendanceTime"))
                            ' Only the first punch of a date fixes the shift row, and only while
                            ' no punch row exists for that date. This punch decides the half-day
                            ' times, the previous-day carry-over and any shift change.
                            If K = 0 And dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate, "dd/MM/yyyy") & "'").Length = 0 Then
                                stim = CDate(DtAttendanceMachineLogs.Select("EmployeeCode='" + DtUniqueEmps.Rows(I).Item(0) + "' And AttendanceDate='" + iDate + "'", "AttendanceTime ASC")(K).Item("AttendanceTime"))
                                If dsShiftMaster.Tables(0).Select(strHFilterShift).Length > 0 Then
                                    ' HalfDay holds a weekday name. When it matches the punch day,
                                    ' ignoring case, the HalfDayIn and HalfDayOUT times replace
                                    ' the normal shift times. A NULL HalfDay compares as empty and
                                    ' never matches.
                                    If UCase(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("HalfDay")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("HalfDay"))) = UCase(Format(stim, "dddd")) Then
                                        htShiftIn = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("HalfDayIn"))
                                        htShiftOut = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("HalfDayOUT"))
                                        LncTFr = (IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeFrom")))
                                        LncTTo = (IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeTo")))

                                    Else
                                        htShiftIn = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("InTime"))
                                        htShiftOut = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("OutTime"))
                                        LncTFr = (IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeFrom")))
                                        LncTTo = (IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeTo")))

                                    End If
                                    ' blnImportFlag records that this first punch was used to
                                    ' close the previous day's night shift.
                                    Dim blnImportFlag As Boolean = False
                                    ' Carry-over applies when this run has already created a shift
                                    ' row for the employee on an earlier date and no OUT is
                                    ' recorded for the day before the punch. Because both tables
                                    ' were emptied, both checks see only this run's rows.
                                    If dtEmpDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate<'" & Format(stim, "dd/MM/yyyy") & "'", "AttendanceDate ASC").Length > 0 And dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & DateValue(Format(stim.AddDays(-1), "dd/MM/yyyy").ToString) & "' And Attendancestatus='OUT'").Length = 0 Then
                                        ' The last row of the ascending list is the latest earlier
                                        ' shift date, and carry-over continues only if that date
                                        ' is exactly the day before the punch.
                                        tPrevDate = CDate(dtEmpDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate<'" & Format(stim, "dd/MM/yyyy") & "'", "AttendanceDate ASC")(dtEmpDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate<'" & Format(stim, "dd/MM/yyyy") & "'", "AttendanceDate ASC").Length - 1).Item("AttendanceDate"))
                                        If Format(tPrevDate, "dd/MM/yyyy") = Format(stim.AddDays(-1), "dd/MM/yyyy") Then
                                            strPrevFilter = "EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & tPrevDate & "'"
                                            If dtEmpDailyAttendance.Select(strPrevFilter).Length > 0 Then
                                                iPrevShift = IIf(IsDBNull(dtEmpDailyAttendance.Select(strPrevFilter)(0).Item("ShiftID")), 0, dtEmpDailyAttendance.Select(strPrevFilter)(0).Item("ShiftID"))
                                                ' A NULL Branch becomes 0, which then goes into the
                                                ' ShiftMaster filter for the previous shift.
                                                strPrevBranch = IIf(IsDBNull(dtEmpDailyAttendance.Select(strPrevFilter)(0).Item("Branch")), 0, dtEmpDailyAttendance.Select(strPrevFilter)(0).Item("Branch"))
                                                If iPrevShift > 0 Then
                                                    strHFilterShift = "DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And BranchName='" & strPrevBranch & "' And ShiftID=" & iPrevShift.ToString & ""
                                                    If dsShiftMaster.Tables(0).Select(strHFilterShift).Length > 0 Then
                                                        tPrevIn = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("InTime"))
                                                        tPrevOut = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("OutTime"))
                                                        ' AM and PM are read from the last two characters of
                                                        ' hh:mm:ss tt formatting, which assumes the current
                                                        ' culture's designators are AM and PM. The previous
                                                        ' shift counts as a night shift when it starts PM
                                                        ' and ends AM. Example: a 22:00 to 06:00 shift and a
                                                        ' 05:50 punch give an OUT row dated the previous day
                                                        ' at 05:50.
                                                        If Strings.Right(Format(tPrevIn, "dd/MM/yyyy hh:mm:ss tt"), 2) = "PM" And Strings.Right(Format(tPrevOut, "dd/MM/yyyy hh:mm:ss tt"), 2) = "AM" And Strings.Right(Format(stim, "dd/MM/yyyy hh:mm:ss tt"), 2) = "AM" Then
                                                            drow = dtDailyAttendance.NewRow()
                                                            drow("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
                                                            drow("EmployeeID") = iEmpName
                                                            drow("AttendanceDate") = tPrevDate
                                                            drow("AttendanceStatus") = "OUT"
                                                            drow("AttendanceTime") = stim
                                                            drow("ReasonIfAny") = ""
                                                            dtDailyAttendance.Rows.Add(drow)
                                                            blnImportFlag = True
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                    If blnImportFlag And UCase(Strings.Right(Format(stim, "hh:mm:ss tt"), 2)) = "AM" Then
                                        ' The punch used as the previous day's OUT is deleted from
                                        ' the logs, so the adapter later deletes it from the
                                        ' database. Processing then restarts at GoRoti, where the
                                        ' date still has no row, so the next punch of the date is
                                        ' treated as the first.
                                        DtAttendanceMachineLogs.Select("EmployeeCode='" + DtUniqueEmps.Rows(I).Item(0) + "' And AttendanceDate='" + iDate + "' And AttendanceTime='" + stim + "'", "AttendanceTime ASC")(K).Delete()
                                        GoTo GoRoti
                                    End If
                                    ' Name and code come from the row that strHFilterShift selects
                                    ' at this point, with NULLs read as empty.
                                    mShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName"))
                                    strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode"))
                                    ' blnShiftChange is set when the first punch's hour falls
                                    ' outside the shift window, allowing one hour early before the
                                    ' in time. The branches split on whether the shift, the punch
                                    ' and the hour before the in time are AM or PM, and only whole
                                    ' hours are compared. Example: a 09:00 to 18:00 shift flags a
                                    ' 06:30 punch (6 is below 8 and 18) and a 19:10 punch (19 is
                                    ' above 18 and 9), but not an 08:40 punch.
                                    blnShiftChange = False
                                    ' Night shift, in PM and out AM: a punch between the out hour
                                    ' and the hour before the in time is flagged. For example, a
                                    ' 15:00 punch on a 22:00 to 06:00 shift is flagged, since 15
                                    ' is below 21 and above 6.
                                    If UCase(Strings.Right(Format(htShiftIn, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(htShiftOut, "hh:mm:ss tt"), 2)) = "AM" Then
                                        If Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftIn.AddHours(-1), "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) > Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) Then
                                            blnShiftChange = True
                                        ElseIf UCase(Strings.Right(Format(stim, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(htShiftOut, "hh:mm:ss tt"), 2)) = "AM" Then
                                            If Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) + 24 < Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) Then
                                                blnShiftChange = True
                                            End If
                                        ElseIf Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) Then
                                            blnShiftChange = True
                                        End If
                                    ElseIf UCase(Strings.Right(Format(stim, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(htShiftOut, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(htShiftIn, "hh:mm:ss tt"), 2)) = "AM" Then
                                        If Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftIn.AddHours(-1), "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) Then
                                            blnShiftChange = True
                                        ElseIf Hour(CDate(Format(stim, "hh:mm:ss tt"))) > Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) + 24 And Hour(CDate(Format(stim, "hh:mm:ss tt"))) > Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) + 24 Then
                                            blnShiftChange = True
                                        End If
                                    ElseIf UCase(Strings.Right(Format(stim, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(htShiftIn.AddHours(-1), "hh:mm:ss tt"), 2)) = "PM" Then
                                        If Hour(CDate(Format(stim, "hh:mm:ss tt"))) + 24 < Hour(CDate(Format(htShiftIn.AddHours(-1), "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) Then
                                            blnShiftChange = True
                                        ElseIf Hour(CDate(Format(stim, "hh:mm:ss tt"))) > Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) > Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) Then
                                            blnShiftChange = True
                                        End If
                                    ElseIf Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftIn.AddHours(-1), "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) Then
                                        blnShiftChange = True
                                    ElseIf Hour(CDate(Format(stim, "hh:mm:ss tt"))) > Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) > Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) Then
                                        blnShiftChange = True
                                    ElseIf dtDailyAttendance.Select("EmployeeID = " & iEmpName.ToString & " And AttendanceDate ='" & DateValue(iDate) & "' And AttendanceStatus ='IN'").Length > 0 Then
                                        tInTime = CDate(dtDailyAttendance.Select("EmployeeID = " & iEmpName.ToString & " And AttendanceDate ='" & DateValue(iDate) & "' And AttendanceStatus ='IN'")(0).Item("AttendanceTime"))
                                        If Hour(CDate(Format(stim, "hh:mm:ss tt"))) < Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) Then
                                            blnShiftChange = True
                                        ElseIf UCase(Strings.Right(Format(tInTime, "hh:mm:ss tt"), 2)) = "PM" Then
                                            If Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) + 24 - Hour(CDate(Format(tInTime, "hh:mm:ss tt"))) > 5 Then
                                                blnShiftChange = True
                                            End If
                                        ElseIf UCase(Strings.Right(Format(tInTime, "hh:mm:ss tt"), 2)) = "AM" AndAlso Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) - Hour(CDate(Format(tInTime, "hh:mm:ss tt"))) > 5 Then
                                            blnShiftChange = True
                                        End If
                                    End If
                                    ' A flagged punch looks for another shift among the employee's
                                    ' assignment rows with a different ShiftID, newest RDate first
                                    ' and then by SrNo. Only rows sharing the first row's RDate
                                    ' are tried, and the loop stops at the first older one.
                                    If blnShiftChange Then
                                        For iAlt As Integer = 0 To dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "' And ShiftID <>" & iCRot.ToString & " ", "RDate DESC,SrNo ASC").Length - 1
                                            If iAlt = 0 Then
                                                htIn1 = CDate(dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "' And ShiftID <>" & iCRot.ToString & " ", "RDate DESC,SrNo ASC")(iAlt).Item("RDate"))
                                            End If
                                            If IsDate(htIn1) Then
                                                If htIn1 = dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "' And ShiftID <>" & iCRot.ToString & " ", "RDate DESC,SrNo ASC")(iAlt).Item("RDate") Then
                                                    strHFilterShift = "BranchName='" + dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "' And ShiftID <>" & iCRot.ToString & " ", "RDate DESC,SrNo ASC")(iAlt).Item("Branch") + "'"
                                                    strHFilterShift = strHFilterShift & " And ShiftID=" & dsNew.Tables(0).Select("EmployeeID=" & iEmpName.ToString & " And RDate<='" & iDate & "' And ShiftID <>" & iCRot.ToString & " ", "RDate DESC,SrNo ASC")(iAlt).Item("ShiftID").ToString & ""
                                                    If dsShiftMaster.Tables(0).Select(strHFilterShift).Length > 0 Then
                                                        mShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName"))
                                                        strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode"))
                                                        If UCase(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("HalfDay")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("HalfDay"))) = UCase(Format(stim, "dddd")) Then
                                                            htShiftIn = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("HalfDayIn"))
                                                            htShiftOut = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("HalfDayOUT"))
                                                        Else
                                                            htShiftIn = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("InTime"))
                                                            htShiftOut = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("OutTime"))
                                                        End If
                                                        LncTFr = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeFrom")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeFrom"))
                                                        LncTTo = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeTo")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("LunchTimeTo"))
                                                        ' A candidate is adopted when the punch hour lies
                                                        ' between its in and out hours. Failing that, the in
                                                        ' time is moved an hour earlier and the test is
                                                        ' tried again. Example: for a 14:00 to 22:00 shift,
                                                        ' a 13:20 punch fails the first test (13 is below
                                                        ' 14) but passes once the in hour is 13.
                                                        If Hour(CDate(Format(stim, "hh:mm:ss tt"))) >= Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) <= Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) Then
                                                            iCRot = dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftID")
                                                            StrFilterShift = dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("BranchName")
                                                            mShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName"))
                                                            strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode"))
                                                            Exit For
                                                        End If
                                                        htShiftIn = htShiftIn.AddHours(-1)
                                                        If Hour(CDate(Format(stim, "hh:mm:ss tt"))) >= Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) And Hour(CDate(Format(stim, "hh:mm:ss tt"))) <= Hour(CDate(Format(htShiftOut, "hh:mm:ss tt"))) Then
                                                            iCRot = dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftID")
                                                            StrFilterShift = dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("BranchName")
                                                            mShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName"))
                                                            strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode"))
                                                            Exit For
                                                        End If
                                                        ' Covers candidates whose out hour is below their in
                                                        ' hour, such as 21:00 to 06:00, for which the range
                                                        ' test above cannot pass. For these, any punch from
                                                        ' the earlier in hour onward is adopted.
                                                        If Strings.Right(Format(htShiftIn, "hh:mm:ss tt"), 2) = "PM" And Hour(CDate(Format(stim, "hh:mm:ss tt"))) >= Hour(CDate(Format(htShiftIn, "hh:mm:ss tt"))) Then
                                                            iCRot = dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftID")
                                                            StrFilterShift = dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("BranchName")
                                                            mShiftName = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftName"))
                                                            strShiftCode = IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode")), "", dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("ShiftCode"))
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
                                ' One shift row per date is added here at the first punch. It
                                ' carries the rotation id, the possibly changed shift and branch,
                                ' and the employee's designation, department and class, with NULLs
                                ' stored as empty.
                                If iCRot > 0 And iRR > 0 Then
                                    drow = dtEmpDailyAttendance.NewRow()
                                    drow("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
                                    drow("EmployeeID") = iEmpName
                                    ' The row's date is the shift's start day. An AM punch on a
                                    ' night shift belongs to the previous day, and so does a punch
                                    ' from 00:00 to 04:59 when TPFormMain.LicenseTPCRN equals the
                                    ' fixed value tested. A PM punch on a shift whose in and out
                                    ' are both AM goes to the next day. Example: a 22:00 to 06:00
                                    ' shift with a 05:50 punch gives the day before.
                                    If UCase(Strings.Right(Format(htShiftIn, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(htShiftOut, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(stim, "hh:mm:ss tt"), 2)) = "AM" Then
                                        drow("AttendanceDate") = Format(iDate.AddDays(-1), "dd/MM/yyyy")
                                    ElseIf UCase(Strings.Right(Format(stim, "hh:mm:ss tt"), 2)) = "AM" And (stim.Hour >= 0 And stim.Hour <= 4) And TPFormMain.LicenseTPCRN = "1579421916" Then
                                        drow("AttendanceDate") = Format(iDate.AddDays(-1), "dd/MM/yyyy")
                                    ElseIf UCase(Strings.Right(Format(htShiftIn, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(htShiftOut, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(stim, "hh:mm:ss tt"), 2)) = "PM" Then
                                        drow("AttendanceDate") = Format(iDate.AddDays(1), "dd/MM/yyyy")
                                    Else
                                        drow("AttendanceDate") = Format(iDate, "dd/MM/yyyy")
                                    End If
                                    drow("ShiftID") = iCRot
                                    drow("RotationID") = iRR
                                    drow("Branch") = StrFilterShift
                                    drow("Designation") = IIf(IsDBNull(dtEmpInfo.Select(StrFilter)(0).Item("Designation")), "", dtEmpInfo.Select(StrFilter)(0).Item("Designation"))
                                    drow("Department") = IIf(IsDBNull(dtEmpInfo.Select(StrFilter)(0).Item("Department")), "", dtEmpInfo.Select(StrFilter)(0).Item("Department"))
                                    drow("Category") = IIf(IsDBNull(dtEmpInfo.Select(StrFilter)(0).Item("Class")), "", dtEmpInfo.Select(StrFilter)(0).Item("Class"))
                                    drow("ShiftName") = mShiftName
                                    ' NightShift is 1 exactly when the in time is PM and the out
                                    ' time is AM.
                                    If Strings.Right(Format(htShiftIn, "hh:mm:ss tt"), 2) = "PM" And Strings.Right(Format(htShiftOut, "hh:mm:ss tt"), 2) = "AM" Then
                                        drow("NightShift") = 1
                                    Else
                                        drow("NightShift") = 0
                                    End If
                                    dtEmpDailyAttendance.Rows.Add(drow)
                                End If
                            End If
                            ' With break exclusion on and a lunch end set, the first punch at or
                            ' after the lunch-end hour on this date becomes an IN and skips the
                            ' usual toggle. Example: lunch 13:00 to 14:00 with punches at 09:00,
                            ' 13:05, 14:10 and 18:00. The 14:10 punch is stored as IN directly. At
                            ' 18:00 an IN at or after 14:00 already exists, so that punch goes
                            ' through the toggle below and becomes OUT.
                            If blnExcludeBreakTimeFromDailyAttendance And Trim(LncTTo) <> "" Then
                                dtLunchFrom = CDate(LncTFr)
                                dtLunchTo = CDate(LncTTo)
                                ' tLunchEnd combines the punch date with the lunch-end time of
                                ' day, so the duplicate check compares full date-times.
                                tLunchEnd = CDate(Format(iDate, "dd/MM/yyyy").ToString & Space(1) & TimeValue(dtLunchTo))
                                If Hour(tIn) >= Hour(dtLunchTo) And dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & iDate & "' And AttendanceTime>='" & tLunchEnd & "' And AttendanceStatus='IN'").Length = 0 AndAlso (iCRot > 0 And iRR > 0) Then
                                    drow = dtDailyAttendance.NewRow()
                                    drow("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
                                    drow("EmployeeID") = iEmpName
                                    drow("AttendanceDate") = Format(iDate, "dd/MM/yyyy")
                                    drow("AttendanceStatus") = "IN"
                                    drow("AttendanceTime") = tIn
                                    drow("ReasonIfAny") = ""
                                    dtDailyAttendance.Rows.Add(drow)
                                    ' Continue For moves on to the next punch of this date, since
                                    ' the loop over K is the innermost one.
                                    Continue For
                                End If
                            End If
                            StrFilterRot = "ShiftID=" & iCRot.ToString
                            ' The status logic reads the shift's normal InTime and OutTime and
                            ' needs a ShiftMaster row matching strHFilterShift. With none, the
                            ' indexing raises and the error handler ends the run.
                            tShiftIn = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("InTime"))
                            tShiftOut = CDate(dsShiftMaster.Tables(0).Select(strHFilterShift)(0).Item("OutTime"))
                            ' strStatus is the last status stored for the shift's start date,
                            ' which is chosen by the same rules as the shift row's date. That is
                            ' the previous day for night-shift morning punches and for the 00:00
                            ' to 04:59 case under the tested licence value, the next day for PM
                            ' punches on all-AM shifts, and otherwise the punch date. With no rows
                            ' for that date, the status is OUT.
                            If UCase(Strings.Right(Format(tShiftIn, "hh:mm:ss tt"), 2)) = "PM" And UCase(Strings.Right(Format(tShiftOut, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(tIn, "hh:mm:ss tt"), 2)) = "AM" Then
                                If dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate.AddDays(-1), "dd/MM/yyyy") & "'").Length > 0 Then
                                    strStatus = UCase(dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate.AddDays(-1), "dd/MM/yyyy") & "'")(dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate.AddDays(-1), "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                    ' When the last status is OUT and the multiple-instance
                                    ' register is off, the status becomes IN, so the punch below
                                    ' is stored as another OUT; with the register on, punches
                                    ' alternate. Example: punches at 09:00, 13:00, 14:00 and 18:00
                                    ' on a day shift give IN, OUT, IN, OUT with the register on,
                                    ' and IN, OUT, OUT, OUT with it off.
                                    If strStatus = "OUT" And Not blnUseMultipleInstanceAttendanceRegister Then
                                        strStatus = "IN"
                                    End If
                                Else
                                    strStatus = "OUT"
                                End If
                            ElseIf UCase(Strings.Right(Format(tIn, "hh:mm:ss tt"), 2)) = "AM" And (tIn.Hour >= 0 And tIn.Hour <= 4) And TPFormMain.LicenseTPCRN = "1579421916" Then
                                If dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate.AddDays(-1), "dd/MM/yyyy") & "'").Length > 0 Then
                                    strStatus = UCase(dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate.AddDays(-1), "dd/MM/yyyy") & "'")(dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate.AddDays(-1), "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                    If strStatus = "OUT" And Not blnUseMultipleInstanceAttendanceRegister Then
                                        strStatus = "IN"
                                    End If
                                Else
                                    strStatus = "OUT"
                                End If
                            ElseIf UCase(Strings.Right(Format(tShiftIn, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(tShiftOut, "hh:mm:ss tt"), 2)) = "AM" And UCase(Strings.Right(Format(tIn, "hh:mm:ss tt"), 2)) = "PM" Then
                                If dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate.AddDays(1), "dd/MM/yyyy") & "'").Length > 0 Then
                                    strStatus = UCase(dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate.AddDays(1), "dd/MM/yyyy") & "'")(dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate.AddDays(1), "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                    If strStatus = "OUT" And Not blnUseMultipleInstanceAttendanceRegister Then
                                        strStatus = "IN"
                                    End If
                                Else
                                    strStatus = "OUT"
                                End If
                            ElseIf dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate, "dd/MM/yyyy") & "'").Length > 0 Then
                                strStatus = UCase(dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate, "dd/MM/yyyy") & "'")(dtDailyAttendance.Select("EmployeeID=" & iEmpName.ToString & " And AttendanceDate='" & Format(iDate, "dd/MM/yyyy") & "'").Length - 1).Item("AttendanceStatus"))
                                If strStatus = "OUT" And Not blnUseMultipleInstanceAttendanceRegister Then
                                    strStatus = "IN"
                                End If
                            Else
                                strStatus = "OUT"
                            End If
                            ' The stored status is the opposite of strStatus. The row is always
                            ' dated iDate, even when strStatus came from the day before or after.
                            If strStatus = "OUT" Then
                                If iCRot > 0 And iRR > 0 Then
                                    drow = dtDailyAttendance.NewRow()
                                    drow("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
                                    drow("EmployeeID") = iEmpName
                                    drow("AttendanceDate") = Format(iDate, "dd/MM/yyyy")
                                    drow("AttendanceStatus") = "IN"
                                    drow("AttendanceTime") = tIn
                                    drow("ReasonIfAny") = ""
                                    dtDailyAttendance.Rows.Add(drow)
                                End If
                            ElseIf iCRot > 0 And iRR > 0 Then
                                drow = dtDailyAttendance.NewRow()
                                drow("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
                                drow("EmployeeID") = iEmpName
                                drow("AttendanceDate") = Format(iDate, "dd/MM/yyyy")
                                drow("AttendanceStatus") = "OUT"
                                drow("AttendanceTime") = tIn
                                drow("ReasonIfAny") = ""
                                dtDailyAttendance.Rows.Add(drow)
                            End If
                        Next
                    End If
                    ' Setting ImportFlag keeps the row out of the next run's query. Deleted rows
                    ' are skipped because writing to them throws.
                    If drLog.RowState <> DataRowState.Deleted Then drLog("ImportFlag") = 1
                    ' All three tables are written back after every log row, each through a fresh
                    ' SqlCommandBuilder that generates the insert, update and delete commands. So
                    ' when an error occurs, everything saved for earlier log rows is already in
                    ' the database.
                    cb = New SqlClient.SqlCommandBuilder(daEmpDailyAttendanceDetails)
                    daEmpDailyAttendanceDetails.Update(dsEmpDailyAttendanceDetails, "EmpDailyAttendance")
                    dsEmpDailyAttendanceDetails.AcceptChanges()
                    cb = New SqlClient.SqlCommandBuilder(daDailyAttendance)
                    daDailyAttendance.Update(dsDailyAttendance, "DailyAttendance")
                    dsDailyAttendance.AcceptChanges()
                    cb = New SqlClient.SqlCommandBuilder(da)
                    da.Update(DtAttendanceMachineLogs)
                    DtAttendanceMachineLogs.AcceptChanges()
                Next
            End If
        Next
        ' A final write runs only when at least one log employee matched EmployeeInfo, and it
        ' sends whatever changes are still pending.
        If StrN <> "" Then
            cb = New SqlClient.SqlCommandBuilder(daEmpDailyAttendanceDetails)
            daEmpDailyAttendanceDetails.Update(dsEmpDailyAttendanceDetails, "EmpDailyAttendance")
            cb = New SqlClient.SqlCommandBuilder(daDailyAttendance)
            daDailyAttendance.Update(dsDailyAttendance, "DailyAttendance")
            cb = New SqlClient.SqlCommandBuilder(da)
            da.Update(DtAttendanceMachineLogs)
        End If
        ' The message appears on every run that reaches this point, including a run that imported
        ' nothing.
        MsgBox("Attendance Imported Successfully", MsgBoxStyle.Information)
ExitHere:
        TPFormMain.StrSql = Nothing
        Exit Sub
' Errors.LogError receives the error text and this routine's name. Resume ExitHere then clears the
' shared SQL text and leaves, so no success message is shown.
ErrHandler:
        Errors.LogError(Err.Description, "frmOrganizationIndex - AutoSaveAttendance", True)
        Resume ExitHere
    End Sub
End Class
