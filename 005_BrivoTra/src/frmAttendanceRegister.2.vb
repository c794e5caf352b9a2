' Builds the date-wise attendance register for a single date by querying the day's punches joined
' with employee, attendance-detail and shift data, and writing them into the spread sheet
' sprDatewise_Sheet1. Punch rows arrive sorted by employee and time, and the reader loop folds
' each employee's consecutive rows into one grid row. It keeps the first IN, the latest OUT and a
' running total of the breaks between punches. For each row it copies the matching shift rule from
' the preloaded dsShiftRule table. It then adds employees who have no punches and runs the rule
' checks over the filled grid.
Imports Microsoft.Office.Interop.Excel
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Math

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs again whenever the branch changes. When cboAttendanceTYPE is at index 1, the work is
    ''' handed to the month handler and the daily query below never runs.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        Dim intStartTime As Double
        Dim cmdPayroll As SqlCommand

        ' Any runtime error, including CDate failing on an incomplete mskAttenDate, jumps to L1.
        ' That block resets the cursor, closes an open reader, logs the error and resumes at L0.
        On Error GoTo L1
        ' blnFormLoad stops the grid from loading while the form is still filling its combo boxes.
        If blnFormLoad = True Then Exit Sub

        If cboAttendanceTYPE.SelectedIndex = 1 Then
            cboMonth_SelectedIndexChanged(sender, e)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        cmdPayroll = New SqlClient.SqlCommand

        If blnFormLoad = True Then Exit Sub
        ' The innermost join takes employees that have a detail row for the chosen date. The Daily
        ' Attendance punches for that date are left-joined to it, and ShiftMaster is right-joined
        ' on assessee, branch and shift so that every punch row is kept. Dates are compared as
        ' MM/dd/yyyy strings through Convert style 101. The final RotationID IS NOT NULL filter
        ' drops punches with no matching detail row.
        StrSql = "Select Distinct Emp.* From (Select P.*,WeekDayOff1, WeekDayOff2," &
                       " InTime, OutTime, HalfDay, HalfDayIn, HalfDayOut, LunchTimeFrom, LunchTimeTo" &
                       " From dbo.ShiftMaster as M Right Outer Join" &
                       " (Select Y.*,X.AttendanceDate, X.AttendanceStatus, X.AttendanceTime " &
                       " From dbo.[Daily Attendance] as X " &
                       " Left Outer Join (Select A.EmployeeID," &
                       "A.EmpID,A.NameOnCheck,A.WeeklyOFF,A.FirstName,A.MiddleName,A.LastName, A.EmployementType," &
                       "A.ERUA,B.DeductorAssesseeNo, B.Branch, B.Department,B.ShiftID, B.ShiftName ," &
                       " B.Category, B.RotationID From dbo.[EmployeeInfo] as A" &
                       " Left Outer Join  dbo.[Employee Daily Attendance Details] as B " &
                       " on A.EmployeeID = B.EmployeeID " &
                       " Where A.DeductorID = " & intDeductorId.ToString & " And B.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString &
                       "  And Convert(varchar(10),B.AttendanceDate,101)='" & CDate(mskAttenDate.Text).ToString("MM/dd/yyyy") & "' ) as Y " &
                       " On X.EmployeeID = Y.EmployeeID And X.DeductorAssesseeNo = Y.DeductorAssesseeNo " &
                       " Where(X.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ")And Convert(varchar(10),X.AttendanceDate,101) " &
                       " = '" & CDate(mskAttenDate.Text).ToString("MM/dd/yyyy") & "' )as P" &
                       " on P.DeductorAssesseeNo = M.DeductorAssesseeNo and P.Branch = M.BranchName and P.ShiftID = M.ShiftID" &
                       " ) as Emp" &
                       " Where Emp.RotationID IS NOT NULL  "

        ' Index 0, index -1 or the text "All" means no branch filter. The department check below
        ' uses the same rule.
        If cboBranch.Text = "All" Or cboBranch.SelectedIndex = 0 Or cboBranch.SelectedIndex = -1 Then
            StrSql = StrSql
        Else
            StrSql = StrSql & " And Emp.Branch = @Branch"
        End If
        If cboDepartment.SelectedIndex = 0 Or cboDepartment.SelectedIndex = -1 Or cboDepartment.Text = "All" Then
            StrSql = StrSql
        Else
            StrSql = StrSql & " And Emp.Department = @Department"
        End If

        ' Show_R keeps employees whose ERUA is 1 or null, and Show_U keeps only those whose ERUA
        ' is 0. Any other setting adds no ERUA filter.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql += " And (Emp.ERUA=1 Or Emp.ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql += " And Emp.ERUA=0"
        End Select
        ' Both orderings end with AttendanceTime. This keeps each employee's punches together and
        ' in time order, which the loop needs, because it starts a new grid row whenever
        ' EmployeeID changes.
        If blnAlwaysSortEmployeeByCode Then
            StrSql += " Order BY Emp.EmpID,Emp.AttendanceTime"
        Else
            StrSql += " Order By Emp.FirstName,Emp.MiddleName,Emp.LastName,Emp.EmployeeID,Emp.AttendanceTime"
        End If

        CheckDatabaseConnection()
        Dim da As New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' Both parameters are always added, but the query text refers only to the ones appended
        ' above.
        da.Parameters.AddWithValue("@Branch", cboBranch.Text)
        da.Parameters.AddWithValue("@Department", cboDepartment.Text)
        Dim dr As SqlClient.SqlDataReader = da.ExecuteReader
        ' Starts at -1 so that the first employee seen moves it to row 0.
        Dim lngRowCts As Long = -1
        Dim intHours As Integer, intMinute As Integer
        Dim blnDataFound As Boolean
        Dim strOldEmpAttnDate As String = ""

        ' Setting the count to 0 first clears old rows, then 50 blank rows are set up. The checks
        ' inside the loop add one row at a time whenever the index comes within one row of the
        ' end.
        sprDatewise_Sheet1.RowCount = 0
        sprDatewise_Sheet1.RowCount = 50
        While dr.Read
            blnDataFound = True
            ' When the attendance module is not enabled and the trial has expired, loading stops
            ' once 10 rows are filled. The check is repeated just after a new row is started.
            If blnAttendanceModule = False And TrialVersionExpired = True And sprDatewise_Sheet1.NonEmptyRowCount = 10 Then Exit While
            If lngRowCts >= sprDatewise_Sheet1.RowCount - 1 Then sprDatewise_Sheet1.RowCount = sprDatewise_Sheet1.RowCount + 1
            If Not IsDBNull(dr("EmployeeID")) Then
                ' A change of EmployeeID starts a new grid row and resets the break accumulators.
                ' Note that intHours and intMinute hold clock times converted to minutes since
                ' midnight, not hours and minutes.
                If strOldEmpAttnDate <> dr("EmployeeID").ToString Then
                    strOldEmpAttnDate = dr("EmployeeID").ToString
                    intStartTime = 0
                    intHours = 0
                    intMinute = 0
                    lngRowCts = lngRowCts + 1
                    If blnAttendanceModule = False And TrialVersionExpired = True And sprDatewise_Sheet1.NonEmptyRowCount = 10 Then Exit While
                    If lngRowCts >= sprDatewise_Sheet1.RowCount - 1 Then sprDatewise_Sheet1.RowCount = sprDatewise_Sheet1.RowCount + 1
                End If

                If blnDataFound = True Then
                    ' These identity and shift fields are rewritten from every punch row of the
                    ' same employee. They come from the same joined record, so the row keeps one
                    ' consistent set of values.
                    sprDatewise_Sheet1.Cells(lngRowCts, 0).Text = dr("EmployeeID")
                    sprDatewise_Sheet1.Cells(lngRowCts, 0).Tag = dr("EmployementType").ToString()
                    sprDatewise_Sheet1.Cells(lngRowCts, 1).Text = dr("Branch").ToString
                    sprDatewise_Sheet1.Cells(lngRowCts, 2).Text = dr("Department").ToString
                    sprDatewise_Sheet1.Cells(lngRowCts, 3).Text = dr("ShiftName").ToString
                    sprDatewise_Sheet1.Cells(lngRowCts, 4).Text = dr("EmpID").ToString
                    sprDatewise_Sheet1.Cells(lngRowCts, 5).Text = dr("FirstName").ToString
                    sprDatewise_Sheet1.Cells(lngRowCts, 5).Text = Trim(sprDatewise_Sheet1.Cells(lngRowCts, 5).Text) & Space(1) & dr("MiddleName").ToString
                    sprDatewise_Sheet1.Cells(lngRowCts, 5).Text = Trim(sprDatewise_Sheet1.Cells(lngRowCts, 5).Text) & Space(1) & dr("LastName").ToString
                    sprDatewise_Sheet1.Cells(lngRowCts, 6).Value = dr("AttendanceDate")

                    ' Only the first IN is stored; each later IN adds its delay since the last OUT instead.
                    If dr("AttendanceStatus").ToString() = "IN" And sprDatewise_Sheet1.Cells(lngRowCts, 7).Text = "" Then
                        If IsDBNull(dr("AttendanceTime")) = False Then
                            sprDatewise_Sheet1.Cells(lngRowCts, 7).Value = dr("AttendanceTime")
                        End If
                    ElseIf dr("AttendanceStatus").ToString() = "IN" And sprDatewise_Sheet1.Cells(lngRowCts, 7).Text <> "" Then
                        If IsDate(dr("AttendanceTime")) = True Then
                            ' Converts the IN punch to minutes, so a punch at 14:10 gives 14*60+10
                            ' = 850.
                            intHours = (Val(Format(dr("AttendanceTime"), "HH")) * 60) + Val(Format(dr("AttendanceTime"), "mm"))
                        Else
                            intHours = 0
                        End If
                        If IsDate(sprDatewise_Sheet1.Cells(lngRowCts, 8).Value) = True Then
                            ' Converts the last stored OUT time to minutes, so 13:00 gives 780.
                            ' The gap added below is then 850-780 = 70 minutes.
                            intMinute = (Val(Format(sprDatewise_Sheet1.Cells(lngRowCts, 8).Value, "HH")) * 60) + Val(Format(sprDatewise_Sheet1.Cells(lngRowCts, 8).Value, "mm"))
                        Else
                            intMinute = 0
                        End If
                        ' Adds the gap between the last OUT time in column 8 and this IN punch
                        ' in hours.minutes, not a decimal. For example, a 135 minute gap gives
                        ' 2.15 (not 2.25) and 65 minutes gives 1.05. The total builds up over
                        ' repeated IN punches and is written to column 35.
                        intStartTime = ConvertMinitsToHour(ConvertHoursToMinits(intStartTime) + intHours - intMinute)
                    ElseIf (LicenseTPCRN = "1000000001" Or LicenseUserId = "sales@vendor.example" Or LicenseTPCRN = "1000000002") And IsDBNull(dr("AttendanceTime")) = False Then
                        sprDatewise_Sheet1.Cells(lngRowCts, 8).Value = dr("AttendanceTime")
                    ElseIf dr("AttendanceStatus").ToString() = "OUT" Then
                        If IsDBNull(dr("AttendanceTime")) = False Then
                            sprDatewise_Sheet1.Cells(lngRowCts, 8).Value = dr("AttendanceTime")
                        End If
                    End If
                    sprDatewise_Sheet1.Cells(lngRowCts, 17).Text = dr("WeekDayOff1").ToString
                    sprDatewise_Sheet1.Cells(lngRowCts, 18).Text = dr("WeekDayOff2").ToString
                    If IsDBNull(dr("InTime")) = False Then
                        If blnUse24HrsFormat = True Then
                            sprDatewise_Sheet1.Cells(lngRowCts, 19).Value = dr("InTime")
                        Else
                            sprDatewise_Sheet1.Cells(lngRowCts, 19).Value = dr("InTime")
                        End If
                    End If
                    If IsDBNull(dr("OutTime")) = False Then
                        If blnUse24HrsFormat = True Then
                            sprDatewise_Sheet1.Cells(lngRowCts, 20).Value = dr("OutTime")
                        Else
                            sprDatewise_Sheet1.Cells(lngRowCts, 20).Value = dr("OutTime")
                        End If
                    End If
                    sprDatewise_Sheet1.Cells(lngRowCts, 21).Text = dr("HalfDay").ToString
                    ' The half-day IN and OUT times are copied only when the shift has a non-blank
                    ' HalfDay value.
                    If Trim(sprDatewise_Sheet1.Cells(lngRowCts, 21).Text) <> "" Then
                        If IsDBNull(dr("HalfDayIn")) = False Then
                            sprDatewise_Sheet1.Cells(lngRowCts, 22).Value = dr("HalfDayIn")
                        End If
                        If IsDBNull(dr("HalfDayOut")) = False Then
                            sprDatewise_Sheet1.Cells(lngRowCts, 23).Value = dr("HalfDayOut")
                        End If
                    End If
                    If IsDBNull(dr("LunchTimeFrom")) = False Then
                        ' Lunch times are stored as 12-hour formatted text, unlike the shift
                        ' times, which are stored as raw values.
                        sprDatewise_Sheet1.Cells(lngRowCts, 32).Text = Format(dr("LunchTimeFrom"), "hh:mm:ss tt")
                    End If
                    If IsDBNull(dr("LunchTimeTo")) = False Then
                        sprDatewise_Sheet1.Cells(lngRowCts, 33).Text = Format(dr("LunchTimeTo"), "hh:mm:ss tt")
                    End If
                    ' Written on every row, so the cell ends up holding the total after the
                    ' employee's last punch.
                    sprDatewise_Sheet1.Cells(lngRowCts, 35).Value = intStartTime
                    ' Missing rotation, category or shift values are stored as 0. The shift-rule
                    ' filter below therefore looks up ShiftID 0 when no shift is set.
                    sprDatewise_Sheet1.Cells(lngRowCts, 36).Value = IIf(IsDBNull(dr("RotationID")), 0, dr("RotationID"))
                    sprDatewise_Sheet1.Cells(lngRowCts, 39).Value = IIf(IsDBNull(dr("Category")), 0, dr("Category"))
                    sprDatewise_Sheet1.Cells(lngRowCts, 40).Value = IIf(IsDBNull(dr("ShiftID")), 0, dr("ShiftID"))

                    sprDatewise_Sheet1.Cells(lngRowCts, 44).Text = dr("WeeklyOFF").ToString

                    ' Matches on shift, branch, department and category (the rule's Level). Single
                    ' quotes are doubled so that the values stay valid inside DataTable.Select
                    ' string literals.
                    Dim strFilterQuery As String = "ShiftID =" & Val(sprDatewise_Sheet1.Cells(lngRowCts, 40).Text).ToString & " And BranchName ='" & Replace(sprDatewise_Sheet1.Cells(lngRowCts, 1).Text, "'", "''") & "' And Department = '" & Replace(sprDatewise_Sheet1.Cells(lngRowCts, 2).Text, "'", "''") & "' And Level ='" & Replace(sprDatewise_Sheet1.Cells(lngRowCts, 39).Text, "'", "''") & "'"
                    If dsShiftRule.Tables(0).Select(strFilterQuery).Length = 0 Then
                        ' If there is no exact match, the rule falls back to the entry for the
                        ' same shift and branch whose Department and Level are both "Default
                        ' Rule".
                        strFilterQuery = "ShiftID =" & Val(sprDatewise_Sheet1.Cells(lngRowCts, 40).Text).ToString & " And BranchName ='" & Replace(sprDatewise_Sheet1.Cells(lngRowCts, 1).Text, "'", "''") & "' And Department = '" & "Default Rule" & "' And Level ='Default Rule' "
                    End If
                    ' Only the first matching rule is used. The boolean cells are set only when
                    ' the rule value is not null, so otherwise they keep whatever was in them
                    ' before.
                    If dsShiftRule.Tables(0).Select(strFilterQuery).Length > 0 Then
                        sprDatewise_Sheet1.Cells(lngRowCts, 24).Text = dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("HPattern").ToString
                        If IsDBNull(dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("TimeFlexibility")) = False Then sprDatewise_Sheet1.Cells(lngRowCts, 25).Value = IIf(dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("TimeFlexibility") = True, True, False)
                        sprDatewise_Sheet1.Cells(lngRowCts, 26).Text = dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("HalfDayWorkingHrs").ToString
                        sprDatewise_Sheet1.Cells(lngRowCts, 27).Text = dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("FullDayWorkingHrs").ToString
                        sprDatewise_Sheet1.Cells(lngRowCts, 28).Text = dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("GraceTimeIN").ToString
                        sprDatewise_Sheet1.Cells(lngRowCts, 29).Text = dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("GraceTimeOut").ToString
                        If IsDBNull(dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("CombineGraceApplicable")) = False Then sprDatewise_Sheet1.Cells(lngRowCts, 30).Value = IIf(dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("CombineGraceApplicable") = True, True, False)
                        sprDatewise_Sheet1.Cells(lngRowCts, 31).Text = dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("CombineGracePeriod").ToString
                        If IsDBNull(dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("ConsiderExtraHour")) = False Then sprDatewise_Sheet1.Cells(lngRowCts, 34).Value = IIf(dsShiftRule.Tables(0).Select(strFilterQuery)(0).Item("ConsiderExtraHour") = True, True, False)
                    End If
                End If
            End If
        End While
        ' The reader must be closed first, because the calls that follow may use the same
        ' connection.
        dr.Close()

        ' Adds rows for employees with no punches, then applies the attendance rules to every row
        ' loaded so far. Column 16 is unlocked afterwards so that the user can edit it.
        LoadEmployeeDetailsNotPresentInDailyAttendance()
        CheckAttendanceRules()
        sprDatewise_Sheet1.Columns(16).Locked = False

L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Me.Cursor = Cursors.Default
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        LogError(Err.Description, "frmAttendanceRegister - cboBranch_SelectedIndexChanged", True)
        ' Resuming at L0 restores the cursor and leaves the method, so a failed load leaves
        ' whatever rows had already been written.
        Resume L0
    End Sub
End Class
