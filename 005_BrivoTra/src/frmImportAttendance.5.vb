' Picks which shift an employee's first punch of a day belongs to, and reloads the
' per-organisation data when the user picks an organisation. FindShiftApplicableToTime takes the
' employee's rotation rows for the newest rotation date on or before the attendance date. It looks
' each of those shifts up in a shift master by branch and shift ID. It then tests the punch hour
' against the shift's in and out hours, also consulting attendance rows for that day and the day
' before. The organisation handler empties and refills the form's attendance and shift master data
' sets and rebinds the branch combo with an ALL entry first.
Partial Public Class frmImportAttendance
    Inherits System.Windows.Forms.Form

#Region "Variable"

#End Region

#Region "Find Shift Applicable"
    ''' <summary>
    ''' Returns a shift ID for the punch dtFirstInTime on dtCurrentDate. For each candidate rotation
    ''' row the rules below are tried in order, and the first rule that matches ends the loop. The
    ''' ByRef parameters are only read here. Most tests compare whole hours on the 24-hour clock, so
    ''' minutes count only where minute gaps are computed.
    ''' </summary>
    Friend Shared Function FindShiftApplicableToTime(ByVal dtFirstInTime As DateTime, ByVal dtRotationDate As DateTime, ByRef dsShiftDetails As DataSet, ByVal lnEmployeeID As Long, ByVal dtCurrentDate As Date, ByRef dtEmployeeDailyAttendance As DataTable, ByVal dsShiftMaster As DataSet) As Integer

        Dim strFilterText As String
        Dim dtBaseInTime, dtBaseOutTime As Date
        Dim intShiftID, intRotationShiftID As Integer

        ' Candidates are this employee's rotation rows dated on or before dtCurrentDate, newest
        ' date first and then by SrNo. intShiftID is still 0 here, so rows with shift 0 are
        ' dropped. The same filter is rebuilt at each use below and selects the same rows, because
        ' intShiftID only changes just before Exit For. The bound is computed once; with no rows
        ' the loop does not run.
        For intRotationCnt As Int16 = 0 To CShort(dsShiftDetails.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And RDate<='" & dtCurrentDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC").Length - 1)

            If intRotationCnt = 0 Then
                ' The incoming dtRotationDate is overwritten with the newest RDate, so the value
                ' passed in is never used.
                dtRotationDate = CDate(dsShiftDetails.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And RDate<='" & dtCurrentDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(intRotationCnt).Item("RDate"))
            End If

            If IsDate(dtRotationDate) Then

                ' Only rows sharing the newest rotation date are tried. For example, with rows
                ' dated D, D and an older E, the loop tries both D rows and exits on reaching E.
                If dtRotationDate <> dsShiftDetails.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And RDate<='" & dtCurrentDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(intRotationCnt).Item("RDate") Then
                    Exit For
                End If

                strFilterText = "BranchName='" + dsShiftDetails.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And RDate<='" & dtCurrentDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(intRotationCnt).Item("Branch") + "'"
                strFilterText = strFilterText & " And ShiftID=" & dsShiftDetails.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And RDate<='" & dtCurrentDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(intRotationCnt).Item("ShiftID").ToString & ""
                ' Remembered even when no shift master row matches, so the fallback after the loop
                ' can return it.
                intRotationShiftID = CInt(dsShiftDetails.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And RDate<='" & dtCurrentDate & "' And ShiftID <>" & intShiftID.ToString & " ", "RDate DESC,SrNo ASC")(intRotationCnt).Item("ShiftID"))

                If dsShiftMaster.Tables(0).Select(strFilterText).Length > 0 Then
                    ' HalfDay holds a weekday name; when it matches the punch's weekday, ignoring
                    ' case, the half-day in and out times replace the normal ones.
                    If UCase(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("HalfDay")) = UCase(Format(dtFirstInTime, "dddd")) Then
                        dtBaseInTime = CDate(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("HalfDayIn"))
                        dtBaseOutTime = CDate(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("HalfDayOUT"))
                    Else
                        dtBaseInTime = CDate(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("InTime"))
                        dtBaseOutTime = CDate(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("OutTime"))
                    End If

                    ' Main rule: the punch hour falls in [in hour, out hour) and the previous day
                    ' has no night-shift attendance row. Example: for a 09:00–18:00 shift, a punch
                    ' at 08:55 has hour 8 and fails, while 09:40 passes.
                    If Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) >= Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) And Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) < Hour(CDate(Format(dtBaseOutTime, "hh:mm:ss tt"))) And dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate.AddDays(-1)) & "' And NightShift =1").Length <= 0 Then
                        ' Despite its name, this holds the punch time in minutes since midnight,
                        ' so the gap below runs from the punch to the shift end.
                        Dim lnBaseInMin As Integer = CInt(Val(Format(dtFirstInTime, "HH")) * 60 + Val(Format(dtFirstInTime, "mm")))
                        Dim lnBaseOutMin As Integer = CInt(Val(Format(dtBaseOutTime, "HH")) * 60 + Val(Format(dtBaseOutTime, "mm")))
                        ' Negative gaps are clamped to 0. Example: a punch at 17:30 against an
                        ' 18:00 out time gives 1080 − 1050 = 30 minutes, which ConvertMinitsToHour
                        ' converts before the one-hour test.
                        Dim lnInOutDifferenceHours As Double = IIf(ConvertMinitsToHour(lnBaseOutMin - lnBaseInMin) < 0.0, 0, ConvertMinitsToHour(lnBaseOutMin - lnBaseInMin))

                        ' A punch within an hour of the shift end, on a day with no attendance row
                        ' yet, is not assigned here. Control falls through to the night-shift
                        ' checks further down.
                        If lnInOutDifferenceHours <= 1 And dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate) & "' ").Length = 0 Then

                        Else
                            ' Reached when the gap to the end exceeds an hour or the day already
                            ' has attendance rows; this shift is then chosen.
                            intShiftID = CInt(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("ShiftID"))
                            Exit For
                        End If
                    Else
                        ' Moves the start one hour earlier for the checks that follow, including
                        ' the night-shift checks after this If. The master row itself is not
                        ' changed.
                        dtBaseInTime = dtBaseInTime.AddHours(-1)
                        ' An AM punch on the morning after a night-shift attendance row takes that
                        ' row's ShiftID, so it stays with the previous night's shift.
                        If Microsoft.VisualBasic.Right(Format(dtFirstInTime, "hh:mm:ss tt"), 2) = "AM" And dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate.AddDays(-1)) & "' And NightShift =1").Length > 0 Then
                            intShiftID = CInt(dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate.AddDays(-1)) & "' And NightShift =1")(0).Item("ShiftID"))
                            Exit For
                        ElseIf Microsoft.VisualBasic.Right(Format(dtBaseInTime, "hh:mm:ss tt"), 2) = "PM" And Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) >= Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) And (Microsoft.VisualBasic.Right(Format(dtBaseOutTime, "hh:mm:ss tt"), 2) = "AM" And Hour(CDate(Format(dtBaseOutTime, "hh:mm:ss tt"))) > 2) Then
                            ' Overnight shifts that start PM and end between 03:00 and 11:59 are
                            ' measured with the out time moved onto the next day.
                            Dim lnDailyInMin As Integer = CInt(Val(Format(dtFirstInTime, "HH")) * 60 + Val(Format(dtFirstInTime, "mm")))
                            Dim lnBaseInMin As Integer = CInt(Val(Format(dtBaseInTime, "HH")) * 60 + Val(Format(dtBaseInTime, "mm")))
                            ' Format returns a string, and adding 24 converts it to a number, so
                            ' the out time is counted from the previous midnight. Example: a
                            ' 22:00–07:00 shift widened to 21:00, with a punch at 21:30, gives in
                            ' 1290 and out (7+24)*60 = 1860. The gap is 570 minutes, so with no
                            ' attendance row today the shift is chosen.
                            Dim lnBaseOutMin As Integer = CInt((Val(Format(dtBaseOutTime, "HH") + 24) * 60) + Val(Format(dtBaseOutTime, "mm")))
                            Dim lnInOutDifferenceHours As Double
                            lnInOutDifferenceHours = IIf(ConvertMinitsToHour(Math.Abs(lnBaseOutMin - lnDailyInMin)) < 0.0, 0, ConvertMinitsToHour(Math.Abs(lnBaseOutMin - lnDailyInMin)))
                            If lnInOutDifferenceHours >= 1 And dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate) & "' ").Length = 0 Then
                                intShiftID = CInt(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("ShiftID"))
                                Exit For
                            End If
                        ElseIf Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) >= Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) And Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) <= Hour(CDate(Format(dtBaseOutTime, "hh:mm:ss tt"))) Then
                            ' Reached when the punch hour lies between the widened in hour and the
                            ' out hour inclusive: for example one hour early, in the out hour
                            ' itself, or when a previous-day night shift blocked the main rule.
                            Dim lnDailyInMin As Integer = CInt(Val(Format(dtFirstInTime, "HH")) * 60 + Val(Format(dtFirstInTime, "mm")))
                            Dim lnBaseOutMin As Integer = CInt(Val(Format(dtBaseOutTime, "HH")) * 60 + Val(Format(dtBaseOutTime, "mm")))
                            Dim lnBaseInMin As Integer = CInt(Val(Format(dtBaseInTime, "HH")) * 60 + Val(Format(dtBaseInTime, "mm")))
                            Dim dblInOutDifferenceHours As Double
                            Dim dblBaseInDailyDifference As Double
                            dblInOutDifferenceHours = IIf(ConvertMinitsToHour(Math.Abs(lnBaseOutMin - lnDailyInMin)) < 0.0, 0, ConvertMinitsToHour(Math.Abs(lnBaseOutMin - lnDailyInMin)))
                            dblBaseInDailyDifference = IIf(ConvertMinitsToHour(Math.Abs(lnBaseInMin - lnDailyInMin)) < 0.0, 0, ConvertMinitsToHour(Math.Abs(lnBaseInMin - lnDailyInMin)))
                            ' Skipped when the punch is within an hour of the end and the day has
                            ' no row yet. Otherwise, if rows already exist, the shift is taken
                            ' only when the punch is more than an hour from the widened start. If
                            ' none exist, it is taken only when the punch is within an hour of
                            ' that start.
                            If Not (dblInOutDifferenceHours <= 1 And dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate) & "' ").Length = 0) Then
                                If dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate) & "' ").Length > 0 And dblBaseInDailyDifference > 1 Then
                                    intShiftID = CInt(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("ShiftID"))
                                    Exit For
                                ElseIf dblBaseInDailyDifference <= 1 And dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate) & "' ").Length = 0 Then
                                    intShiftID = CInt(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("ShiftID"))
                                    Exit For
                                End If
                            End If
                        End If
                    End If

                    ' Night rule for starts after 20:00, using the widened start if the branch
                    ' above moved it. An AM punch has 24 added to its hour before the comparison.
                    ' Example: for a 22:00–06:00 shift, a punch at 02:10 gives 26 ≥ 22 and 2 < 6,
                    ' so it is chosen when the previous night has no night-shift row.
                    If Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) > 20 And Microsoft.VisualBasic.Right(Format(dtFirstInTime, "hh:mm:ss tt"), 2) = "AM" _
                    AndAlso ((Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) + 24) >= Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) _
                    And Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) < Hour(CDate(Format(dtBaseOutTime, "hh:mm:ss tt"))) _
                    And dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate.AddDays(-1)) & "' And NightShift =1").Length <= 0) _
                    Then
                        intShiftID = CInt(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("ShiftID"))
                        Exit For
                    ElseIf (Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) >= 0 And Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) < 2) AndAlso Microsoft.VisualBasic.Right(Format(dtFirstInTime, "hh:mm:ss tt"), 2) = "PM" Then
                        ' For shifts starting in the first two hours after midnight, a PM punch
                        ' from one hour before the start counts. Example: in 00:30 and out 08:00
                        ' with a punch at 23:45 gives a limit of 0+24−1 = 23; 23 ≥ 23 and 23 < 32,
                        ' so it is chosen.
                        Dim lnTempHour As Int16 = CShort(Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) + 24 - 1)
                        If Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) >= lnTempHour And Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) < (Hour(CDate(Format(dtBaseOutTime, "hh:mm:ss tt"))) + 24) And dtEmployeeDailyAttendance.Select("EmployeeID=" & lnEmployeeID.ToString & " And AttendanceDate='" & DateValue(dtCurrentDate.AddDays(-1)) & "' And NightShift =1").Length <= 0 Then
                            intShiftID = CInt(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("ShiftID"))
                            Exit For
                        End If
                    ElseIf (Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) >= 0 And Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) < 4) AndAlso Microsoft.VisualBasic.Right(Format(dtFirstInTime, "hh:mm:ss tt"), 2) = "AM" Then
                        ' For starts before 04:00 with an AM punch, the punch hour plus 24 is at
                        ' least 24 and lnTempHour is at most 2. The first test therefore holds,
                        ' and the choice depends on the punch hour plus 24 exceeding the out hour.
                        Dim lnTempHour As Int16 = CShort(Hour(CDate(Format(dtBaseInTime, "hh:mm:ss tt"))) - 1)
                        If ((Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) + 24) >= lnTempHour) And (Hour(CDate(Format(dtFirstInTime, "hh:mm:ss tt"))) + 24) > Hour(CDate(Format(dtBaseOutTime, "hh:mm:ss tt"))) Then
                            intShiftID = CInt(dsShiftMaster.Tables(0).Select(strFilterText)(0).Item("ShiftID"))
                            Exit For
                        End If
                    End If

                End If
            End If
        Next

        ' If no rule chose a shift, the shift of the last rotation row examined is returned, even
        ' when the shift master has no row for it. With no rotation row, this is 0.
        If intShiftID = 0 Then
            FindShiftApplicableToTime = intRotationShiftID
        Else
            FindShiftApplicableToTime = intShiftID
        End If

    End Function
#End Region

    ''' <summary>
    ''' Acts only after form load and only for a real selection. It resets every per-organisation
    ''' field before reloading, so rows from the previously chosen organisation do not mix with the
    ''' new one.
    ''' </summary>
    Private Sub cboOrganisationList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOrganisationList.SelectedIndexChanged
        If cboOrganisationList.SelectedIndex <> -1 Then
            If blnFormLoad = False Then

                adEmpDailyAttendance = Nothing
                adDailyAttendance = Nothing
                adShiftMaster = Nothing

                ' Fill appends to an existing table, so the tables are emptied here and again
                ' right before each Fill below.
                dsEmpDailyAttendance.Clear()
                dsDailyAttendance.Clear()
                dsShiftMaster.Clear()

                intOrganisationAssesseeNo = 0
                intOrganisationID = -1
                cboBranch.DataSource = Nothing
                cboBranch.Items.Clear()

                If cboOrganisationList.SelectedIndex <> -1 Then

                    ' Column 0 of the selected item gives the assessee number used in the SQL text
                    ' below; column 1 gives the ID used in the employee query.
                    intOrganisationAssesseeNo = cboOrganisationList.Items.Item(cboOrganisationList.SelectedIndex)(0)
                    intOrganisationID = cboOrganisationList.Items.Item(cboOrganisationList.SelectedIndex)(1)
                    ' The organisation's employees, whose attendance codes the machine lines carry.
                    Dim adEmployee As New SqlClient.SqlDataAdapter("Select * From [EmployeeInfo] Where DeductorId=@DeductorId", cnTpForms)
                    adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intOrganisationID)
                    dtEmployeeInfo = New System.Data.DataTable : adEmployee.Fill(dtEmployeeInfo)

                    'Employee Daily Attendance
                    StrSql = "Select DeductorAssesseeNo, EmployeeID," _
                    & " AttendanceDate," _
                    & " ShiftID, RotationID, Branch, Designation, Department, Category, ShiftName , " _
                    & "NightShift From [Employee Daily Attendance Details]" _
                    & " Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString _
                    & " And EmployeeID=-1"
                    ' EmployeeID=-1 limits this fill to rows with that ID. The adapter is kept in
                    ' a form field together with its select command.
                    adEmpDailyAttendance = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    dsEmpDailyAttendance.Clear()
                    adEmpDailyAttendance.Fill(dsEmpDailyAttendance, "EmpDailyAttendance")

                    'Daily attendance 

                    StrSql = "Select DeductorAssesseeNo,EmployeeID," _
                    & " AttendanceDate ," _
                    & " AttendanceStatus, AttendanceTime, ReasonIfAny From [Daily Attendance]" _
                    & " Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString _
                    & " And EmployeeID=-1"
                    adDailyAttendance = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    dsDailyAttendance.Clear()
                    adDailyAttendance.Fill(dsDailyAttendance, "DailyAttendance")

                    'Shift Master
                    StrSql = "Select * From [ShiftMaster] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString _
                             & " Order By BranchName,ShiftID"
                    adShiftMaster = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    dsShiftMaster.Clear()
                    ' Holds every shift of the organisation across all branches, ordered by branch
                    ' and then shift ID.
                    adShiftMaster.Fill(dsShiftMaster, "ShiftMaster")

                    'Load Branch  Combo in Import Tab
                    Dim adBranch As New SqlClient.SqlDataAdapter
                    Dim dsBranch As New DataSet
                    Dim dtBranch As New DataTable
                    Dim dtrBranchRow As DataRow

                    ' Only distinct, non-empty branch names are listed, in name order.
                    StrSql = "Select Distinct BranchName From [Employee Branch Info]" _
                                & " Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString _
                                & " And BranchName Is Not Null And  BranchName <> ''" _
                                & " Order By BranchName"
                    adBranch = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    dsBranch.Clear()
                    adBranch.Fill(dsBranch, "Branch")
                    dtBranch = dsBranch.Tables("Branch")
                    dtrBranchRow = dtBranch.NewRow
                    dtrBranchRow.Item(0) = "ALL"
                    ' ALL is inserted at index 0, so real branch names start at index 1.
                    dtBranch.Rows.InsertAt(dtrBranchRow, 0)
                    cboBranch.DataSource = dtBranch
                    cboBranch.DisplayMember = dtBranch.Columns(0).ColumnName

                    ' For particular licence values, the file type and date format are preset. The
                    ' period defaults to the 26th of two months back through the 25th of last
                    ' month: if today falls in month M, From is 26/(M−2) and To is 25/(M−1), and
                    ' AddMonths rolls the year back when needed.
                    If LicenseTPCRN = "1548951908" Or LicenseTPCRN = "1512381907" Or LicenseUserId = "sales@vendor.example" Then
                        cboFileType.SelectedIndex = 1
                        cboDateFormat.SelectedIndex = 5
                        mskFromDate.Text = "26/" & Date.Today.AddMonths(-2).ToString("MM/yyyy")
                        mskToDate.Text = "25/" & Date.Today.AddMonths(-1).ToString("MM/yyyy")
                    End If

                End If
            End If

        End If
    End Sub


End Class
