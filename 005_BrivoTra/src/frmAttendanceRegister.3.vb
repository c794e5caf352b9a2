' Fills the date-wise attendance sheet for the date typed into mskAttenDate. Pressing Enter in the
' date box first checks the license date limit, then either shows the stored register rows through
' LoadDailyAttendanceRegister or, when recalculation is chosen or nothing is stored, passes
' control to cboBranch_SelectedIndexChanged. LoadEmployeeDetailsNotPresentInDailyAttendance
' appends employees with no attendance details for that date below the rows already filled, then
' calls LoadShiftDetailsOfEmployee for each appended row. Both loaders share the StrSql field, the
' sheet, the branch and department combos and frmOrganisationIndex.varRUSDA, and the sheet's
' NonEmptyRowCount marks where one loader's rows end and the other's begin.
Imports System.Data.SqlClient

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the sheet from stored register rows for the entered date, one row per record, with
    ''' fixed column positions; the other loader writes into the same columns, for example 6, 36, 37
    ''' and 38, so the layouts must stay in step.
    ''' </summary>
    Private Sub LoadDailyAttendanceRegister()
        ' Any error jumps to L1, is logged, and resumes at L0 so the reader is closed.
        On Error GoTo L1
        Dim sqlCmd As New SqlCommand
        Dim sqlReader As SqlDataReader
        Dim SrNo As Integer = 0
        ' Rows are cleared to zero so the loop grows the sheet to exactly the number of records
        ' read, overriding the 50 blank rows the key handler sets.
        sprDatewise_Sheet1.RowCount = 0
        StrSql = "Select * From dbo.[Daily Attendance Register] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString
        ' The stored date is converted to text with style 101 (mm/dd/yyyy) and compared with the
        ' entered date formatted the same way, so any time part of AttendanceDate is ignored.
        StrSql = StrSql & " And Convert(varchar(10),AttendanceDate,101)  = '" & Format(CDate(mskAttenDate.Text), "MM/dd/yyyy") & "' And "
        ' This opens an employee subquery that stays open until the closing parenthesis added
        ' below, so the ERUA, branch and department filters appended next restrict the subquery,
        ' not the register rows directly.
        StrSql = StrSql & " EmployeeID Is Not Null And EmployeeID In (Select Distinct EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString
        ' Show_R keeps ERUA 1 or null, Show_U keeps ERUA 0, and any other setting adds no ERUA
        ' filter.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql = StrSql & " And ERUA=0"
        End Select
        ' Index -1 (nothing selected) or 0 adds no branch filter; otherwise both sides are
        ' uppercased, so the match ignores case.
        Select Case cboBranch.SelectedIndex
            Case -1, 0
                StrSql = StrSql
            Case Else
                StrSql = StrSql & " And  Upper(Branch)=@Branch"
        End Select
        Select Case cboDepartment.SelectedIndex
            Case -1, 0
                StrSql = StrSql
            Case Else
                StrSql = StrSql & " And  Upper(Department)=@Department"
        End Select
        ' Closes the subquery opened by the In clause.
        StrSql = StrSql & ")"

        If blnAlwaysSortEmployeeByCode Then
            StrSql = StrSql & " Order By EmpCode"
        Else
            StrSql = StrSql & " Order By EmpName"
        End If
        CheckDatabaseConnection()
        sqlCmd = New SqlCommand(StrSql, cnTpForms)
        sqlCmd.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
        sqlCmd.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
        sqlReader = sqlCmd.ExecuteReader
        Do While sqlReader.Read
            ' With no attendance module and an expired trial, loading stops once ten rows are
            ' filled.
            If blnAttendanceModule = False And TrialVersionExpired = True And sprDatewise_Sheet1.NonEmptyRowCount = 10 Then Exit Do
            ' Grows the sheet one row per record: with RowCount 0, SrNo 0 gives 0 >= -1 and
            ' RowCount becomes 1; SrNo 1 gives 1 >= 0 and RowCount becomes 2.
            If SrNo >= sprDatewise_Sheet1.RowCount - 1 Then sprDatewise_Sheet1.RowCount = sprDatewise_Sheet1.RowCount + 1
            ' A null EmployeeID is shown as 0, although the query already excludes nulls.
            sprDatewise_Sheet1.Cells(SrNo, 0).Text = IIf(IsDBNull(sqlReader.Item("EmployeeID")), 0, sqlReader.Item("EmployeeID"))
            sprDatewise_Sheet1.Cells(SrNo, 1).Text = sqlReader.Item("Branch").ToString
            sprDatewise_Sheet1.Cells(SrNo, 2).Text = sqlReader.Item("Department").ToString
            sprDatewise_Sheet1.Cells(SrNo, 3).Text = sqlReader.Item("ShiftName").ToString
            sprDatewise_Sheet1.Cells(SrNo, 4).Text = sqlReader.Item("EmpCode").ToString
            sprDatewise_Sheet1.Cells(SrNo, 5).Text = sqlReader.Item("EmpName").ToString
            sprDatewise_Sheet1.Cells(SrNo, 6).Value = sqlReader.Item("AttendanceDate")
            If IsDBNull(sqlReader.Item("InTime")) = False Then
                If blnUse24HrsFormat = True Then
                    sprDatewise_Sheet1.Cells(SrNo, 7).Text = CDate(sqlReader.Item("InTime")).ToString("HH:mm:ss")
                Else
                    sprDatewise_Sheet1.Cells(SrNo, 7).Text = CDate(sqlReader.Item("InTime")).ToString("hh:mm:ss tt")
                End If

            End If
            If IsDBNull(sqlReader.Item("OutTime")) = False Then
                If blnUse24HrsFormat = True Then
                    sprDatewise_Sheet1.Cells(SrNo, 8).Text = Format(sqlReader.Item("OutTime"), "HH:mm:ss")
                Else
                    sprDatewise_Sheet1.Cells(SrNo, 8).Text = Format(sqlReader.Item("OutTime"), "hh:mm:ss tt")
                End If

            End If
            sprDatewise_Sheet1.Cells(SrNo, 9).Value = Val(sqlReader.Item("NoHrLate").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 10).Value = Val(sqlReader.Item("NoHrEarlyGoing").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 11).Value = Val(sqlReader.Item("LateCount").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 12).Value = Val(sqlReader.Item("EarlyCount").ToString)
            ' Highlights LateCount in green when late hours exist but the count is zero or less,
            ' for example NoHrLate 0.5 with LateCount 0; the next line does the same for early
            ' going.
            If (Val(sprDatewise_Sheet1.Cells(SrNo, 9).Value) > 0 And Val(sprDatewise_Sheet1.Cells(SrNo, 11).Value) <= 0) Then sprDatewise_Sheet1.Cells(SrNo, 11).BackColor = Color.LightGreen
            If (Val(sprDatewise_Sheet1.Cells(SrNo, 10).Value) > 0 And Val(sprDatewise_Sheet1.Cells(SrNo, 12).Value) <= 0) Then sprDatewise_Sheet1.Cells(SrNo, 12).BackColor = Color.LightGreen
            sprDatewise_Sheet1.Cells(SrNo, 13).Value = Val(sqlReader.Item("TotalWorkinhHr").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 14).Value = Val(sqlReader.Item("ExtraWorkingHr").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 15).Text = sqlReader.Item("AttendanceStatus").ToString
            sprDatewise_Sheet1.Cells(SrNo, 16).Text = sqlReader.Item("ApproveReqCode").ToString
            ' The cell's Tag carries AlternateReqStatus as a number, hidden behind the request
            ' code text.
            sprDatewise_Sheet1.Cells(SrNo, 16).Tag = Val(sqlReader.Item("AlternateReqStatus").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 17).Text = sqlReader.Item("WeekDayOff1").ToString
            sprDatewise_Sheet1.Cells(SrNo, 18).Text = sqlReader.Item("WeekDayOff2").ToString
            If IsDBNull(sqlReader.Item("ShiftIN")) = False Then
                If blnUse24HrsFormat = True Then
                    sprDatewise_Sheet1.Cells(SrNo, 19).Text = Format(sqlReader.Item("ShiftIN"), "HH:mm:ss")
                Else
                    sprDatewise_Sheet1.Cells(SrNo, 19).Text = Format(sqlReader.Item("ShiftIN"), "hh:mm:ss tt")
                End If
            End If
            If IsDBNull(sqlReader.Item("ShiftOut")) = False Then
                If blnUse24HrsFormat = True Then
                    sprDatewise_Sheet1.Cells(SrNo, 20).Text = Format(sqlReader.Item("ShiftOut"), "HH:mm:ss")
                Else
                    sprDatewise_Sheet1.Cells(SrNo, 20).Text = Format(sqlReader.Item("ShiftOut"), "hh:mm:ss tt")
                End If
            End If
            sprDatewise_Sheet1.Cells(SrNo, 21).Text = sqlReader.Item("HalfDay").ToString
            ' Half-day times are filled only when HalfDay is not blank, and always in 12-hour form
            ' regardless of blnUse24HrsFormat, as are the break times below.
            If Trim(sprDatewise_Sheet1.Cells(SrNo, 21).Text) <> "" Then
                If IsDBNull(sqlReader.Item("HalfDayIn")) = False Then
                    sprDatewise_Sheet1.Cells(SrNo, 22).Text = Format(sqlReader.Item("HalfDayIn"), "hh:mm:ss tt")
                End If
                If IsDBNull(sqlReader.Item("HalfDayOut")) = False Then
                    sprDatewise_Sheet1.Cells(SrNo, 23).Text = Format(sqlReader.Item("HalfDayOut"), "hh:mm:ss tt")
                End If
            End If
            sprDatewise_Sheet1.Cells(SrNo, 24).Text = sqlReader.Item("HPattern").ToString
            If IsDBNull(sqlReader.Item("TimeFlexibility")) = False Then
                ' Boolean columns are left untouched when the stored value is null; otherwise the
                ' cell gets True or False.
                sprDatewise_Sheet1.Cells(SrNo, 25).Value = IIf(sqlReader.Item("TimeFlexibility") = True, True, False)
            End If
            sprDatewise_Sheet1.Cells(SrNo, 26).Value = Val(sqlReader.Item("HalfDayWorkingHr").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 27).Value = Val(sqlReader.Item("FullDayWorkingHr").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 28).Value = Val(sqlReader.Item("GraceTimeIN").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 29).Value = Val(sqlReader.Item("GraceTimeOut").ToString)
            If IsDBNull(sqlReader.Item("CombineGraceApplicable")) = False Then
                sprDatewise_Sheet1.Cells(SrNo, 30).Value = IIf(sqlReader.Item("CombineGraceApplicable") = True, True, False)
            End If
            sprDatewise_Sheet1.Cells(SrNo, 31).Value = Val(sqlReader.Item("CombineGracePeriod").ToString)
            If IsDBNull(sqlReader.Item("BreakStart")) = False Then
                sprDatewise_Sheet1.Cells(SrNo, 32).Text = Format(sqlReader.Item("BreakStart"), "hh:mm:ss tt")
            End If
            If IsDBNull(sqlReader.Item("BreakEnd")) = False Then
                sprDatewise_Sheet1.Cells(SrNo, 33).Text = Format(sqlReader.Item("BreakEnd"), "hh:mm:ss tt")
            End If
            If IsDBNull(sqlReader.Item("ConsiderExtraWorkingHr")) = False Then
                sprDatewise_Sheet1.Cells(SrNo, 34).Value = IIf(sqlReader.Item("ConsiderExtraWorkingHr") = True, True, False)
            End If
            sprDatewise_Sheet1.Cells(SrNo, 35).Value = Val(sqlReader.Item("DelayInTime").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 36).Value = Val(sqlReader.Item("RotationID").ToString)
            If IsDBNull(sqlReader.Item("RotationDate")) = False Then
                ' RotationDate goes in as dd/MM/yyyy text, whereas the other loader puts RDate in
                ' this column as the raw value.
                sprDatewise_Sheet1.Cells(SrNo, 37).Value = CDate(sqlReader.Item("RotationDate")).ToString("dd/MM/yyyy")
            End If
            sprDatewise_Sheet1.Cells(SrNo, 38).Value = Val(sqlReader.Item("CurrentShiftSrNo").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 39).Text = sqlReader.Item("Category").ToString
            sprDatewise_Sheet1.Cells(SrNo, 40).Value = Val(sqlReader.Item("ShiftID").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 41).Text = sqlReader.Item("ModifiedBy").ToString
            sprDatewise_Sheet1.Cells(SrNo, 42).Value = Val(sqlReader.Item("AttendanceCodeID").ToString)
            sprDatewise_Sheet1.Cells(SrNo, 43).Value = Val(sqlReader.Item("RequestID").ToString)
            SrNo = SrNo + 1
        Loop
' Reached after a normal loop or via Resume from L1; the reader is Nothing if the error came
' before ExecuteReader.
L0:     If Not sqlReader Is Nothing Then sqlReader.Close()
        Exit Sub
L1:
        LogError(Err.Description, "frmAttendanceRegister - LoadDailyAttendanceRegister", True)
        Resume L0
    End Sub
    ''' <summary>
    ''' Appends employees who have no row in Employee Daily Attendance Details for the entered date,
    ''' taking each one's latest shift assignment on or before that date.
    ''' </summary>
    Private Sub LoadEmployeeDetailsNotPresentInDailyAttendance()
        On Error GoTo L1
        Dim sqlCmd As New SqlCommand
        Dim sqlReader As SqlDataReader
        Dim StrName As String
        ' Derived table B picks, per employee, the EmployeeShiftDetails row with the greatest
        ' RDate not after the entered date; the inner join drops employees with no such row, and
        ' two rows sharing that RDate would list the employee twice.
        StrSql = "Select A.DeductorID, A.EmployeeID, A.EmpID, A.Branch, " & _
        " A.Department,A.Class, B.RotationID, B.RDate, B.CurrentShift, A.FirstName, " & _
        " A.MiddleName, A.LastName,A.EmployementType, A.ERUA,A.NameOnCheck,A.WeeklyOFF,A.LeavingDate " & _
        " From dbo.EmployeeInfo as A " & _
        " Join " & _
        " (Select X.RotationID,X.RDate,X.CurrentShift,X.EmployeeID " & _
        "From dbo.EmployeeShiftDetails as X " & _
        " Where X.DeductorAssesseeNo =" & intDeductorAssesseeNo.ToString & " And " & _
        " RDate = (Select Max(Rdate) From dbo.EmployeeShiftDetails " & _
        " Where DeductorAssesseeNo =" & intDeductorAssesseeNo.ToString & " And EmployeeID=X.EmployeeID And RDate<= '" & Format(CDate(mskAttenDate.Text), "MM/dd/yyyy") & "') )as B " & _
        "On  A.EmployeeID = B.EmployeeID Where A.DeductorID= " & intDeductorId.ToString & " And " & _
        "A.EmployeeID Not IN " & _
        "(Select Distinct EmployeeID From dbo.[Employee Daily Attendance Details] " & _
        " Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & _
        " And Convert(varchar(10),AttendanceDate,101)  = '" & Format(CDate(mskAttenDate.Text), "MM/dd/yyyy") & "')"
        ' Department is also left unfiltered when its text is "All"; unlike branch, it is compared
        ' without Upper and the parameter is not uppercased.
        If cboDepartment.SelectedIndex = 0 Or cboDepartment.SelectedIndex = -1 Or (cboDepartment.Text = "All") Then
            StrSql = StrSql
        Else
            StrSql = StrSql & " And A.Department =@Department"
        End If
        Dim LeDate As String
        Select Case cboBranch.SelectedIndex
            Case -1, 0
                StrSql = StrSql
            Case Else
                StrSql = StrSql & " And Upper(A.Branch)=@Branch"
        End Select
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql = StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql = StrSql & " And A.ERUA=0"
        End Select
        If blnAlwaysSortEmployeeByCode Then
            StrSql = StrSql & " Order By A.EmpID "
        Else
            StrSql = StrSql & " Order By A.FirstName,A.MiddleName,A.LastName"
        End If
        CheckDatabaseConnection()
        sqlCmd = New SqlCommand(StrSql, cnTpForms)
        sqlCmd.Parameters.AddWithValue("@Department", cboDepartment.Text)
        sqlCmd.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
        sqlReader = sqlCmd.ExecuteReader
        ' Writing starts after the non-empty rows, so new employees follow the register rows;
        ' StartRow keeps that boundary for the shift loading after the loop.
        Dim iCount As Integer = sprDatewise_Sheet1.NonEmptyRowCount
        Dim StartRow As Integer = iCount
        Do While sqlReader.Read
            ' Grows the sheet by one row when the write position reaches the last row.
            If iCount >= sprDatewise_Sheet1.RowCount - 1 Then sprDatewise_Sheet1.RowCount = sprDatewise_Sheet1.RowCount + 1
            If blnAttendanceModule = False And TrialVersionExpired = True And sprDatewise_Sheet1.NonEmptyRowCount = 10 Then Exit Do
            ' A null LeavingDate becomes an empty string, which IsDate rejects, so that employee
            ' is never skipped.
            LeDate = IIf(IsDBNull(sqlReader.Item("LeavingDate")) = True, "", sqlReader.Item("LeavingDate"))
            ' Skips employees who left strictly before the entered date (leaving on that same date
            ' still shows them); jumping to ReadNext bypasses the iCount increment, so the row is
            ' reused.
            If IsDate(LeDate) Then If DateValue(LeDate) < DateValue(mskAttenDate.Text) Then GoTo ReadNext
            sprDatewise_Sheet1.Cells(iCount, 0).Text = sqlReader.Item("EmployeeID").ToString
            ' The Tag of the first column holds the employment type.
            sprDatewise_Sheet1.Cells(iCount, 0).Tag = sqlReader.Item("EmployementType").ToString
            sprDatewise_Sheet1.Cells(iCount, 1).Text = sqlReader.Item("Branch").ToString
            sprDatewise_Sheet1.Cells(iCount, 2).Text = sqlReader.Item("Department").ToString
            sprDatewise_Sheet1.Cells(iCount, 4).Text = sqlReader.Item("EmpID").ToString
            StrName = sqlReader.Item("FirstName").ToString
            StrName = StrName & " " & sqlReader.Item("MiddleName").ToString
            StrName = StrName & " " & sqlReader.Item("LastName").ToString
            ' First, middle and last names are joined with single spaces before capitalisation is
            ' standardised.
            StrName = StanderdizeCapitalisation(StrName)
            sprDatewise_Sheet1.Cells(iCount, 5).Text = StrName
            ' Column 6 gets the entered date as dd/MM/yyyy text, while the register loader stores
            ' the database value there.
            sprDatewise_Sheet1.Cells(iCount, 6).Text = Format(CDate(mskAttenDate.Text), "dd/MM/yyyy")
            sprDatewise_Sheet1.Cells(iCount, 36).Value = Val(sqlReader.Item("RotationID").ToString)
            If IsDBNull(sqlReader.Item("RDate")) = False Then
                sprDatewise_Sheet1.Cells(iCount, 37).Value = sqlReader.Item("RDate")
            End If
            sprDatewise_Sheet1.Cells(iCount, 38).Value = Val(sqlReader.Item("CurrentShift").ToString)
            sprDatewise_Sheet1.Cells(iCount, 39).Value = sqlReader.Item("Class").ToString
            sprDatewise_Sheet1.Cells(iCount, 44).Text = sqlReader.Item("WeeklyOFF").ToString
            iCount = iCount + 1
ReadNext:
        Loop
        ' Closed before the per-row calls; the second Close at L0 has no effect on an already
        ' closed reader.
        sqlReader.Close()
        ' For each appended row, passes its RotationID, RDate, attendance date and current shift
        ' columns; the range assumes the non-empty rows are contiguous from StartRow.
        For i As Integer = StartRow To sprDatewise_Sheet1.NonEmptyRowCount - 1
            LoadShiftDetailsOfEmployee(i, sprDatewise_Sheet1.Cells(i, 36).Value, sprDatewise_Sheet1.Cells(i, 37).Value, sprDatewise_Sheet1.Cells(i, 6).Value, sprDatewise_Sheet1.Cells(i, 38).Value)
        Next
L0:     If Not sqlReader Is Nothing Then sqlReader.Close()
        Exit Sub
L1:
        LogError(Err.Description, "frmAttendanceRegister - LoadEmployeeDetailsNotPresentInDailyAttendance", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Handles every key in the date box: Enter loads the sheet, any other key goes to
    ''' GetCustomDate.
    ''' </summary>
    Private Sub mskAttenDate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles mskAttenDate.KeyPress
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        ' This license check runs on every keystroke, before the Enter check; the financial year
        ' is compared with LicenseFY as text.
        If (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER) And frmOrganisationIndex.cboFinancialYear.Text >= LicenseFY Then
            If IsDate(LicenseValidUpto) Then
                If DateValue(mskAttenDate.Text) > LicenseValidUpto Then
                    MsgBox("As per your License you can not process attendance from " & LicenseValidUpto.ToString("dd-MMM-yyyy") & " onwards.", MsgBoxStyle.Exclamation)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        ' Key code 13 is Enter.
        If Asc(e.KeyChar) = 13 Then
            ' An invalid date on Enter does nothing beyond restoring the cursor.
            If Not IsDate(mskAttenDate.Text) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER) And frmOrganisationIndex.cboFinancialYear.Text >= LicenseFY Then
                If IsDate(LicenseValidUpto) Then
                    If DateValue(mskAttenDate.Text) > LicenseValidUpto Then
                        MsgBox("You can not process attendance from " & LicenseValidUpto.ToString("dd-MMM-yyyy") & " onwards.", MsgBoxStyle.Exclamation)
                        Me.Cursor = Cursors.Default
                        ' Resetting to 0 then 50 wipes all contents and leaves 50 blank rows.
                        sprDatewise_Sheet1.RowCount = 0
                        sprDatewise_Sheet1.RowCount = 50
                        Exit Sub
                    End If
                End If
            End If
            ' The recalculation path asks for confirmation; answering No unchecks the box and
            ' leaves the sheet unchanged, and Yes clears the sheet and hands over to
            ' cboBranch_SelectedIndexChanged.
            If chkRecalculatedAttendance.Checked = True Then
                If MsgBox("It will delete the Attendance Details present for all employees of selected critera for date " & mskAttenDate.Text & " & freshly calculate from the data avaialable." & vbNewLine & "Do you want to continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    chkRecalculatedAttendance.CheckState = CheckState.Unchecked
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                sprDatewise_Sheet1.RowCount = 0
                sprDatewise_Sheet1.RowCount = 50
                cboBranch_SelectedIndexChanged(sender, e)
            Else
                sprDatewise_Sheet1.RowCount = 0
                sprDatewise_Sheet1.RowCount = 50
                ' Without recalculation, stored rows are shown first; only when none exist does
                ' control pass to cboBranch_SelectedIndexChanged, except for read-only non-admin
                ' users, who are left with an empty sheet.
                LoadDailyAttendanceRegister()
                If sprDatewise_Sheet1.NonEmptyRowCount = 0 Then
                    If blnReadOnly = True And blnAdminLevel = False Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    cboBranch_SelectedIndexChanged(sender, e)
                End If
            End If
        Else
            GetCustomDate(Me.mskAttenDate, e.KeyChar)
        End If
' Clears the shared StrSql, sqlCmdTPForms and sqlReaderTPForms, and always restores the default
' cursor.
L0:     StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
' Errors are logged and execution resumes at L0 so the cleanup still runs.
L1:
        LogError(Err.Description, "frmAttendanceRegister - mskAttenDate_KeyPress", True)
        Resume L0
    End Sub
End Class
