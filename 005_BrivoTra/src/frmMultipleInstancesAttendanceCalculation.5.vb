' Loads, edits and saves the daily attendance register for one date through the FarPoint sheet
' sprDatewise_Sheet1, and recalculates it over a date range. LoadDailyAttendanceRegister reads
' register totals plus raw IN/OUT punches and lays them out as one sheet row per IN/OUT pair.
' SaveDailyAttendanceRegister folds those rows back into one register record per employee and
' replaces that date's records inside a transaction. RecalculateMonthLyAttendance loads shift,
' leave and holiday data into form-level datasets, then walks each day, setting mskAttenDate,
' calling ComputeDailyAttendanceRegister and saving. The methods share the date in mskAttenDate,
' the blnDailyAttendanceChanged flag and the shared StrSql and sqlCmdTPForms, which every Finally
' block resets.
Imports System.data.sqlclient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.EnterKeySpecial
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.TextCellType

Partial Public Class frmMultipleInstancesAttendanceCalculation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adapters and datasets live at form level so several methods share them; dsShiftDetails,
    ''' dsLeaveManagement and dsHoliday are filled by RecalculateMonthLyAttendance, and the first
    ''' table of dsAttendanceCode is where SaveDailyAttendanceRegister maps status codes to
    ''' AttCodeID.
    ''' </summary>
    Dim adOvertimeLimit As New SqlDataAdapter
    Dim daAttendanceCode As New SqlDataAdapter
    Dim daShiftRule As New SqlDataAdapter
    Dim adShiftDayHrsBifurcation As New SqlDataAdapter
    Dim adShift As New SqlDataAdapter
    Dim adShiftMaster As New SqlDataAdapter
    Dim adShiftDetails As New SqlDataAdapter
    Dim adEmployeeWiseWeeklyOff As New SqlDataAdapter
    Dim OvertimeLimit As New DataSet
    Dim dsAttendanceCode As New DataSet
    Dim dsShiftRule As New DataSet
    Dim dsShiftDayHrsBifurcation As New DataSet
    Dim dsShift As New DataSet
    Dim dsShiftMaster As New DataSet
    Dim dsShiftDetails As New DataSet
    ''' <summary>
    ''' Cleared before each fill in RecalculateMonthLyAttendance, so it only holds leave for the
    ''' latest range.
    ''' </summary>
    Dim dsLeaveManagement As New DataSet
    ''' <summary>
    ''' Filled at most once per form instance, because the fill is guarded by Tables.Count = 0.
    ''' </summary>
    Dim dsHoliday As New DataSet
    Dim dsEmployeeWiseWeeklyOff As New DataSet
    Dim lstCodes As New ListBox

    Public Sub New()
        InitializeComponent()
        ' Makes the form open as an MDI child of the main form.
        MdiParent = My.Forms.frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Treats the fraction as minutes written in hundredths (7.45 means 7 h 45 min) and rounds to
    ''' whole hours with 30 minutes rounding up: 7.45 gives 8, 7.20 gives 7.
    ''' </summary>
    Private Function RoundHrtoNearestHr(ByVal dblHours As Double) As Double
        Dim intHr As Integer, dblHr As Double
        intHr = Int(dblHours)

        Dim intMin As Integer
        ' Recovers the minute part as an integer; CInt rounds, so 7.45*100 - 700 still yields 45
        ' despite floating error.
        intMin = CInt(dblHours * 100 - intHr * 100)
        ' Values below one hour with fewer than 30 minutes give 0 rather than a negative hour.
        If intMin >= 30 Then dblHr = intHr + 1 Else dblHr = IIf(intHr <= 0, 0, intHr)
        Return dblHr
    End Function
    ''' <summary>
    ''' Returns hours and minutes packed as h.mm, not decimal hours: 135 minutes gives 2.15 and 45
    ''' minutes gives 0.45.
    ''' </summary>
    Private Function ConvertMinitsToHour(ByVal intMinits As Integer) As Double
        If intMinits = 0 Then
            Return 0
        End If
        If intMinits < 60 Then
            Return intMinits / 100
        Else
            ' Builds the hour part from the "2." string, then adds the remaining minutes divided
            ' by 100; for 135, Int(135/60)=2 and 135-120=15, so 2 + 0.15 = 2.15.
            Return Val(CDbl(CStr(Int(intMinits / 60)) & ".") + CStr(Val(intMinits - Int(intMinits / 60) * 60)) / 100)

        End If
    End Function
    ''' <summary>
    ''' Fills sheet rows from the current mskAttenDate, adding rows as needed; it does not clear the
    ''' sheet first.
    ''' </summary>
    Private Sub LoadDailyAttendanceRegister()
        Try

            ' An invalid date in the box leaves the sheet untouched.
            If IsDate(mskAttenDate.Text) = False Then Exit Sub
            Dim daEmployeeWiseAttendance As New SqlDataAdapter
            Dim dsEmployeeWiseAttendance As New DataSet
            Dim dtEmployeeWiseAttendance As New DataTable
            Dim strFilterID As String
            Dim intRowPosition As Integer = -1

            ' One result row per punch: each employee is inner-joined to that date's register row,
            ' which is left-joined to that date's punches, so employees with no register row for
            ' the date are left out and those with no punches get a single row with null times.
            StrSql = "Select A.EmployeeID as MasterID,A.EmpID,A.FirstName,A.MiddleName,A.LastName,A.EmpID,C.* " & _
                     "From [EmployeeInfo] A INNER JOIN (Select B.*,EmployeeID,AttendanceDate , NoHrLate,NoHrEarlyGoing,TotalWorkinhHr,ExtraWorkingHr," & _
                     "AttendanceStatus as PresentStatus,  ApproveReqCode,ModifiedBy From [Daily Attendance Register] " & _
                     "LEFT JOIN (Select EmployeeID As AttEID ,AttendanceDate As AttDate,AttendanceStatus as IOStatus, AttendanceTime From [Daily Attendance] " & _
                     "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,101)='" & Format(DateValue(mskAttenDate.Text), "MM/dd/yyyy") & "') B  " & _
                     "On EmployeeID=B.AttEID " & _
                     "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,101)='" & Format(DateValue(mskAttenDate.Text), "MM/dd/yyyy") & "')C On A.EmployeeID=C.EmployeeID " & _
                     " Where A.DeductorID=" & intDeductorId.ToString
            ' Index 0 adds no filter; the selected text is upper-cased and bound as a parameter to
            ' match Upper() on the column.
            If cboBranch.SelectedIndex > 0 Then
                StrSql = StrSql & " And Upper(A.Branch)=@Branch"
            End If
            If cboDepartment.SelectedIndex > 0 Then
                StrSql = StrSql & " And Upper(A.Department)=@Department"
            End If

            If blnAlwaysSortEmployeeByCode = True Then
                StrSql = StrSql & " Order By A.EmpID"
            Else
                StrSql = StrSql & " Order By A.FirstName,A.MiddleName,A.LastName"
            End If

            ' Sorting by AttendanceTime within each employee keeps punches chronological, so each
            ' OUT follows the IN whose row it completes.
            StrSql = StrSql + " , C.AttendanceTime"

            Dim cnTmpDatabase As New SqlDataAdapter(StrSql, cnTpForms)
            If cboBranch.SelectedIndex > 0 Then
                cnTmpDatabase.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            End If
            If cboDepartment.SelectedIndex > 0 Then
                cnTmpDatabase.SelectCommand.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
            End If

            cnTmpDatabase.Fill(dsEmployeeWiseAttendance, "Attendance")

            ' Distinct employee IDs, kept in the order of the sorted query.
            dtEmployeeWiseAttendance = dsEmployeeWiseAttendance.Tables(0).DefaultView.ToTable(True, "MasterID")

            Dim dHrs As Double
            For Ri As Integer = 0 To dtEmployeeWiseAttendance.Rows.Count - 1
                ' Keeps the UI responsive during long loads when the first attendance type is
                ' selected.
                If cboAttendanceTYPE.SelectedIndex = 0 Then Application.DoEvents()
                strFilterID = "MasterID=" & dtEmployeeWiseAttendance.Rows(Ri)("MasterID").ToString & ""
                For Ti As Integer = 0 To dsEmployeeWiseAttendance.Tables(0).Select(strFilterID).Length - 1
                    dHrs = 0.0
                    ' An IN punch, or an employee's first result row, opens a new sheet row and
                    ' fills the In column (6); any other punch fills the Out column (7) of the
                    ' current row.
                    If IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(Ti)("IOStatus")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(Ti)("IOStatus")) = "IN" Or Ti = 0 Then
                        intRowPosition = intRowPosition + 1
                        ' Grows the sheet so at least one spare row stays after the row being
                        ' written.
                        If intRowPosition >= sprDatewise_Sheet1.RowCount - 1 Then sprDatewise_Sheet1.RowCount = sprDatewise_Sheet1.RowCount + 1
                        sprDatewise_Sheet1.Cells(intRowPosition, 6).Value = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(Ti)("AttendanceTime")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(Ti)("AttendanceTime"))

                    Else
                        sprDatewise_Sheet1.Cells(intRowPosition, 7).Value = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(Ti)("AttendanceTime")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(Ti)("AttendanceTime"))
                    End If
                    sprDatewise_Sheet1.Cells(intRowPosition, 0).Text = dtEmployeeWiseAttendance.Rows(Ri)("MasterID")
                    sprDatewise_Sheet1.Cells(intRowPosition, 1).Text = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("EmpID")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("EmpID"))
                    sprDatewise_Sheet1.Cells(intRowPosition, 2).Text = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("FirstName")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("FirstName"))
                    ' Name is built from first, middle and last names, with Trim removing the
                    ' extra spaces left by blank parts.
                    sprDatewise_Sheet1.Cells(intRowPosition, 2).Text = Trim(sprDatewise_Sheet1.Cells(intRowPosition, 2).Text) + (Space(1)) + IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("MiddleName")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("MiddleName"))
                    sprDatewise_Sheet1.Cells(intRowPosition, 2).Text = Trim(sprDatewise_Sheet1.Cells(intRowPosition, 2).Text + (Space(1)) + IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("LastName")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("LastName")))
                    If Trim(sprDatewise_Sheet1.Cells(intRowPosition, 6).Text) <> "" And Trim(sprDatewise_Sheet1.Cells(intRowPosition, 7).Text) <> "" Then

                        Dim dtDate As Date
                        Dim dtDate1 As Date
                        dtDate = CType(sprDatewise_Sheet1.Cells(intRowPosition, 6).Value, DateTime)
                        dtDate1 = CType(sprDatewise_Sheet1.Cells(intRowPosition, 7).Value, DateTime)
                        Dim intMin As Integer
                        ' Minutes between In and Out are made positive, then packed as h.mm: 09:00
                        ' to 13:30 gives 270 minutes and so 4.3.
                        intMin = DateDiff(DateInterval.Minute, dtDate1, dtDate)
                        intMin = IIf(intMin < 0, intMin * -1, intMin)
                        dHrs = ConvertMinitsToHour(intMin)
                    End If
                    ' Rows without both times show 0 hours.
                    sprDatewise_Sheet1.Cells(intRowPosition, 8).Text = (dHrs)
                Next

                ' Register totals and codes go only on the employee's last sheet row;
                ' SaveDailyAttendanceRegister takes these fields from that same last row.
                sprDatewise_Sheet1.Cells(intRowPosition, 11).Text = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("NoHrLate")), 0, dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("NoHrLate"))
                sprDatewise_Sheet1.Cells(intRowPosition, 12).Text = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("NoHrEarlyGoing")), 0, dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("NoHrEarlyGoing"))
                sprDatewise_Sheet1.Cells(intRowPosition, 9).Text = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("TotalWorkinhHr")), 0, dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("TotalWorkinhHr"))
                sprDatewise_Sheet1.Cells(intRowPosition, 10).Text = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("ExtraWorkingHr")), 0, dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("ExtraWorkingHr"))
                sprDatewise_Sheet1.Cells(intRowPosition, 14).Text = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("PresentStatus")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("PresentStatus"))
                sprDatewise_Sheet1.Cells(intRowPosition, 15).Text = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("ApproveReqCode")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("ApproveReqCode"))
                sprDatewise_Sheet1.Cells(intRowPosition, 16).Text = IIf(IsDBNull(dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("ModifiedBy")), "", dsEmployeeWiseAttendance.Tables(0).Select(strFilterID)(0)("ModifiedBy"))


            Next
        Catch ex As Exception
            LogError(ex.Message, "LoadDailyAttendanceRegister", True)
        Finally
            ' StrSql and sqlCmdTPForms are shared, so they are reset here whether or not loading
            ' succeeded.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' SaveDailyAttendanceRegister rethrows on failure, so the success message appears only after a
    ''' commit or when there was nothing to save.
    ''' </summary>
    Private Sub btnSaveRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveRegister.Click
        Try
            SaveDailyAttendanceRegister()
            MsgBox("Attendance Register Saved Successfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSaveRegister_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Turns the sheet's runs of rows per employee into one register record each, then deletes and
    ''' re-inserts that date's records for those employees in one transaction.
    ''' </summary>
    Private Sub SaveDailyAttendanceRegister()
        Dim trSave As SqlTransaction = Nothing
        Try


            ' Nothing is written unless the flag is set; RecalculateMonthLyAttendance sets it
            ' before every call.
            If blnDailyAttendanceChanged = False Then Exit Sub

            Dim daDailyAttendanceRegister As New SqlDataAdapter
            Dim dsDailyAttendanceRegister As New DataSet
            Dim dtDailyAttendanceRegister As New DataTable

            Dim drRow As DataRow
            Dim intRow As Integer
            Dim strCommandBuilder As String
            Dim cbuilder As SqlCommandBuilder
            Dim strFilterID As String
            Dim strFilterDate As String
            Dim strPrevEMPID As String = "-1"
            Dim strID As String
            ' Loads the assessee's register rows to get the table schema and an adapter for the
            ' command builder; only rows added below are inserted.
            StrSql = "Select * From [Daily Attendance Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString

            daDailyAttendanceRegister = New SqlDataAdapter(StrSql, cnTpForms)
            daDailyAttendanceRegister.Fill(dsDailyAttendanceRegister, "Daily Attendance")
            dtDailyAttendanceRegister = dsDailyAttendanceRegister.Tables("Daily Attendance")
            For Ri As Integer = 0 To sprDatewise_Sheet1.NonEmptyRowCount - 1

                ' A change of employee ID starts a new record with In time from that first row;
                ' rows for the same employee must be adjacent, as LoadDailyAttendanceRegister lays
                ' them out.
                If strPrevEMPID <> Val(sprDatewise_Sheet1.Cells(Ri, 0).Text).ToString Then
                    drRow = dtDailyAttendanceRegister.NewRow
                    drRow("DeductorAssesseeNo") = intDeductorAssesseeNo
                    drRow("EmployeeID") = sprDatewise_Sheet1.Cells(Ri, 0).Text
                    drRow("EmpCode") = sprDatewise_Sheet1.Cells(Ri, 1).Text
                    drRow("EmpName") = sprDatewise_Sheet1.Cells(Ri, 2).Text
                    drRow("AttendanceDate") = DateValue(mskAttenDate.Text)
                    drRow("InTime") = IIf(Trim(sprDatewise_Sheet1.Cells(Ri, 6).Text) = "", DBNull.Value, sprDatewise_Sheet1.Cells(Ri, 6).Value)
                    dtDailyAttendanceRegister.Rows.Add(drRow)
                    ' strID starts as Nothing, which compares equal to "", so the first ID is
                    ' taken without a leading comma; e.g. employees 12 and 15 give "12,15".
                    If strID = "" Then strID = Val(sprDatewise_Sheet1.Cells(Ri, 0).Text).ToString Else strID = strID & "," & Val(sprDatewise_Sheet1.Cells(Ri, 0).Text).ToString
                End If
                ' Overwritten on each row of a run, so Out time and the fields below end with the
                ' last row's values: rows 09:00-13:00 and 14:00-18:00 give In 09:00 and Out 18:00.
                drRow("OutTime") = IIf(Trim(sprDatewise_Sheet1.Cells(Ri, 7).Text) = "", DBNull.Value, sprDatewise_Sheet1.Cells(Ri, 7).Value)

                drRow("NoHrLate") = Val(sprDatewise_Sheet1.Cells(Ri, 11).Text)
                drRow("NoHrEarlyGoing") = Val(sprDatewise_Sheet1.Cells(Ri, 12).Text)
                ' Late and early counts are 1 when any late or early hours are recorded, otherwise
                ' 0.
                drRow("LateCount") = IIf(Val(sprDatewise_Sheet1.Cells(Ri, 11).Text) > 0, 1, 0)
                drRow("EarlyCount") = IIf(Val(sprDatewise_Sheet1.Cells(Ri, 12).Text) > 0, 1, 0)
                drRow("TotalWorkinhHr") = Val(sprDatewise_Sheet1.Cells(Ri, 9).Value)
                drRow("ExtraWorkingHr") = Val(sprDatewise_Sheet1.Cells(Ri, 10).Value)
                drRow("AttendanceStatus") = sprDatewise_Sheet1.Cells(Ri, 14).Text
                drRow("ApproveReqCode") = sprDatewise_Sheet1.Cells(Ri, 15).Text
                drRow("ModifiedBy") = sprDatewise_Sheet1.Cells(Ri, 16).Text
                ' Blank or numeric statuses carry no attendance code; any other status must exist
                ' as an AttCode, or Select(...)(0) throws and the save fails.
                If Trim(sprDatewise_Sheet1.Cells(Ri, 14).Text) = "" Or IsNumeric(sprDatewise_Sheet1.Cells(Ri, 14).Text) = True Then
                    drRow("AttendanceCodeID") = 0
                Else
                    drRow("AttendanceCodeID") = dsAttendanceCode.Tables(0).Select("AttCode='" & sprDatewise_Sheet1.Cells(Ri, 14).Text & "'")(0)("AttCodeID")
                End If
                If Trim(sprDatewise_Sheet1.Cells(Ri, 15).Text) = "" Then
                    drRow("RequestID") = 0
                Else
                    drRow("RequestID") = IIf(Trim(sprDatewise_Sheet1.Cells(Ri, 15).Text) = "", 0, dsAttendanceCode.Tables(0).Select("AttCode='" & sprDatewise_Sheet1.Cells(Ri, 15).Text & "'")(0)("AttCodeID"))
                End If
                ' A numeric status such as 0.5 becomes the day count; for a code, Val yields its
                ' leading number, or 0 when there is none.
                drRow("AttendanceDays") = Val(sprDatewise_Sheet1.Cells(Ri, 14).Text)

                strPrevEMPID = Val(sprDatewise_Sheet1.Cells(Ri, 0).Text).ToString
            Next
            ' With no sheet rows strID stays empty and nothing is deleted or inserted.
            If strID <> "" Then
                ' The date is compared as an MM/dd/yyyy string, matching SQL Server style 101, so
                ' time parts of stored dates are ignored.
                StrSql = "Delete From [Daily Attendance Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,101)='" & Format(DateValue(mskAttenDate.Text), "MM/dd/yyyy") & "' And EmployeeID In (" & strID & ")"

                trSave = cnTpForms.BeginTransaction()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms, trSave)
                ' A timeout of 0 lets the delete run without a time limit.
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
                cbuilder = New SqlCommandBuilder
                cbuilder = New SqlCommandBuilder(daDailyAttendanceRegister)
                ' Commands on a connection with an open transaction must be enlisted in it, so the
                ' select and generated insert both get trSave before Update.
                daDailyAttendanceRegister.SelectCommand.Transaction = trSave
                daDailyAttendanceRegister.InsertCommand = cbuilder.GetInsertCommand()
                daDailyAttendanceRegister.InsertCommand.Transaction = trSave
                ' Only rows in the Added state, the new records, are sent as inserts.
                daDailyAttendanceRegister.Update(dsDailyAttendanceRegister, "Daily Attendance")
                trSave.Commit()
                trSave = Nothing
            End If
        Catch ex As Exception
            LogError(ex.Message, "SaveDailyAttendanceRegister", True)
            ' Rolls back any delete already done so the date's old records survive a failed
            ' insert.
            If trSave IsNot Nothing Then trSave.Rollback()
            ' Errors are logged and rethrown. A day-by-day recalculation catches them and moves
            ' on to the next day.
            Throw
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' For every day from mskDateFrom to mskDateTo it sets mskAttenDate, computes the register and
    ''' saves it, after loading shift, leave and holiday data once.
    ''' </summary>
    Private Sub RecalculateMonthLyAttendance()
        Try


            ' Exits when neither box holds a date.
            If (IsDate(mskDateFrom.Text) = False) And (IsDate(mskDateTo.Text) = False) Then Exit Sub
            Dim datFromDate As Date
            Dim datToDate As Date
            datFromDate = DateValue(mskDateFrom.Text)
            datToDate = DateValue(mskDateTo.Text)
            ' A To date earlier than the From date does nothing.
            If DateTime.Compare(datToDate, datFromDate) < 0 Then Exit Sub
            ' Shift rotation rows per employee up to the end of the To day, joined to their
            ' rotation master and details and ordered by employee, date and SrNo.
            StrSql = "Select EmployeeID,RotationID As EmployeeRotationID,RDate,CurrentShift,C.* From [EmployeeShiftDetails] " & _
                    " INNER JOIN (select RotationType,NoOfShift,RotationPeriod,B.* From [RotationMaster] INNER JOIN  " & _
                    " (Select RotationID As RotationDetailsRotationID,Branch,ShiftID,FomDate,ToDate,SrNo" & _
                    " From [RotationDetails]  Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " ) B  On RotationID=B.RotationDetailsRotationID)" & _
                    " C On  RotationID=C.RotationDetailsRotationID Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And RDate<@NextToDate  " & _
                    " And NoOfShift Is Not Null" & _
                    " Order By EmployeeID,RDate,SrNo"

            adShiftDetails = New SqlDataAdapter(StrSql, cnTpForms)
            ' Comparing against the day after To includes every time on the To date itself.
            adShiftDetails.SelectCommand.Parameters.AddWithValue("@NextToDate", datToDate.Date.AddDays(1))
            adShiftDetails.Fill(dsShiftDetails, "ShiftDetails")

            Dim adLoadLeaveManagement As New SqlDataAdapter
            dsLeaveManagement.Clear()

            StrSql = "Select * From [LeaveManagement] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And LeaveDays > 0 And " & _
                      " FromDate>=@FromDate And " & _
                      "ToDate<@NextToDate" & _
                      " Order By EmployeeID"
            adLoadLeaveManagement = New SqlDataAdapter(StrSql, cnTpForms)
            ' Financial year is taken as the first four characters of the organisation form's year
            ' box.
            adLoadLeaveManagement.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            adLoadLeaveManagement.SelectCommand.Parameters.AddWithValue("@FromDate", datFromDate.Date)
            adLoadLeaveManagement.SelectCommand.Parameters.AddWithValue("@NextToDate", datToDate.Date.AddDays(1))

            adLoadLeaveManagement.Fill(dsLeaveManagement, "LeaveManagement")
            ' Holidays are cached for the form, so later runs reuse the first load even if the
            ' financial year changes.
            If dsHoliday.Tables.Count = 0 Then
                Dim daHoliday As New SqlDataAdapter
                StrSql = "Select A.HDate,A.HName,B.* From [HoliDayMaster] A INNER JOIN (Select HDay ,HPattern from [HoliDayPattern] Where   DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And HApplicable=1 )B " & _
                          "On A.Hname=B.HDay " & _
                          "Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And A.FY=@FY Order By B.HPattern,A.HDate"

                daHoliday = New SqlDataAdapter(StrSql, cnTpForms)
                daHoliday.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                daHoliday.Fill(dsHoliday, "Holiday")
            End If
            Do While datFromDate <= datToDate

                ' SaveDailyAttendanceRegister reads its date from this box, so setting it points
                ' the compute and save steps at datFromDate.
                mskAttenDate.Text = Format(datFromDate, "dd/MM/yyyy")
                ComputeDailyAttendanceRegister()
                ' Forces the save, which otherwise exits when nothing was changed.
                blnDailyAttendanceChanged = True
                Try
                    SaveDailyAttendanceRegister()
                Catch exDay As Exception
                End Try

                datFromDate = datFromDate.AddDays(1)
            Loop
        Catch ex As Exception
            LogError(ex.Message, "RecalculateMonthLyAttendance", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        End Try

    End Sub

End Class
