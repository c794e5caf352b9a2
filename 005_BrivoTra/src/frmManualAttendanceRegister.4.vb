' Fills the monthly attendance grid whenever a month is picked. The handler turns the selected
' month, the fiscal-year string strFY and the month-start and month-end settings into a day-first
' period, and builds one grid column per day. It then lays out one row per employee. Leave records
' for the period are loaded first into a DataSet and consulted for each day cell, while a single
' reader over employees left-joined to their daily attendance drives the rows. Rows must arrive
' sorted by employee, because a new grid row starts only when the EmployeeID changes. Codes,
' colors and defaults come from dsAttendanceCode and the code sheet grid, so both must already be
' loaded when this runs.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmManualAttendanceRegister
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Each accepted change rebuilds the grid from scratch, so edits already typed into the grid are
   ''' discarded. The shared fields strFromDate, strToDate and StrSql are overwritten here.
   ''' </summary>
   Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
      Try
         Dim intRowCount, intColCount As Integer
         Dim dtFromdate, dtTodate, dtOthrFromDate As Date
         Dim strEmployeeId As String
         Dim dblLeaveDays As Double
         Dim strColor As String
         ' Despite its name, this holds a grid column index: 5 plus the day offset of an
         ' attendance date from the period start, reset to 5 for each new employee.
         Dim intLeaveCode As Integer
         ' Set to -1 when a reader row has no attendance code, which happens for employees with no
         ' attendance in the period.
         Dim intAttCodeID As Integer

         ' The Finally block restores the cursor on every exit, including the early Exit Sub calls
         ' below.
         Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

         'strFromDate stores the month start date. ddmmyyyy string is created with month start date. 
         'strToDate stores the month end date. ddmmyyyy string is created with month end date.
         'IIif is used to select it. 
         'It should not run when no month is selected and form initialization is in progress.
         If cboMonth.SelectedIndex = -1 Or blnFormLoadInProgress Then
            Exit Sub
         End If

         Dim da As New SqlDataAdapter
         Dim dsLeaveHist As New DataSet

         ' The code handles two month-list layouts. A list whose first item is "MAR" maps an index
         ' to a month by adding 3: index 0 gives 3, index 9 gives 12, and index 10 gives 13 - 12 =
         ' 1. Any other list reads the month number from the item text. The year comes from the
         ' first four characters of strFY for months in the opening calendar year, and from the
         ' last four characters otherwise.
         If cboMonth.Items(0) = "MAR" Then
            If cboMonth.SelectedIndex > 9 Then
               ' "Month End" means a whole calendar month, from day 01 to DaysInMonth. For
               ' example, index 11 is month 2, so the end day is 28 or 29 depending on the closing
               ' year.
               If strMonthEnd = "Month End" Then
                  strFromDate = "01" & "/" & IIf(cboMonth.SelectedIndex + 3 > 12, cboMonth.SelectedIndex + 3 - 12, cboMonth.SelectedIndex + 3).ToString & "/" & Microsoft.VisualBasic.Right(strFY, 4)
                  strToDate = System.DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Right(strFY, 4)), IIf(cboMonth.SelectedIndex + 3 > 12, cboMonth.SelectedIndex + 3 - 12, cboMonth.SelectedIndex + 3)).ToString & "/" & IIf(cboMonth.SelectedIndex + 3 > 12, cboMonth.SelectedIndex + 3 - 12, cboMonth.SelectedIndex + 3).ToString & "/" & Microsoft.VisualBasic.Right(strFY, 4)

               ElseIf MonthStartStatus = 1 Then
                  ' With MonthStartStatus 1, the period starts on day strMonthStart of the
                  ' selected month and ends on day strMonthEnd of the following month. Index 10
                  ' (month 1) therefore ends in month 02, and index 11 (month 2) ends in month 03,
                  ' both in the closing year.
                  strFromDate = strMonthStart & "/" & IIf(cboMonth.SelectedIndex + 3 > 12, cboMonth.SelectedIndex + 3 - 12, cboMonth.SelectedIndex + 3).ToString & "/" & Microsoft.VisualBasic.Right(strFY, 4)
                  strToDate = strMonthEnd + "/" + IIf(cboMonth.SelectedIndex = 10, "02/", "03/") + Microsoft.VisualBasic.Right(strFY, 4)
               Else
                  ' Otherwise the period ends in the selected month and starts in the month before
                  ' it. For example, with strMonthStart "26" and strMonthEnd "25", index 10 runs
                  ' from 26/12 of the opening year to 25/01 of the closing year.
                  strFromDate = strMonthStart + "/" + IIf(cboMonth.SelectedIndex = 10, "12/", "01/") + IIf(cboMonth.SelectedIndex = 10, Microsoft.VisualBasic.Left(strFY, 4), Microsoft.VisualBasic.Right(strFY, 4))
                  strToDate = strMonthEnd + "/" + IIf(cboMonth.SelectedIndex = 10, "01/", "02/") + Microsoft.VisualBasic.Right(strFY, 4)
               End If
            ElseIf strMonthEnd = "Month End" Then
               ' Indexes 0 to 9 cover months 3 to 12, all taken from the opening year.
               strFromDate = "01" & "/" & (cboMonth.SelectedIndex + 3).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
               strToDate = System.DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Left(strFY, 4)), cboMonth.SelectedIndex + 3).ToString & "/" & (cboMonth.SelectedIndex + 3).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
            ElseIf MonthStartStatus = 1 Then
               strFromDate = strMonthStart & "/" & (cboMonth.SelectedIndex + 3).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
               ' The end month is index + 4, wrapped past 12. Only index 9 (month 12) crosses into
               ' month 1 of the closing year; every other index stays in the opening year.
               strToDate = strMonthEnd + "/" + IIf(cboMonth.SelectedIndex + 4 > 12, cboMonth.SelectedIndex + 4 - 12, cboMonth.SelectedIndex + 4).ToString + "/" + IIf(cboMonth.SelectedIndex = 9, Microsoft.VisualBasic.Right(strFY, 4), Microsoft.VisualBasic.Left(strFY, 4))
            Else
               ' The start month is index + 2, the month before the selected one. For example,
               ' index 0 runs from month 02 to month 03.
               strFromDate = strMonthStart & "/" & IIf(cboMonth.SelectedIndex + 3 - 1 < 0, "02", cboMonth.SelectedIndex + 3 - 1).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
               strToDate = strMonthEnd & "/" & (cboMonth.SelectedIndex + 3).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
            End If

         Else
            'When month is not "MAR"
            'First day is obtained as 1

            Dim tmpstrFromdate As String
            ' A throwaway date "01/<item text>/1999" lets DateValue and Month turn the item text
            ' into a month number; the 1999 year plays no part in the result.
            tmpstrFromdate = "01" & "/" & cboMonth.Text & "/" & "1999"

            If strMonthEnd = "Month End" Then
               ' Indexes 0 to 8 take the opening year from strFY, and indexes 9 and above take the
               ' closing year.
               If cboMonth.SelectedIndex <= 8 Then
                  strFromDate = "01" & "/" & Month(DateValue(tmpstrFromdate)).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
                  strToDate = System.DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Left(strFY, 4)), Month(DateValue(tmpstrFromdate))).ToString & "/" & Month(DateValue(tmpstrFromdate)).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
               Else
                  strFromDate = "01" & "/" & Month(DateValue(tmpstrFromdate)).ToString & "/" & Microsoft.VisualBasic.Right(strFY, 4)
                  strToDate = System.DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Right(strFY, 4)), Month(DateValue(tmpstrFromdate))).ToString & "/" & Month(DateValue(tmpstrFromdate)).ToString & "/" & Microsoft.VisualBasic.Right(strFY, 4)
               End If

            ElseIf MonthStartStatus = 1 Then
               If cboMonth.SelectedIndex <= 8 Then
                  strFromDate = strMonthStart & "/" & Month(DateValue(tmpstrFromdate)).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
                  ' At index 8 the following month wraps into month 01 of the closing year, so the
                  ' end date's month and year are both fixed here.
                  If cboMonth.SelectedIndex = 8 Then
                     strToDate = strMonthEnd & "/" & "01" & "/" & Microsoft.VisualBasic.Right(strFY, 4)
                  Else
                     ' For the other early indexes, the end month is the selected month + 1, still
                     ' in the opening year.
                     strToDate = strMonthEnd & "/" & (Month(DateValue(tmpstrFromdate)) + 1).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
                  End If

               Else
                  ' For indexes 9 and above, both ends of the period fall in the closing year.
                  strFromDate = strMonthStart & "/" & Month(DateValue(tmpstrFromdate)).ToString & "/" & Microsoft.VisualBasic.Right(strFY, 4)
                  strToDate = strMonthEnd & "/" & (Month(DateValue(tmpstrFromdate)) + 1).ToString & "/" & Microsoft.VisualBasic.Right(strFY, 4)
               End If
            Else
               If cboMonth.SelectedIndex <= 8 Then
                  ' Index 0 has no item before it in the list, so its period starts in month 03 of
                  ' the opening year.
                  If cboMonth.SelectedIndex = 0 Then
                     strFromDate = strMonthStart & "/" & "03" & "/" & Microsoft.VisualBasic.Left(strFY, 4)
                  Else
                     strFromDate = strMonthStart & "/" & (Month(DateValue(tmpstrFromdate)) - 1).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
                  End If
                  strToDate = strMonthEnd & "/" & Month(DateValue(tmpstrFromdate)).ToString & "/" & Microsoft.VisualBasic.Left(strFY, 4)
               Else
                  ' Index 9's period starts in month 12 of the opening year and ends in the
                  ' closing year. Later indexes take the previous month number in the closing
                  ' year.
                  If cboMonth.SelectedIndex = 9 Then
                     strFromDate = strMonthStart & "/" & "12" & "/" & Microsoft.VisualBasic.Left(strFY, 4)
                  Else
                     strFromDate = strMonthStart & "/" & (Month(DateValue(tmpstrFromdate)) - 1).ToString & "/" & Microsoft.VisualBasic.Right(strFY, 4)
                  End If
                  strToDate = strMonthEnd & "/" & Month(DateValue(tmpstrFromdate)).ToString & "/" & Microsoft.VisualBasic.Right(strFY, 4)
               End If
            End If
         End If

         ' Setting RowCount to 0 first drops the previous period's rows, together with their text,
         ' tags and colors. The grid is then reset to 25 blank rows.
         sprMonthlyRegister_Sheet1.RowCount = 0

         sprMonthlyRegister_Sheet1.RowCount = 25

         'Employee Name, Branch, EmployeeID is shown.

         If Not (IsDate(strFromDate)) Or Not (IsDate(strToDate)) Then
            ' IsDate rejects a composed date that does not exist, such as strMonthEnd "31" in a
            ' 30-day month. In that case the handler stops, leaving 25 empty rows and the previous
            ' day columns still in place.
            Exit Sub
         End If
         ' The period strings are day-first. DateValue parses them with the current culture, and
         ' the SQL below converts the same strings with style 103 (dd/mm/yyyy).
         dtFromdate = DateValue(strFromDate)   'Loop is taken by dtFromdate.
         dtTodate = DateValue(strToDate)
         'Columns for month should be added

         StrSql = "Select * From [LeaveManagement]" & _
                  " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                  " Convert(datetime,Convert(nvarchar,ToDate,101),101)>=Convert(datetime,'" & Format(DateValue(strFromDate), "MM/dd/yyyy") & "',101) And" & _
                  " Convert(datetime,Convert(nvarchar,FromDate,101),101)<=Convert(datetime,'" & Format(DateValue(strToDate), "MM/dd/yyyy") & "',101) Order By FromDate"
         ' This loads this deductor's leave records whose range overlaps the period, meaning the
         ' leave's ToDate is on or after the period start and its FromDate is on or before the
         ' period end. The dates are sent as MM/dd/yyyy with style 101, and the nvarchar round
         ' trip drops any time part.
         da = New SqlDataAdapter(StrSql, cnTpForms)
         da.Fill(dsLeaveHist, "LeaveManagement")

         ' Example: a period from day 1 to day 30 gives DateDiff 29 + 1 = 30 day columns, so
         ' ColumnCount is 35 and the day columns are 5 to 34. When the two dates are equal or
         ' reversed, only the five detail columns remain.
         sprMonthlyRegister_Sheet1.ColumnCount = 5
         If dtFromdate < dtTodate Then
            sprMonthlyRegister_Sheet1.ColumnCount = 5 + DateDiff(DateInterval.Day, dtFromdate, dtTodate) + 1
         End If

         'Column span is given as much columns are there
         sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, 5).ColumnSpan = sprMonthlyRegister_Sheet1.ColumnCount
         ' Header row 0 carries the title over the day columns; columns 0 to 4 hold the employee
         ' details.
         sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, 5).Text = " A T T E N D A N C E "

         'Column count = 5 + no of days of that month. 1 2 3 4 5
         'First header row =  Other DETAILS , A T T E N D A N C E
         Dim cellCodeSel As ComboBoxCellType = New ComboBoxCellType
         Dim celltype As TextCellType
         Dim cellTypeHourlyBasis As NumberCellType

         'Days should be labelled from 1 to month end

         celltype = New TextCellType
         ' Hourly mode stores worked hours in number cells with two decimals; otherwise day cells
         ' are text cells that hold attendance codes.
         cellTypeHourlyBasis = New NumberCellType
         cellTypeHourlyBasis.DecimalPlaces = 2
         cellCodeSel.ListControl = lstCodeList

         ' Each pass fills one day column and moves dtFromdate on by one day. Header row 1 gets
         ' the day number, and its Tag keeps the full Date, which the leave lookups and the
         ' weekly-off check read later.
         For intColCount = 5 To sprMonthlyRegister_Sheet1.ColumnCount - 1
            If dtFromdate <= dtTodate Then   'Sequence of dates
               sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Text = Microsoft.VisualBasic.DateAndTime.Day(dtFromdate)
               If blnHourlyBasisManualAttendanceRegister Then
                  sprMonthlyRegister_Sheet1.Columns(intColCount).CellType = cellTypeHourlyBasis
                  ' Hourly columns are made wider (30) than code columns (23) to fit decimal
                  ' values.
                  sprMonthlyRegister_Sheet1.Columns(intColCount).Width = 30
               Else
                  sprMonthlyRegister_Sheet1.Columns(intColCount).CellType = celltype
                  sprMonthlyRegister_Sheet1.Columns(intColCount).Width = 23
               End If
               sprMonthlyRegister_Sheet1.Columns(intColCount).HorizontalAlignment = CellHorizontalAlignment.Center
               ' This header Tag is the only place the full date of each column is stored.
               sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag = dtFromdate

               ' DatePart "w" with Sunday as the first day gives 1 to 7, and WeekdayName with the
               ' same first day maps that back to a name. Left keeps only the initial, so Sunday
               ' and Saturday both show "S".
               sprMonthlyRegister_Sheet1.ColumnHeader.Cells(2, intColCount).Text = Microsoft.VisualBasic.Left(WeekdayName(DatePart("w", DateValue(dtFromdate), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1), False, FirstDayOfWeek.Sunday), 1)
               dtFromdate = dtFromdate.AddDays(1)
            End If
         Next
         ' The loop left dtFromdate one day past the period. It must be reset to the start,
         ' because attendance dates are turned into column offsets from it further down.
         dtFromdate = DateValue(strFromDate)
         lblHeader.Visible = True
         ' The label shows the same period with the same dd/MM/yyyy formatting.
         lblHeader.Text = "Attendance Register" & " from " & Format(dtFromdate, "dd/MM/yyyy") & " to " & Format(dtTodate, "dd/MM/yyyy")

         'Data posting for employee.
         intRowCount = -1

         Dim strEmployeeIdLeft As String

         ' This subquery lists employees whose LeavingDate is filled in, is not blank or the empty
         ' mask "  /  /    ", and falls before the period start (style 103). Those employees are
         ' excluded, so anyone leaving during or after the period still appears. It uses the same
         ' @FromDate parameter as the main query.
         strEmployeeIdLeft = "Select EmployeeID " & _
                            " From EmployeeInfo Where LeavingDate IS Not NULL And " & _
                            "LeavingDate <> '' And LeavingDate <> '  /  /    'And " & _
                            "Convert(datetime,LeavingDate,103) < Convert(datetime,@FromDate,103)"


         ' Every employee of the deductor is left-joined to attendance records inside the period.
         ' An employee with no records still yields one row with null attendance columns, and that
         ' null is what triggers the leave-based fill below. Employees with records yield one row
         ' per record.
         StrSql = "Select A.EmployeeId,A.JoinDate, A.LeavingDate, A.FirstName,A.LastName," & _
                  "A.MiddleName,A.Branch,A.Department,A.EmpID,A.ERUA,B.* " & _
                  "From [EmployeeInfo] A  LEFT JOIN (Select AttCode,EmployeeID As AttEmployeeID ,AttendanceDate,AttCodeID,LeaveCode,WorkingHr,ActualWorkingHrs " & _
                  "From [Manual Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString &
                  "  And Convert(datetime,AttendanceDate,103)>= Convert(datetime,@FromDate,103) " &
                  "And Convert(datetime,AttendanceDate,103)<= convert(datetime,@ToDate,103)) B " &
                  " On A.EmployeeID=B.AttEmployeeID Where " &
                  "A.DeductorID=" & intDeductorId.ToString & " And A.EmployeeID Not In (" & strEmployeeIdLeft & " ) "


         ' With Show_R, employees with ERUA 1 or null are kept; with Show_U, only ERUA 0 is kept.
         ' Any other setting adds no filter.
         Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
               StrSql &= " And (A.ERUA=1 Or A.ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
               StrSql &= " And A.ERUA=0"
         End Select

         ' Users other than ADMIN (compared case-insensitively) see only the branches listed for
         ' them in UserBranchPermission, except when office type index 2 is selected.
         If UCase(strLoginUserName) <> "ADMIN" And Not (frmOrganisationIndex.cboOfficeType.SelectedIndex = 2) Then
            StrSql &= " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
         End If
         ' Index 0 adds no filter. Both sides of the comparison are upper-cased, so class and
         ' branch match regardless of case.
         If cboClass.SelectedIndex > 0 Then
            StrSql &= " And Upper(A.Class)=@Class"
         End If
         If cboBranch.SelectedIndex > 0 Then
            StrSql &= " And Upper(A.Branch)=@Branch"
         End If

         ' This ordering is required: grid rows are grouped by consecutive EmployeeIDs.
         StrSql &= " Order By A.EmployeeID,B.AttendanceDate"

         ' User-entered text goes in as parameters, while the numeric deductor IDs are
         ' concatenated into the SQL. All five parameters are added even when a filter is not
         ' used.
         sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
         sqlCmdTPForms.Parameters.AddWithValue("@FromDate", strFromDate)
         sqlCmdTPForms.Parameters.AddWithValue("@ToDate", strToDate)
         sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
         sqlCmdTPForms.Parameters.AddWithValue("@Class", UCase(cboClass.Text))
         sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
         ' A timeout of 0 lets the command wait without limit.
         sqlCmdTPForms.CommandTimeout = 0
         sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

         ' Assigning -1 to the string gives "-1", so the first reader row starts a new grid row
         ' unless an EmployeeID reads as -1.
         strEmployeeId = -1

         If sqlReaderTPForms.HasRows Then
            While sqlReaderTPForms.Read
               ' Because rows are ordered by EmployeeID, consecutive reader rows for the same
               ' employee land in the same grid row, and each new ID moves to the next row.
               If strEmployeeId <> sqlReaderTPForms("EmployeeId") Then  'Employeeid
                  intRowCount = intRowCount + 1   'Employeeid
                  ' For a new employee, the column position restarts at the first day column.
                  intLeaveCode = 5
               Else
                  intRowCount = intRowCount  'Employeeid
               End If
               ' The grid keeps at least one spare row after the last filled row. For example,
               ' with 25 rows, intRowCount 24 meets 25 - 1 and grows RowCount to 26.
               If intRowCount >= sprMonthlyRegister_Sheet1.RowCount - 1 Then
                  sprMonthlyRegister_Sheet1.RowCount = sprMonthlyRegister_Sheet1.RowCount + 1
               End If
               ' The detail columns are rewritten for every reader row of the same employee with
               ' the same values.
               sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text = sqlReaderTPForms("EmployeeId")
               strEmployeeId = sqlReaderTPForms("EmployeeId").ToString
               sprMonthlyRegister_Sheet1.Cells(intRowCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch"))
               sprMonthlyRegister_Sheet1.Cells(intRowCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms("Department")), "", sqlReaderTPForms("Department"))
               strName = IIf(IsDBNull(sqlReaderTPForms("FirstName")), "", sqlReaderTPForms("FirstName"))
               strName = strName + Space(1) + IIf(IsDBNull(sqlReaderTPForms("MiddleName")), "", sqlReaderTPForms("MiddleName"))
               strName = strName + Space(1) + IIf(IsDBNull(sqlReaderTPForms("LastName")), "", sqlReaderTPForms("LastName"))
               sprMonthlyRegister_Sheet1.Cells(intRowCount, 3).Text = Trim(strName)
               sprMonthlyRegister_Sheet1.Cells(intRowCount, 4).Text = IIf(IsDBNull(sqlReaderTPForms("EmpID")), "", sqlReaderTPForms("EmpID"))

               ' A null code becomes -1, which leaves out the code step below unless the code
               ' table holds that ID.
               intAttCodeID = IIf(IsDBNull(sqlReaderTPForms("AttCodeID")), -1, sqlReaderTPForms("AttCodeID"))
               ' Example: with the period starting on the 26th, an attendance on the 28th gives 5
               ' + 2 = column 7.
               If Not IsDBNull(sqlReaderTPForms("AttendanceDate")) Then intLeaveCode = 5 + DateDiff(DateInterval.Day, dtFromdate, DateValue(sqlReaderTPForms("AttendanceDate")))

               ' A null AttendanceDate means the employee has no attendance in the period, so
               ' every day column is filled from leave history, weekly offs and the default code.
               ' Employees with at least one record skip this step, and their days without a
               ' record stay blank.
               If IsDBNull(sqlReaderTPForms("AttendanceDate")) Then
                  For intColCount = 5 To sprMonthlyRegister_Sheet1.ColumnCount - 1
                     ' This finds this employee's leave whose FromDate to ToDate range covers the
                     ' column date from the header Tag; the following lines read the first
                     ' matching row.
                     If dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate >='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'").Length > 0 Then
                        If dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate >='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("LeaveType") = "Unpaid Leaves" Then
                           dblLeaveDays = IIf(IsDBNull(dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate >='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("LeaveDays")), 0, dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate >='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("LeaveDays"))
                           dtOthrFromDate = dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate>='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("ToDate")
                           If dblLeaveDays > 0 Then
                              ' This applies the half-day rule. dtOthrFromDate holds the leave's
                              ' ToDate. When LeaveDays ends in .5 (for example 2.5: Ceiling 3 -
                              ' 2.5 = 0.5), the column on that ToDate shows the code of AttCodeID
                              ' 2 in code 8's color. Other covered days show code 8. A zero or
                              ' null LeaveDays leaves the cell unmarked.
                              If sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag = dtOthrFromDate And Math.Ceiling(dblLeaveDays) - dblLeaveDays = 0.5 Then
                                 sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=2")(0)("AttCode")
                                 strColor = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=8")(0)("AttColor")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=8")(0)("AttColor"))
                                 If strColor <> "" Then sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).BackColor = Color.FromArgb(Convert.ToDouble(strColor))
                                 sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Tag = "Unpaid Leaves"
                              Else
                                 sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=8")(0)("AttCode")
                                 strColor = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=8")(0)("AttColor")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=8")(0)("AttColor"))
                                 If strColor <> "" Then sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).BackColor = Color.FromArgb(Convert.ToDouble(strColor))
                                 sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Tag = "Unpaid Leaves"
                              End If
                           End If
                        Else
                           ' Other leave types follow the same half-day rule but use code 4 and
                           ' its color. The cell Tag keeps the LeaveType, or an empty string when
                           ' it is null.
                           dblLeaveDays = IIf(IsDBNull(dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate >='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("LeaveDays")), 0, dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate >='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("LeaveDays"))
                           dtOthrFromDate = dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate>='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("ToDate")
                           If dblLeaveDays > 0 Then
                              If sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag = dtOthrFromDate And Math.Ceiling(dblLeaveDays) - dblLeaveDays = 0.5 Then
                                 sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=2")(0)("AttCode")
                                 strColor = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=4")(0)("AttColor")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=4")(0)("AttColor"))
                                 If strColor <> "" Then sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).BackColor = Color.FromArgb(Convert.ToDouble(strColor))
                                 sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Tag = IIf(IsDBNull(dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate>='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("LeaveType")), "", dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate>='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("LeaveType"))
                              Else
                                 sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Text = dsAttendanceCode.Tables(0).Select("AttCodeID=4")(0)("AttCode")
                                 strColor = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=4")(0)("AttColor")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=4")(0)("AttColor"))
                                 If strColor <> "" Then sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).BackColor = Color.FromArgb(Convert.ToDouble(strColor))
                                 sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Tag = IIf(IsDBNull(dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate>='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("LeaveType")), "", dsLeaveHist.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCount, 0).Text.ToString & " And FromDate<='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "' And ToDate>='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag & "'")(0)("LeaveType"))
                              End If
                           End If
                        End If
                     End If
                     ' When a day-off option is chosen, dates whose upper-cased weekday name
                     ' matches either weekly-off box get the code and color from code sheet row 2.
                     ' This runs after leave marking, so a weekly off replaces leave on that day.
                     If (cboDayOff.SelectedIndex <> -1) Then
                        If (UCase(Format(DateValue(sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag), "dddd")) = UCase(cboWeekoffDay.Text) Or UCase(Format(DateValue(sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColCount).Tag), "dddd")) = UCase(cboWeekOffday2.Text)) Then
                           sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Text = sprCodeSheet_Sheet1.Cells(2, 1).Text
                           sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Tag = sprCodeSheet_Sheet1.Cells(2, 1).Text
                           sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                           sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Locked = False
                        End If
                     End If
                     ' Any day still blank gets the default code and color from code sheet row 0.
                     ' Both this cell and a weekly-off cell are unlocked for editing.
                     If Trim(sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Text) = "" Then
                        sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Text = sprCodeSheet_Sheet1.Cells(0, 1).Text
                        sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Tag = sprCodeSheet_Sheet1.Cells(0, 1).Text
                        sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).BackColor = sprCodeSheet_Sheet1.Cells(0, 2).BackColor
                        sprMonthlyRegister_Sheet1.Cells(intRowCount, intColCount).Locked = False
                     End If
                  Next
               End If

               ' This writes the reader row's code into its date column. The Tag set here is
               ' replaced further down with the row's LeaveCode.
               If dsAttendanceCode.Tables(0).Select("AttCodeID=" & intAttCodeID.ToString & "" & "").Length > 0 Then
                  sprMonthlyRegister_Sheet1.Cells(intRowCount, intLeaveCode).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=" & intAttCodeID.ToString & "" & "")(0)("AttCode")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=" & intAttCodeID.ToString & "" & "")(0)("AttCode"))
                  sprMonthlyRegister_Sheet1.Cells(intRowCount, intLeaveCode).Tag = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=" & intAttCodeID.ToString & "" & "")(0)("AttCode")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=" & intAttCodeID.ToString & "" & "")(0)("AttCode"))
                  strColor = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=" & intAttCodeID.ToString & "" & "")(0)("AttColor")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=" & intAttCodeID.ToString & "" & "")(0)("AttColor"))
                  ' For code 2 with a LeaveCode, the color follows the leave kind: unpaid leave
                  ' takes code 8's color, and any other leave takes code 4's. This matches the
                  ' half-day coloring above.
                  If intAttCodeID = 2 And IIf(IsDBNull(sqlReaderTPForms("LeaveCode")), "", sqlReaderTPForms("LeaveCode")) <> "" Then   'Code
                     If IIf(IsDBNull(sqlReaderTPForms("LeaveCode")), "", sqlReaderTPForms("LeaveCode")) = "Unpaid Leaves" Then
                        strColor = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttcodeID=8")(0)("AttColor")), "", dsAttendanceCode.Tables(0).Select("AttcodeID=8")(0)("AttColor"))
                     Else
                        strColor = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=4")(0)("Attcolor")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=4")(0)("Attcolor"))
                     End If
                  End If

                  ' AttColor holds a numeric ARGB value as text; a blank value keeps the cell's
                  ' existing color.
                  If Trim(strColor) <> "" Then sprMonthlyRegister_Sheet1.Cells(intRowCount, intLeaveCode).BackColor = Color.FromArgb(Convert.ToDouble(strColor))

                  ' In hourly mode the cell shows ActualWorkingHrs (0 when null) in place of the
                  ' code, except for code 4. Codes 3, 7 and 9 with zero or negative hours fall
                  ' back to their code text instead of showing 0.
                  If blnHourlyBasisManualAttendanceRegister And intAttCodeID <> 4 Then
                     sprMonthlyRegister_Sheet1.Cells(intRowCount, intLeaveCode).Text = IIf(IsDBNull(sqlReaderTPForms("ActualWorkingHrs")), 0, sqlReaderTPForms("ActualWorkingHrs"))
                     If (intAttCodeID = 3 Or intAttCodeID = 7 Or intAttCodeID = 9) And Val(sprMonthlyRegister_Sheet1.Cells(intRowCount, intLeaveCode).Text) <= 0 Then
                        sprMonthlyRegister_Sheet1.Cells(intRowCount, intLeaveCode).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=" & intAttCodeID.ToString & "" & "")(0)("AttCode")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=" & intAttCodeID.ToString & "" & "")(0)("AttCode"))
                     End If
                  End If
                  ' From here on, the Tag of a dated cell holds the row's LeaveCode, or an empty
                  ' string when it is null, not the attendance code written above.
                  sprMonthlyRegister_Sheet1.Cells(intRowCount, intLeaveCode).Tag = IIf(IsDBNull(sqlReaderTPForms("LeaveCode")), "", sqlReaderTPForms("LeaveCode"))
               End If

               ' Day columns are chosen by AttendanceDate above, counted in days from the period
               ' start. This step only advances the position for the next reader row.
               intLeaveCode = intLeaveCode + 1
            End While
         End If
         ' The reader must be closed before the shared connection cnTpForms can run another
         ' command.
         sqlReaderTPForms.Close()
         sprMonthlyRegister.Focus()
      Catch ex As Exception
         ' The error is logged under the handler's name; rows already filled before the failure
         ' stay in the grid.
         LogError(ex.Message, "cboMonth_SelectedIndexChanged", True)
      Finally
         ' The Finally block runs on every exit, including the early Exit Sub calls and errors. It
         ' clears the shared command fields, closes the reader again when it is set, and restores
         ' the cursor.
         StrSql = Nothing
         sqlCmdTPForms = Nothing
         If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
         Me.Cursor = System.Windows.Forms.Cursors.Default
      End Try
   End Sub

End Class
