' Builds the attendance grid sprDatewise_Sheet1 for the single date in mskAttenDate. One SQL query
' returns every active employee joined with that day's punches and daily shift details. Each
' employee is then resolved to a shift, a shift master row and rule rows held in form-level
' DataSets, falling back to the latest dated shift assignment and to 'Default Rule' rows when no
' specific match exists. Punches become in/out row pairs with worked hours, and the day then takes
' one of three routes: weekly off, hourly banding into a day count plus overtime, or fixed-shift
' rules giving late and early figures, overtime and a present, half or absent status. Rows still
' at 0 or Absent at that point are checked against holidays and leave, and the grid row pointer k
' is shared by all employees, so each one's rows follow the previous one's in query order.
Imports System.Data.SqlClient
Partial Public Class frmMultipleInstancesAttendanceCalculation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs the form-level sets dsShiftDetails, dsEmployeeWiseWeeklyOff, OvertimeLimit,
    ''' dsShiftRule, dsShiftDayHrsBifurcation, dsShiftMaster, dsHoliday, dsLeaveManagement and
    ''' dsAttendanceCode to be loaded before it runs, each read through Tables(0). mskAttenDate must
    ''' hold text DateValue can parse. Any failure along the way is caught at the end and stops the
    ''' whole run.
    ''' </summary>
    Private Sub ComputeDailyAttendanceRegister()
        ' dtLastPunchTime ends up holding the first IN punch and dtPunchTime the last OUT punch of
        ' the day. strSft and strYd hold the same two times as text, so IsDate can tell whether
        ' each one was found.
        Dim dtPunchTime As DateTime, dtLastPunchTime As DateTime, dtShiftStartTime As DateTime, dtShiftEndTime As DateTime
        Dim strSft As String, strYd As String, strFilter As String, strWeeklyOff1 As String, strWeeklyOff2 As String
        Dim strShiftFilter As String, strNM As String, dblNH As Double
        Dim dblOTHrs As Double, dbFractionHrInIntervals As Double
        Dim dbExcessHrAfterDaysCount As Double, dblShiftTotalHrs As Double
        Dim dblRoundedDailyHrs As Double, dblTempOT As Double, strSubFilter As String
        Dim strCommonFilter As String, C As Integer, r As Integer, strPattern As String
        Dim dblMinOTHrs As Double, strAttBranch As String
        Dim dblWorkingHr As Double, strAttCodeColor As String
        Dim blnSpellPresent As Boolean, dblGraceTimeIn As Double
        Dim dblCominedGracePeriod As Double, dblLateArrival As Double
        Dim dblEarlyDeparture As Double, dblGraceTimeOut As Double
        Dim dblT2Hrs2 As Double, dblT1Hrs2 As Double, strHolidayPattern As String
        Dim strHalfDayOff As String, AttendanceDate As DateTime, strFinalAttStatus As String
        Dim intYearMnth As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim SDAAttendance As New SqlDataAdapter, SDAShoftMaster As New SqlDataAdapter
            Dim dtsAttendance As New DataSet, dtsShifts As New DataSet
            Dim dtMainEmpAtt As New DataTable, dtAttendanceList As New DataTable
            ' Setting RowCount to 0 drops every row from the previous run before 50 blank rows are
            ' added. The loops grow the sheet one row at a time beyond that.
            sprDatewise_Sheet1.RowCount = 0
            sprDatewise_Sheet1.RowCount = 50

            ' The query starts from EmployeeInfo, so employees without punches still appear, with
            ' null punch and shift columns that later map ShiftID to -1. Dates are compared as
            ' style 101 text (mm/dd/yyyy), so the time part of AttendanceDate is ignored, and the
            ' form date is formatted MM/dd/yyyy to match. Only employees whose LeavingDate is
            ' null, empty or the blank masked value are kept.
            TPFormMain.StrSql = "Select M.EmployeeID as MasterID,M.FirstName,M.MiddleName,M.LastName,M.EmpID,M.Department as MasterDept,M.Class as MasterClass,M.WeeklyOFF As MasterWeeklyOFF,X.* From [EmployeeInfo] M LEFT JOIN (Select A.EmployeeID,A.AttendanceDate,A.AttendanceStatus,A.AttendanceTime,B.* From [Daily Attendance] A LEFT JOIN (Select Branch as ShiftBranch,ShiftID,Department As ShiftDept,Category as ShiftClass,EmployeeID as DailyEmpID, AttendanceDate As AttDate From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ") B On A.EmployeeID=B.DailyEmpID And convert(nvarchar,A.AttendanceDate,101)=Convert(nvarchar,B.AttDate,101) Where  convert(nvarchar,A.AttendanceDate,101)='" & Format(DateValue(mskAttenDate.Text), "MM/dd/yyyy") & "') X On M.EmployeeID=X.EmployeeID Where M.DeductorID=" & TPFormMain.intDeductorId.ToString & " And (M.LeavingDate Is Null Or M.LeavingDate = '' Or LeavingDate ='  /  /    ') "
            ' Index 0 of each combo means no filter. Any other choice adds a parameterised match
            ' that ignores case, because the SQL upper-cases the column and the AddWithValue calls
            ' below upper-case the combo text.
            If cboBranch.SelectedIndex > 0 Then
                TPFormMain.StrSql = TPFormMain.StrSql & " And Upper(M.Branch)=@Branch"
            End If
            If cboDepartment.SelectedIndex > 0 Then
                TPFormMain.StrSql = TPFormMain.StrSql & " And Upper(M.Department)=@Department"
            End If

            ' AttendanceTime is the last sort key, so each employee's punches arrive in time
            ' order, which the IN/OUT pairing loop below relies on.
            If TPFormMain.blnAlwaysSortEmployeeByCode Then
                TPFormMain.StrSql = TPFormMain.StrSql & " Order By M.EmpID,X.AttendanceTime"
            Else
                TPFormMain.StrSql = TPFormMain.StrSql & " Order By M.FirstName,M.MiddleName,M.LastName,X.AttendanceTime"
            End If

            dtsAttendance.Clear()
            ' Parameters added here must follow the same two conditions that appended @Branch and
            ' @Department above, or the query and its parameters fall out of step.
            Dim SDAHoliday As New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
            If cboBranch.SelectedIndex > 0 Then
                SDAHoliday.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            End If
            If cboDepartment.SelectedIndex > 0 Then
                SDAHoliday.SelectCommand.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
            End If
            ' Fill adds the rows to a new table named Attendance, which is Tables(0) because the
            ' data set was empty.
            SDAHoliday.Fill(dtsAttendance, "Attendance")
            ' ToTable with distinct set to True keeps one row per MasterID, so the outer loop
            ' visits each employee once even when they have many punch rows.
            dtAttendanceList = dtsAttendance.Tables(0).DefaultView.ToTable(True, "MasterID")
            ' k is the index of the last grid row written and is never reset per employee;
            ' starting at -1 makes the first increment land on row 0.
            Dim k As Integer = -1
            For iCount As Integer = 0 To dtAttendanceList.Rows.Count - 1
                ' MasterID is numeric, so the filter value needs no quotes.
                strFilter = "MasterID=" & dtAttendanceList.Rows(iCount).Item("MasterID").ToString & ""
                ' Only the employee's first joined row is read for shift data. A null ShiftID (no
                ' matching daily details row) becomes -1 and triggers the fallback lookup below.
                ' Select runs again on each access, so every repeated Select(strFilter)(0) in this
                ' loop reads the same first row.
                Dim sftID As Integer = CInt(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftID")), -1, dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftID")))
                ' strSubFilter is written in dsShiftMaster's column names (BranchName, ShiftID). A
                ' null branch becomes an empty string, so such an employee can only match a shift
                ' master row with an empty BranchName.
                strSubFilter = "BranchName='" & IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")) & "'"
                strSubFilter = strSubFilter & " And ShiftID=" & sftID.ToString & ""
                ' These flags and totals are declared inside the loop, so each employee starts
                ' with False, 0 and an empty holiday pattern.
                Dim blnShiftOverRide As Boolean = False, blnWeeklyOffChanged As Boolean = False, blnWeeklyOffTypeSuccessiveHoliday As Boolean = False
                Dim dblTotWorkingHrs As Double = 0, dblMaxDailyHrs As Double = 0, dblDayWorkingHrs As Double = 0, dblMinHrsForOT As Double = 0
                Dim dblHoliDayWorkingHrs As Double = 0, dblWeeklyOffWorkingHrs As Double = 0, dblLeaveWorkingHrs As Double = 0, strHPattern As String = ""
                Dim lngMasterID As Long = dtAttendanceList.Rows(iCount).Item("MasterID")
                Dim dtWeeklyOffStartDate As Date, WeeklyOffCurDate As Date
                ' sftID -1 means the query found no shift for this date. The latest dsShiftDetails
                ' row with RDate on or before the date (sorted RDate DESC) then supplies the shift
                ' and branch. If no such row exists, sftID stays -1 and the employee gets no grid
                ' row at all.
                If sftID = -1 Then
                    'Called through Weekly Off//Status Changed
                    Dim dtShiftINTime As Date
                    ' The attendance date is the cut-off for shift assignments, so an assignment
                    ' taking effect after this day is ignored.
                    dtShiftINTime = DateValue(mskAttenDate.Text)
                    strAttBranch = ""
                    If dsShiftDetails.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And RDate<='" & CStr(dtShiftINTime) & "'", "RDate DESC").Length > 0 Then
                        sftID = CInt(IIf(IsDBNull(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And RDate<='" & CStr(dtShiftINTime) & "'", "RDate DESC")(0).Item("ShiftID")), -1, dsShiftDetails.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And RDate<='" & CStr(dtShiftINTime) & "'", "RDate DESC")(0).Item("ShiftID")))
                        strAttBranch = IIf(IsDBNull(dsShiftDetails.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And RDate<='" & CStr(dtShiftINTime) & "'", "RDate DESC")(0).Item("Branch")), "", dsShiftDetails.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And RDate<='" & CStr(dtShiftINTime) & "'", "RDate DESC")(0).Item("Branch"))
                        strSubFilter = "BranchName='" & strAttBranch & "'"
                        strSubFilter = strSubFilter & " And ShiftID=" & sftID.ToString & ""
                        ' Rows resolved this way are treated as having no usable punches. The
                        ' shift-master branch below writes a single status-only row for them
                        ' instead of pairing punches.
                        blnWeeklyOffChanged = True
                    End If
                End If
                ' Both -1 and 0 skip the employee entirely, so only positive shift IDs produce
                ' output.
                If sftID > 0 Then
                    ' Any employee-wise weekly-off setup effective on or before the date switches
                    ' weekly-off detection from the shift's two fixed weekdays to the per-employee
                    ' schedule read further down.
                    If dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'").Length > 0 Then
                        blnWeeklyOffTypeSuccessiveHoliday = True
                    End If
                    ' Compute returns DBNull when the employee has no OvertimeLimit rows, and that
                    ' becomes 0. With several rows, their MinOTHrs values are summed. The total is
                    ' later passed to ConvertMinitsToHour, so it is handled as minutes.
                    dblMinHrsForOT = CDbl(IIf(IsDBNull(OvertimeLimit.Tables(0).Compute("Sum(MinOTHrs)", "EmployeeID=" & dtAttendanceList.Rows(iCount).Item("MasterID").ToString & "")), 0, OvertimeLimit.Tables(0).Compute("Sum(MinOTHrs)", "EmployeeID=" & dtAttendanceList.Rows(iCount).Item("MasterID").ToString & "")))
                    ' strShiftFilter targets dsShiftRule by shift and branch. When the joined
                    ' ShiftBranch is null, the branch found through dsShiftDetails (strAttBranch)
                    ' is used instead.
                    strShiftFilter = "ShiftID=" & sftID.ToString & " And BranchName='" & IIf(CStr(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")))) = "-1", strAttBranch, IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch"))) & "'"
                    ' Department and level come from the daily details row when present, otherwise
                    ' from the employee master. If no rule row exists for that exact shift,
                    ' branch, department and level, the rule filter falls back to the row marked
                    ' 'Default Rule' for both. Otherwise the same department and level are added
                    ' to strSubFilter, so the shift master lookup is equally specific.
                    If dsShiftRule.Tables(0).Select(strSubFilter & " And Department='" & IIf(CStr(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept")))) = "-1", IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterDept")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterDept")), IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept"))) & "' And Level='" & IIf(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass"))) = "-1", IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterClass")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterClass")), IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass"))) & "'").Length = 0 Then
                        strShiftFilter = strShiftFilter & " And Department='Default Rule' And Level='Default Rule'"
                    Else
                        'Change the SubFilter Value to include Applicable Department and Level Rule
                        strSubFilter = strSubFilter & " And Department='" & IIf(CStr(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept")))) = "-1", IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterDept")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterDept")), IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept"))) & "' And Level='" & IIf(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass"))) = "-1", IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterClass")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterClass")), IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass"))) & "'"
                    End If
                    ' strCommonFilter uses dsShiftDayHrsBifurcation's own column names (Branch
                    ' rather than BranchName). It keeps only rows flagged
                    ' HourlyCalculationApplicable, and finding such rows is what turns on the
                    ' hourly path.
                    strCommonFilter = "ShiftID=" & sftID.ToString & " And Branch='" & IIf(CStr(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")))) = "-1", strAttBranch, IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch"))) & "' And Department='" & IIf(CStr(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept")))) = "-1", IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterDept")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterDept")), IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftDept"))) & "' And Level='" & IIf(CStr(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass")))) = "-1", IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterClass")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("MasterClass")), IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftClass"))) & "' And HourlyCalculationApplicable =1 "
                    ' The exact department and level match is tried first. Failing that, the
                    ' branch's 'Default Rule' rows are used, and strCommonFilter is rewritten to
                    ' select them, so the band lookup later reads the same rows that switched the
                    ' path on.
                    If dsShiftDayHrsBifurcation.Tables(0).Select(strCommonFilter).Length > 0 Then
                        blnShiftOverRide = True
                    ElseIf dsShiftDayHrsBifurcation.Tables(0).Select("ShiftID=" & sftID.ToString & " And Branch='" & IIf(CStr(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")))) = "-1", strAttBranch, IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch"))) & "' And Department='Default Rule' And Level='Default Rule'And HourlyCalculationApplicable =1 ").Length > 0 Then
                        blnShiftOverRide = True
                        strCommonFilter = "ShiftID=" & sftID.ToString & " And Branch='" & IIf(CStr(CStr(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")), "-1", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")))) = "-1", strAttBranch, IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("ShiftBranch"))) & "' And Department='Default Rule' And Level='Default Rule' And HourlyCalculationApplicable = 1"
                    End If

                    ' Without a shift master row, nothing is written for the employee, not even a
                    ' status row.
                    If dsShiftMaster.Tables(0).Select(strSubFilter).Length > 0 Then
                        ' strNM holds the weekday name that is a half day for this shift. It is
                        ' compared with Format(date, "dddd"), so both must use the same day-name
                        ' spelling.
                        strNM = CStr(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("HalfDay")), "", dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("HalfDay")))
                        strWeeklyOff1 = CStr(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("WeekDayOff1")), "", dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("WeekDayOff1")))
                        strWeeklyOff2 = CStr(IIf(IsDBNull(dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("WeekDayOff2")), "", dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("WeekDayOff2")))
                        ' Status-only path: one grid row with identity and a default status,
                        ' followed by the weekly-off, holiday and leave checks. No punch times or
                        ' hours are filled in.
                        If blnWeeklyOffChanged = True Then
                            k = k + 1
                            ' The sheet is grown whenever k reaches its last row, so at least one
                            ' spare row always follows the row being written.
                            If k >= sprDatewise_Sheet1.RowCount - 1 Then
                                sprDatewise_Sheet1.RowCount = sprDatewise_Sheet1.RowCount + 1
                            End If

                            ' The holiday pattern is read here because this path skips the rule
                            ' block further down that also reads it, and the holiday check at the
                            ' end needs it.
                            If dsShiftRule.Tables(0).Select(strShiftFilter).Length > 0 Then
                                strHPattern = CStr(IIf(IsDBNull(dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("HPattern")), "", dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("HPattern")))
                            End If
                            ' Columns used throughout: 0 MasterID, 1 EmpID, 2 full name, 6 in
                            ' time, 7 out time, 8 hours for that pair, 9 day total, 10 overtime,
                            ' 11 late arrival, 12 early departure, 14 status code.
                            sprDatewise_Sheet1.Cells(k, 0).Text = dtAttendanceList.Rows(iCount).Item("MasterID")
                            sprDatewise_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("EmpID")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("EmpID"))
                            sprDatewise_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("FirstName")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("FirstName"))
                            ' Names are joined with single spaces and trimmed between steps. A
                            ' missing middle name therefore leaves one space between first and
                            ' last name rather than two, and the outer Trim drops the trailing
                            ' space when the last name is missing.
                            sprDatewise_Sheet1.Cells(k, 2).Text = Trim(sprDatewise_Sheet1.Cells(k, 2).Text) & Space(1) & IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("MiddleName")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("MiddleName"))
                            sprDatewise_Sheet1.Cells(k, 2).Text = Trim(Trim(sprDatewise_Sheet1.Cells(k, 2).Text) & Space(1) & IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("LastName")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("LastName")))
                            ' The default status is 0 under hourly calculation, where column 14
                            ' carries a day count, and Absent otherwise. These are the two values
                            ' the holiday and leave step at the end looks for.
                            If blnShiftOverRide = True Then
                                sprDatewise_Sheet1.Cells(k, 14).Text = (0)
                            Else
                                sprDatewise_Sheet1.Cells(k, 14).Text = Absent
                            End If
                            ' An employee-wise weekly off takes priority over the shift's weekday
                            ' fields. Whenever it matches, Continue For moves on to the next
                            ' employee, which also skips the holiday and leave step, so the
                            ' weekly-off code stays.
                            If blnWeeklyOffTypeSuccessiveHoliday = True Then
                                ' The most recent setup on or before the date (WEF DESC) decides
                                ' the schedule. Its WEF value is then used to pick only the rows
                                ' belonging to that same setup.
                                dtWeeklyOffStartDate = CDate(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WEF"))
                                ' A null WeeklyOffType counts as True, meaning a weekday rule with
                                ' an instance such as First or Every Week. False means a list of
                                ' explicit dates matched through WeeklyDate.
                                If IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WeeklyOffType")), True, dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WeeklyOffType")) = True Then
                                    ' Only a row whose WeeklyOff equals this date's weekday name
                                    ' can apply. If none exists, the date is not a weekly off
                                    ' under this setup.
                                    If dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'").Length > 0 Then
                                        WeeklyOffCurDate = CDate(DateValue(mskAttenDate.Text))
                                        ' Builds the text "01/" plus the month and year of the
                                        ' attendance date and parses it with DateValue, as the
                                        ' starting point for finding the weekday's first
                                        ' occurrence in the month.
                                        WeeklyOffCurDate = DateValue("01/" & Month(WeeklyOffCurDate).ToString & "/" & Year(WeeklyOffCurDate).ToString)
                                        ' Moves from that start to the first date in the month
                                        ' that falls on the attendance weekday. Example: if day 1
                                        ' is a Wednesday (3) and the date is a Saturday (6), then
                                        ' 3 <= 6 and 3 days are added, reaching day 4. If day 1 is
                                        ' a Friday (5) and the date is a Tuesday (2), 3 days are
                                        ' subtracted and 7 added, reaching day 5.
                                        If WeeklyOffCurDate.DayOfWeek <= DateValue(mskAttenDate.Text).DayOfWeek Then
                                            WeeklyOffCurDate = WeeklyOffCurDate.AddDays(DateValue(mskAttenDate.Text).DayOfWeek - WeeklyOffCurDate.DayOfWeek)
                                        Else
                                            WeeklyOffCurDate = WeeklyOffCurDate.AddDays(0 - (WeeklyOffCurDate.DayOfWeek - DateValue(mskAttenDate.Text).DayOfWeek))
                                            WeeklyOffCurDate = DateAdd(DateInterval.Day, 7, WeeklyOffCurDate)
                                        End If
                                        WeeklyOffCurDate = WeeklyOffCurDate.AddDays(DateValue(mskAttenDate.Text).DayOfWeek - WeeklyOffCurDate.DayOfWeek)
                                        ' A null WeeklyOffInstance counts as Every Week, so every
                                        ' occurrence of the weekday is off.
                                        If IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Every Week", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Every Week" Then
                                            ' Column 0 of the attendance code row is the code
                                            ' shown, and column 1 its colour as a number for
                                            ' Color.FromArgb. An empty colour leaves the cell's
                                            ' back colour unchanged. Colour text that is not a
                                            ' number, or is outside the Integer range, throws; the
                                            ' Catch below then logs it and the run stops.
                                            sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                            strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                            If Trim(strAttCodeColor) = "" Then
                                            Else
                                                sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                            End If
                                            Continue For
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "First", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "First" Then
                                            ' First matches only the occurrence computed above,
                                            ' while Second, Third and Fourth add 7, 14 and 21
                                            ' days. Continuing the Saturday example, day 4 is
                                            ' First, day 11 Second, day 18 Third and day 25
                                            ' Fourth. No instance ever matches a fifth occurrence.
                                            If DateValue(mskAttenDate.Text) = WeeklyOffCurDate Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If

                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Second", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Second" Then
                                            If DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 7, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Third", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Third" Then
                                            If DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 14, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Fourth", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Fourth" Then
                                            If DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 21, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Second & Fourth", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Second & Fourth" Then
                                            ' Second & Fourth matches the +7 and +21 occurrences,
                                            ' which are days 11 and 25 in the example.
                                            If DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 7, WeeklyOffCurDate) Or DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 21, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "First & Third", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "First & Third" Then
                                            ' First & Third matches the first occurrence and the
                                            ' +14 one, which are days 4 and 18 in the example.
                                            If DateValue(mskAttenDate.Text) = WeeklyOffCurDate Or DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 14, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        End If
                                    End If
                                ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WeeklyOffType")), True, dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WeeklyOffType")) = False Then
                                    If dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And Wef='" & dtWeeklyOffStartDate & "' And WeeklyDate='" & DateValue(mskAttenDate.Text) & "'").Length > 0 Then
                                        sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                        strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                        If Trim(strAttCodeColor) = "" Then
                                        Else
                                            sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                        End If
                                        Continue For
                                    End If
                                End If
                            ElseIf TPFormMain.blnExcludeWeeklyOffAttendance = True And (UCase(Format(DateValue(mskAttenDate.Text), "dddd")) = UCase(strWeeklyOff1) Or UCase(Format(DateValue(mskAttenDate.Text), "dddd")) = UCase(strWeeklyOff2)) Or (UCase(Format(DateValue(mskAttenDate.Text), "dddd")) = UCase(strWeeklyOff1) Or UCase(Format(DateValue(mskAttenDate.Text), "dddd")) = UCase(strWeeklyOff2)) Then
                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                If Trim(strAttCodeColor) = "" Then
                                Else
                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                End If
                                Continue For
                            End If
                        Else
                            ' Punch path for employees with a daily details row. Shift start and
                            ' end come from HalfDayIn/HalfDayOut on the half-day weekday and from
                            ' INTime/OutTime on other days, and they feed the late and early
                            ' minute figures below.
                            If Format(DateValue(mskAttenDate.Text), "dddd") = strNM Then
                                dtShiftStartTime = CDate(dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("HalfDayIn"))
                                dtShiftEndTime = CDate(dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("HalfDayOut"))
                            Else
                                dtShiftStartTime = CDate(dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("INTime"))
                                dtShiftEndTime = CDate(dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("OutTime"))
                            End If
                            Dim dtShiftAllowedLunchTimeFrom As DateTime = CDate(dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("LunchTimeFrom"))
                            Dim dtShiftAllowedLunchTimeTo As DateTime = CDate(dsShiftMaster.Tables(0).Select(strSubFilter)(0).Item("LunchTimeTo"))

                            ' strSft is seeded with the text of a Boolean, which IsDate rejects,
                            ' and strYd and the late/early minutes are cleared. Late arrival and
                            ' early departure are therefore computed only when an IN or OUT punch
                            ' replaces them below, and nothing carries over from the previous
                            ' employee.
                            strSft = CStr(strYd = "")
                            strYd = "" : dblLateArrival = 0 : dblEarlyDeparture = 0
                            If blnWeeklyOffChanged = True Then
                            Else
                                If dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='IN'").Length > 0 Then
                                    ' The first IN row that Select returns supplies the arrival
                                    ' time used for late arrival.
                                    strSft = IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='IN'")(0).Item("AttendanceTime")), "", dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='IN'")(0).Item("AttendanceTime"))
                                    dtLastPunchTime = CDate(CDate(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='IN'")(0).Item("AttendanceTime")), "", dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='IN'")(0).Item("AttendanceTime"))))
                                End If
                                If dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='OUT'").Length > 0 Then
                                    ' The last OUT row that Select returns (index Length - 1)
                                    ' supplies the departure time. With OUTs at 13:00 and 18:00 in
                                    ' that order, 18:00 is used for early departure.
                                    strYd = IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='OUT'")(dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='OUT'").Length - 1).Item("AttendanceTime")), "", dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='OUT'")(dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='OUT'").Length - 1).Item("AttendanceTime"))
                                    dtPunchTime = CDate(CDate(IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='OUT'")(dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='OUT'").Length - 1).Item("AttendanceTime")), "", dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='OUT'")(dtsAttendance.Tables(0).Select(strFilter & " And AttendanceStatus='OUT'").Length - 1).Item("AttendanceTime"))))
                                End If
                            End If

                            ' Each IN opens a new grid row and an OUT fills the out column of the
                            ' row opened by the latest IN; an OUT as the first punch opens its own
                            ' row. Punches therefore pair up in time order, and repeated INs give
                            ' rows with no out time.
                            For r = 0 To dtsAttendance.Tables(0).Select(strFilter).Length - 1

                                dblT1Hrs2 = 0
                                If IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(r).Item("AttendanceStatus")), "", dtsAttendance.Tables(0).Select(strFilter)(r).Item("AttendanceStatus")) = "IN" Or blnWeeklyOffChanged = True Then
                                    k = k + 1
                                    If k >= sprDatewise_Sheet1.RowCount - 1 Then
                                        sprDatewise_Sheet1.RowCount = sprDatewise_Sheet1.RowCount + 1
                                    End If
                                    ' Value is set rather than Text so the cell keeps the DateTime
                                    ' that is read back through CType once the pair is complete.
                                    sprDatewise_Sheet1.Cells(k, 6).Value = dtsAttendance.Tables(0).Select(strFilter)(r).Item("AttendanceTime")
                                ElseIf dtsAttendance.Tables(0).Select(strFilter)(r).Item("AttendanceStatus") = "OUT" Then
                                    ' An OUT as the employee's first row would otherwise write
                                    ' into row k, which still belongs to the previous employee, so
                                    ' it opens a row of its own first.
                                    If r = 0 Then
                                        k = k + 1
                                        If k >= sprDatewise_Sheet1.RowCount - 1 Then
                                            sprDatewise_Sheet1.RowCount = sprDatewise_Sheet1.RowCount + 1
                                        End If
                                    End If
                                    sprDatewise_Sheet1.Cells(k, 7).Value = dtsAttendance.Tables(0).Select(strFilter)(r).Item("AttendanceTime")
                                End If

                                ' Identity columns are rewritten on every punch row, so each row
                                ' of an employee with several pairs carries the ID, code and name.
                                sprDatewise_Sheet1.Cells(k, 0).Text = dtAttendanceList.Rows(iCount).Item("MasterID")
                                sprDatewise_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("EmpID")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("EmpID"))
                                sprDatewise_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("FirstName")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("FirstName"))
                                sprDatewise_Sheet1.Cells(k, 2).Text = Trim(sprDatewise_Sheet1.Cells(k, 2).Text) & Space(1) & IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("MiddleName")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("MiddleName"))
                                sprDatewise_Sheet1.Cells(k, 2).Text = Trim(sprDatewise_Sheet1.Cells(k, 2).Text) & Space(1) & IIf(IsDBNull(dtsAttendance.Tables(0).Select(strFilter)(0).Item("LastName")), "", dtsAttendance.Tables(0).Select(strFilter)(0).Item("LastName"))
                                ' Hours are counted only for a row that now holds both an in and
                                ' an out time, and each completed pair adds its hours to the day
                                ' total once.
                                If Trim(sprDatewise_Sheet1.Cells(k, 6).Text) <> "" And Trim(sprDatewise_Sheet1.Cells(k, 7).Text) <> "" Then
                                    Dim dtInTime As DateTime = CType(sprDatewise_Sheet1.Cells(k, 6).Value, DateTime)
                                    Dim dtOutTime As DateTime = CType(sprDatewise_Sheet1.Cells(k, 7).Value, DateTime)
                                    ' DateDiff(out, in) is negative for a normal pair, and the
                                    ' sign is dropped on the next line, so the order does not
                                    ' matter. In 09:00 and out 13:30 give -270, then 270 minutes,
                                    ' which ConvertMinitsToHour turns into the hours added to the
                                    ' day total.
                                    Dim lngMins As Long = DateDiff(DateInterval.Minute, dtOutTime, dtInTime)
                                    lngMins = CLng(IIf(lngMins < 0, lngMins * -1, lngMins))
                                    dblT1Hrs2 = ConvertMinitsToHour(CInt(lngMins))
                                    dblTotWorkingHrs = dblTotWorkingHrs + dblT1Hrs2
                                End If
                                ' Written on every pass, so a row opened by an IN shows 0 until
                                ' its OUT pass rewrites it with the pair's hours.
                                sprDatewise_Sheet1.Cells(k, 8).Text = CStr(dblT1Hrs2)
                            Next
                            ' The day total is written only on the employee's last grid row.
                            sprDatewise_Sheet1.Cells(k, 9).Text = dblTotWorkingHrs

                            ' The weekly-off test is repeated after the punches are shown, on the
                            ' last grid row. A match replaces that row's status with the
                            ' weekly-off code, and Continue For skips overtime, late/early marking
                            ' and the holiday and leave step for this employee.
                            If blnWeeklyOffTypeSuccessiveHoliday = True Then
                                dtWeeklyOffStartDate = CDate(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WEF"))
                                If IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WeeklyOffType")), True, dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WeeklyOffType")) = True Then

                                    If dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'").Length > 0 Then
                                        WeeklyOffCurDate = CDate(DateValue(mskAttenDate.Text))
                                        WeeklyOffCurDate = DateValue("01/" & Month(WeeklyOffCurDate).ToString & "/" & Year(WeeklyOffCurDate).ToString)
                                        If WeeklyOffCurDate.DayOfWeek <= DateValue(mskAttenDate.Text).DayOfWeek Then
                                            WeeklyOffCurDate = WeeklyOffCurDate.AddDays(DateValue(mskAttenDate.Text).DayOfWeek - WeeklyOffCurDate.DayOfWeek)
                                        Else
                                            WeeklyOffCurDate = WeeklyOffCurDate.AddDays(0 - (WeeklyOffCurDate.DayOfWeek - DateValue(mskAttenDate.Text).DayOfWeek))
                                            WeeklyOffCurDate = DateAdd(DateInterval.Day, 7, WeeklyOffCurDate)
                                        End If
                                        WeeklyOffCurDate = WeeklyOffCurDate.AddDays(DateValue(mskAttenDate.Text).DayOfWeek - WeeklyOffCurDate.DayOfWeek)
                                        If IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Every Week", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Every Week" Then
                                            sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                            strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                            If Trim(strAttCodeColor) = "" Then
                                            Else
                                                sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                            End If
                                            Continue For
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "First", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "First" Then
                                            If DateValue(mskAttenDate.Text) = WeeklyOffCurDate Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If

                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Second", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Second" Then
                                            If DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 7, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Third", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Third" Then
                                            If DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 14, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Fourth", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Fourth" Then
                                            If DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 21, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "Second & Fourth", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "Second & Fourth" Then
                                            If DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 7, WeeklyOffCurDate) Or DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 21, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")), "First & Third", dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF='" & dtWeeklyOffStartDate & "' And WeeklyOff='" & Format(DateValue(mskAttenDate.Text), "dddd") & "'")(0).Item("WeeklyOffInstance")) = "First & Third" Then
                                            If DateValue(mskAttenDate.Text) = WeeklyOffCurDate Or DateValue(mskAttenDate.Text) = DateAdd(DateInterval.Day, 14, WeeklyOffCurDate) Then
                                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                                If Trim(strAttCodeColor) = "" Then
                                                Else
                                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                                End If
                                                Continue For
                                            End If
                                        End If
                                    End If
                                ElseIf IIf(IsDBNull(dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WeeklyOffType")), True, dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And WEF<='" & DateValue(mskAttenDate.Text) & "'", "WEF DESC")(0).Item("WeeklyOffType")) = False Then
                                    If dsEmployeeWiseWeeklyOff.Tables(0).Select("EmployeeID=" & lngMasterID.ToString & " And Wef='" & dtWeeklyOffStartDate & "' And WeeklyDate='" & DateValue(mskAttenDate.Text) & "'").Length > 0 Then
                                        sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                        strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                        If Trim(strAttCodeColor) = "" Then
                                        Else
                                            sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                        End If
                                        Continue For
                                    End If
                                End If
                            ElseIf TPFormMain.blnExcludeWeeklyOffAttendance = True And (UCase(Format(DateValue(mskAttenDate.Text), "dddd")) = UCase(strWeeklyOff1) Or UCase(Format(DateValue(mskAttenDate.Text), "dddd")) = UCase(strWeeklyOff2)) Then
                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(0)
                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.WeeklyOff)(0).Item(1)
                                If Trim(strAttCodeColor) = "" Then
                                Else
                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                End If
                                Continue For
                            End If

                            ' Hourly path. The day total is first cut to whole hours by Int (7.75
                            ' becomes 7) or passed to RoundHrtoNearestHr, depending on
                            ' TPFormMain.blnIgnoreFractionalPartOfWorkinhHrs.
                            If blnShiftOverRide = True Then
                                If blnWeeklyOffChanged = True Then
                                    sprDatewise_Sheet1.Cells(k, 14).Text = (0)
                                Else
                                    If TPFormMain.blnIgnoreFractionalPartOfWorkinhHrs = True Then
                                        dblTotWorkingHrs = Int(dblTotWorkingHrs)
                                    Else
                                        dblTotWorkingHrs = RoundHrtoNearestHr(dblTotWorkingHrs)
                                    End If
                                    ' Both are reset, so a total below every band gives a day
                                    ' count of 0 and leaves all hours as overtime candidates.
                                    dbExcessHrAfterDaysCount = 0 : dbFractionHrInIntervals = 0
                                    ' Picks the largest band whose NoOfHR does not exceed the
                                    ' total. Example with bands of 4 and 8 hours giving 0.5 and 1
                                    ' day: a total of 10 selects the 8-hour band, so column 14
                                    ' shows 1 and 2 hours remain for overtime.
                                    If dsShiftDayHrsBifurcation.Tables(0).Select(strCommonFilter & " And NoOfHR < =" & dblTotWorkingHrs.ToString & "", "NoOfHr DESC").Length > 0 Then
                                        dbExcessHrAfterDaysCount = CDbl(IIf(IsDBNull(dsShiftDayHrsBifurcation.Tables(0).Select(strCommonFilter & " And NoOfHR < =" & dblTotWorkingHrs.ToString & "", "NoOfHR DESC")(0).Item("NoOfDaysToConsider")), 0, dsShiftDayHrsBifurcation.Tables(0).Select(strCommonFilter & " And NoOfHR < =" & dblTotWorkingHrs.ToString & "", "NoOfHR DESC")(0).Item("NoOfDaysToConsider")))
                                        dbFractionHrInIntervals = CDbl(IIf(IsDBNull(dsShiftDayHrsBifurcation.Tables(0).Select(strCommonFilter & " And NoOfHR < =" & dblTotWorkingHrs.ToString & "", "NoOfHR DESC")(0).Item("NoOfHR")), 0, dsShiftDayHrsBifurcation.Tables(0).Select(strCommonFilter & " And NoOfHR < =" & dblTotWorkingHrs.ToString & "", "NoOfHR DESC")(0).Item("NoOfHR")))
                                    End If
                                    ' Overtime is the total beyond the chosen band's hours, never
                                    ' below 0.
                                    dblOTHrs = CDbl(IIf(dblTotWorkingHrs - dbFractionHrInIntervals <= 0, 0, dblTotWorkingHrs - dbFractionHrInIntervals))
                                    ' The remainder counts as overtime only if it reaches the
                                    ' minimum OT figure converted from minutes; otherwise 0 is
                                    ' shown.
                                    dblOTHrs = CDbl(IIf(dblOTHrs >= ConvertMinitsToHour(CInt(dblMinHrsForOT)), dblOTHrs, 0))
                                    sprDatewise_Sheet1.Cells(k, 10).Text = dblOTHrs
                                    ' Column 14 carries the day count from the band instead of a
                                    ' status code. Continue For then skips the holiday and leave
                                    ' step, so hourly punch rows are never re-marked there.
                                    sprDatewise_Sheet1.Cells(k, 14).Text = dbExcessHrAfterDaysCount
                                    Continue For
                                End If
                            Else
                                ' Fixed-shift path. All rule values come from the first
                                ' dsShiftRule row matching strShiftFilter; with no match, neither
                                ' overtime nor a status is computed for the employee.
                                If dsShiftRule.Tables(0).Select(strShiftFilter).Length > 0 Then
                                    If blnWeeklyOffChanged = True Then
                                        sprDatewise_Sheet1.Cells(k, 14).Text = Absent
                                    Else
                                        ' Null grace and combined-grace values count as 0, and a
                                        ' null TimeFlexibility counts as False, so missing
                                        ' settings mean strict timing.
                                        dblCominedGracePeriod = CDbl(IIf(IsDBNull(dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("CombineGracePeriod")), 0, dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("CombineGracePeriod")))
                                        dblGraceTimeIn = CDbl(IIf(IsDBNull(dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("GraceTimeIN")), 0, dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("GraceTimeIN")))
                                        dblGraceTimeOut = CDbl(IIf(IsDBNull(dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("GraceTimeOut")), 0, dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("GraceTimeOut")))
                                        Dim blnTimeFlexibility As Boolean = CBool(IIf(IsDBNull(dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("TimeFlexibility")), False, dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("TimeFlexibility")))
                                        ' strHPattern is taken here so the holiday lookup at the
                                        ' end uses this rule's pattern.
                                        strHPattern = CStr(IIf(IsDBNull(dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("HPattern")), "", dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("HPattern")))

                                        ' Late and early figures are produced only for shifts
                                        ' without time flexibility; flexible shifts leave columns
                                        ' 11 and 12 empty.
                                        If blnTimeFlexibility = False Then
                                            'Calculating Late Arrivals and Early Departure for Present days
                                            If IsDate(strSft) Then
                                                ' Times are compared as minutes of the day
                                                ' (HH*60+mm), so seconds and dates are ignored. An
                                                ' IN at 09:20 against a 09:00 start gives 560 - 540
                                                ' = 20 minutes late, and an early arrival gives a
                                                ' negative value.
                                                dblLateArrival = CDbl(Val(Format(dtLastPunchTime, "HH")) * 60) + CDbl(Val(Format(dtLastPunchTime, "mm"))) - (CDbl(Val(Format(dtShiftStartTime, "HH"))) * 60 + CDbl(Val(Format(dtShiftStartTime, "mm"))))
                                            End If
                                            If IsDate(strYd) Then
                                                ' Early departure mirrors it. An 18:00 shift end and
                                                ' a last OUT at 17:30 give 1080 - 1050 = 30 minutes,
                                                ' and leaving after the end gives a negative value.
                                                dblEarlyDeparture = CDbl(Val(Format(dtShiftEndTime, "HH")) * 60) + CDbl(Val(Format(dtShiftEndTime, "mm"))) - (CDbl(Val(Format(dtPunchTime, "HH"))) * 60 + CDbl(Val(Format(dtPunchTime, "mm"))))
                                            End If

                                            ' A positive combined grace replaces the separate
                                            ' limits. Late 10 plus early 15 is 25, which exceeds a
                                            ' 20-minute combined grace, so both values are shown
                                            ' even though each alone is small. A negative figure
                                            ' lowers the sum.
                                            If dblCominedGracePeriod > 0 Then
                                                If dblLateArrival + dblEarlyDeparture > dblCominedGracePeriod Then
                                                    sprDatewise_Sheet1.Cells(k, 11).Text = CStr(ConvertMinitsToHour(CInt(dblLateArrival)))
                                                    sprDatewise_Sheet1.Cells(k, 12).Text = CStr(ConvertMinitsToHour(CInt(dblEarlyDeparture)))
                                                End If
                                            Else

                                                ' Without combined grace, each figure is checked
                                                ' against its own limit and shown only when it
                                                ' exceeds it. The variable is overwritten with the
                                                ' converted hours before display.
                                                If dblLateArrival > dblGraceTimeIn Then
                                                    dblLateArrival = ConvertMinitsToHour(CInt(dblLateArrival))
                                                    sprDatewise_Sheet1.Cells(k, 11).Text = CStr(dblLateArrival)
                                                End If
                                                If dblEarlyDeparture > dblGraceTimeOut Then
                                                    dblEarlyDeparture = ConvertMinitsToHour(CInt(dblEarlyDeparture))
                                                    sprDatewise_Sheet1.Cells(k, 12).Text = CStr(dblEarlyDeparture)
                                                End If
                                            End If
                                        End If

                                        ' The expected hours are HalfDayWorkingHrs on the half-day
                                        ' weekday and FullDayWorkingHrs on other days. A null
                                        ' becomes 0, in which case all worked hours count as
                                        ' overtime.
                                        If UCase(Format(DateValue(mskAttenDate.Text), "dddd")) = UCase(strNM) Then
                                            dblShiftTotalHrs = CDbl(IIf(IsDBNull(dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("HalfDayWorkingHrs")), 0, dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("HalfDayWorkingHrs")))
                                        Else
                                            dblShiftTotalHrs = CDbl(IIf(IsDBNull(dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("FullDayWorkingHrs")), 0, dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("FullDayWorkingHrs")))
                                        End If
                                        ' Overtime is whatever exceeds the expected hours and is
                                        ' never negative: 9.5 worked against 8 gives 1.5, and 7
                                        ' gives 0. No minimum-overtime threshold applies on this
                                        ' path.
                                        dblOTHrs = CDbl(IIf(dblTotWorkingHrs - dblShiftTotalHrs <= 0, 0, dblTotWorkingHrs - dblShiftTotalHrs))
                                        sprDatewise_Sheet1.Cells(k, 10).Text = CStr(dblOTHrs)

                                        ' Status bands: nothing worked is Absent, at least the
                                        ' expected hours is Present, at least the half-day hours
                                        ' is FirstHalfPresent, and less than that is Absent. With
                                        ' 8 full and 4 half-day hours, 5 worked gives
                                        ' FirstHalfPresent. On the half-day weekday the two
                                        ' thresholds are equal, so 4 or more is Present.
                                        If dblTotWorkingHrs <= 0 Then
                                            sprDatewise_Sheet1.Cells(k, 14).Text = Absent
                                        ElseIf dblTotWorkingHrs >= dblShiftTotalHrs Then
                                            sprDatewise_Sheet1.Cells(k, 14).Text = Present
                                        ElseIf dblTotWorkingHrs >= IIf(IsDBNull(dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("HalfDayWorkingHrs")), 0, dsShiftRule.Tables(0).Select(strShiftFilter)(0).Item("HalfDayWorkingHrs")) Then
                                            sprDatewise_Sheet1.Cells(k, 14).Text = FirstHalfPresent
                                        Else
                                            sprDatewise_Sheet1.Cells(k, 14).Text = Absent
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Only the last written row, and only while it still shows 0 or Absent,
                        ' can become a holiday or leave, so a day with enough punched hours stays
                        ' Present or FirstHalfPresent.
                        If sprDatewise_Sheet1.Cells(k, 14).Text = ("0") Or sprDatewise_Sheet1.Cells(k, 14).Text = Absent Then
                            ' The holiday must match both the date and strHPattern, which was set
                            ' from a rule row earlier or left at its per-employee reset value.
                            If dsHoliday.Tables(0).Select("HDate='" & DateValue(mskAttenDate.Text) & "' And HPattern='" & strHPattern & "'").Length > 0 Then
                                sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.Holiday)(0).Item(0)
                                strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.Holiday)(0).Item(1)
                                ' Unlike the weekly-off writes, an empty colour here resets the
                                ' cell to white.
                                If Trim(strAttCodeColor) <> "" Then
                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                Else
                                    sprDatewise_Sheet1.Cells(k, 14).BackColor = System.Drawing.Color.White
                                End If
                            Else
                                ' Leave applies when a record with positive LeaveDays spans the
                                ' date, FromDate to ToDate inclusive. Only the first such record's
                                ' LeaveType is checked, and it is compared with UNPAID LEAVES
                                ' without regard to case.
                                If dsLeaveManagement.Tables(0).Select("EmployeeID=" & dtAttendanceList.Rows(iCount).Item("MasterID").ToString & " And LeaveDays > 0 And FromDate <='" & DateValue(mskAttenDate.Text) & "' And ToDate >='" & DateValue(mskAttenDate.Text) & "'").Length > 0 Then
                                    If UCase(dsLeaveManagement.Tables(0).Select("EmployeeID=" & dtAttendanceList.Rows(iCount).Item("MasterID").ToString & " And LeaveDays > 0 And FromDate <='" & DateValue(mskAttenDate.Text) & "' And ToDate >='" & DateValue(mskAttenDate.Text) & "'")(0).Item("LeaveType")) = "UNPAID LEAVES" Then
                                        sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.Leave)(0).Item(0)
                                        strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.Leave)(0).Item(1)
                                        If Trim(strAttCodeColor) <> "" Then
                                            sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                        Else
                                            sprDatewise_Sheet1.Cells(k, 14).BackColor = System.Drawing.Color.White
                                        End If
                                    Else
                                        ' Any other leave type takes its text from the code row
                                        ' whose AttCodeID is 1 and its colour from the PaidLeave
                                        ' code row.
                                        sprDatewise_Sheet1.Cells(k, 14).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=" & 1)(0).Item(0)
                                        strAttCodeColor = dsAttendanceCode.Tables(0).Select("AttCodeID=" & eAttendanceCode.PaidLeave)(0).Item(1)
                                        If Trim(strAttCodeColor) <> "" Then
                                            sprDatewise_Sheet1.Cells(k, 14).BackColor = Color.FromArgb(Convert.ToInt64(strAttCodeColor))
                                        Else
                                            sprDatewise_Sheet1.Cells(k, 14).BackColor = System.Drawing.Color.White
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch eT2 As Exception
            ' Any exception ends the loop, so employees after the failing one get no rows, while
            ' the grid keeps what was written so far.
            Errors.LogError(eT2.Message, "ComputeDailyAttendanceRegister", True)
        Finally
            ' Runs on success and failure alike. It clears the shared SQL text and command on
            ' TPFormMain, closes its shared reader if one is set, and restores the cursor.
            TPFormMain.StrSql = Nothing : TPFormMain.sqlCmdTPForms = Nothing
            If TPFormMain.sqlReaderTPForms IsNot Nothing Then TPFormMain.sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
