' Builds three attendance reports in the form's sprReport_Sheet1 grid, choosing one by matching
' ChildTag against the Tag of a menu item. Each branch resets the grid, labels its columns, and
' applies any saved column visibility and width found in dsReportStructure for the ParentTag and
' ChildTag pair. The first two reports work out a date range from the cboMonth selection, the year
' text in frmOrganisationIndex.cboFinancialYear and the shared strMonthStart, strMonthEnd and
' MonthStartStatus values. They then read rows through the shared cnTpForms connection,
' sqlCmdTPForms command and sqlReaderTPForms reader. The third report asks the user for dates in
' input boxes and loads a DataSet instead. A runtime error in any branch jumps to one handler,
' which closes the shared reader, restores the cursor and logs the message.
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Excel
Imports System.Math

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its inputs are form state: ChildTag, ParentTag, the
    ''' combo selections and the shared month settings. Its output is the grid content and the
    ''' header text passed to ReportHeaderPanelSetting. A ChildTag that matches none of the three
    ''' menu tags leaves the grid as it was.
    ''' </summary>
    Private Sub AttendanceRegister()
        ' An error anywhere below, including in the SQL or in date parsing, stops the report at
        ' that point and goes to ErrLine. Rows already written to the grid stay visible.
        On Error GoTo ErrLine
        Select Case ChildTag
            ' Single-employee register. It shows one row per date, or per in/out pair, for the
            ' employee in cboEmp_Ded_Purchaser during the selected month.
            Case MonthlyReportOfSelectedEmployeeToolStripMenuItem1.Tag   'AttendanceRegister
                ReportHeaderPanelSetting("Attendance Report")

                sprReport_Sheet1.OperationMode = OperationMode.ReadOnly
                ' Setting the count to zero first removes the columns and rows left by whichever
                ' report was shown before. The new ones then start from default labels, cell types
                ' and widths.
                sprReport_Sheet1.ColumnCount = 0
                sprReport_Sheet1.ColumnCount = 5
                sprReport_Sheet1.RowCount = 0
                ' Thirty rows is only a starting size. The read loop adds rows one at a time as
                ' the row index nears the end.
                sprReport_Sheet1.RowCount = 30
                sprReport_Sheet1.ColumnHeader.RowCount = 1
                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False

                ' Two cell types are built once and reused for every data cell. dtcType shows a
                ' day/month/year date, and dtcTime shows a 12-hour time with seconds and AM/PM.
                Dim dtcType As New DateTimeCellType
                Dim dtcTime As New DateTimeCellType
                dtcType.DateTimeFormat = CellType.DateTimeFormat.UserDefined
                dtcType.UserDefinedFormat = "dd/MM/yyyy"

                dtcTime.DateTimeFormat = CellType.DateTimeFormat.UserDefined
                dtcTime.UserDefinedFormat = "hh:mm:ss tt"

                sprReport_Sheet1.Columns(0).Label = "Date"
                sprReport_Sheet1.Columns(0).CellType = dtcType
                sprReport_Sheet1.Columns(0).Width = 100
                sprReport_Sheet1.Columns(1).Label = "In Time"
                sprReport_Sheet1.Columns(1).CellType = dtcTime
                sprReport_Sheet1.Columns(1).Width = 100
                sprReport_Sheet1.Columns(2).Label = "Out Time"
                sprReport_Sheet1.Columns(2).CellType = dtcTime
                sprReport_Sheet1.Columns(2).Width = 100
                sprReport_Sheet1.Columns(3).Label = "Shift"
                sprReport_Sheet1.Columns(3).HorizontalAlignment = CellHorizontalAlignment.Center
                sprReport_Sheet1.Columns(3).Width = 50
                sprReport_Sheet1.Columns(4).Label = "Working Hrs."
                sprReport_Sheet1.Columns(4).Width = 100
                ' With MergePolicy.Always, adjacent Date cells holding the same value are drawn as
                ' one cell. A day that gets several in/out rows therefore shows its date once.
                sprReport_Sheet1.Columns(0).MergePolicy = MergePolicy.Always


                ' Saved layout applies only when dsReportStructure has at least one row for this
                ' ParentTag/ChildTag pair. The tags are concatenated without quotes, so the filter
                ' treats them as numbers. Columns with no row of their own keep the widths set
                ' above.
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
                    ' The bound 4 covers the five columns created above. Each column is looked up
                    ' by its header label in the ColumnName field.
                    For i = 0 To 4
                        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'").Length > 0 Then
                            ' A null ColumnVisibleValue counts as False, so a column whose saved
                            ' row has no visibility value is hidden.
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'")(0)("ColumnVisibleValue")) = True Then

                                sprReport_Sheet1.Columns(i).Visible = True
                                ' A null ColumnWidth becomes 0. A column can therefore be visible
                                ' yet zero-wide if only its visibility was saved.
                                sprReport_Sheet1.Columns(i).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'")(0)("ColumnWidth"))
                            Else
                                sprReport_Sheet1.Columns(i).Visible = False
                            End If
                        End If
                    Next
                End If

                ' Both an employee and a month must be selected. Otherwise the grid keeps only the
                ' empty column headings and 30 blank rows.
                If cboEmp_Ded_Purchaser.SelectedIndex <> -1 AndAlso cboMonth.SelectedIndex <> -1 Then
                    ' The first list item tells how the month list is ordered. When it is MAR,
                    ' list index i stands for calendar month i+3, wrapping past 12. Index 0 gives
                    ' 3 and index 10 gives 13-12 = 1. In the other branch the offset is 4.
                    If (UCase(cboMonth.Items(0)) = "MAR") Then
                        ' The literal "Month End" selects plain calendar-month boundaries. Any
                        ' other value means strMonthStart and strMonthEnd hold day numbers for a
                        ' custom period.
                        If strMonthEnd = "Month End" Then
                            ' Example: index 1 with year text starting 2023 gives "01/4/2023". The
                            ' month has no leading zero. The year comes from the left four
                            ' characters for indexes up to 8 and from the right four characters
                            ' from 9 on.
                            strFromDate = "01/" & IIf((cboMonth.SelectedIndex + 3) > 12, (cboMonth.SelectedIndex + 3 - 12).ToString, (cboMonth.SelectedIndex + 3).ToString) & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                            ' The end month is index+4, wrapped past 12, and the day is that
                            ' month's length from DateTime.DaysInMonth. For index 1 and year 2023
                            ' this gives DaysInMonth(2023, 5) = 31, so "31/5/2023".
                            strToDate = DateTime.DaysInMonth(IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)), CInt(IIf(cboMonth.SelectedIndex + 4 > 12, cboMonth.SelectedIndex + 4 - 12, cboMonth.SelectedIndex + 4))).ToString() & "/" & IIf((cboMonth.SelectedIndex + 4) > 12, (cboMonth.SelectedIndex + 4 - 12).ToString, (cboMonth.SelectedIndex + 4).ToString) & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                        Else
                            ' With MonthStartStatus 1, the period runs from day strMonthStart of
                            ' month index+3 to day strMonthEnd of month index+4. With start 26,
                            ' end 25 and index 1, that is "26/4/2023" to "25/5/2023".
                            If MonthStartStatus = 1 Then
                                strFromDate = strMonthStart & "/" & IIf((cboMonth.SelectedIndex + 3) > 12, (cboMonth.SelectedIndex + 3 - 12).ToString, (cboMonth.SelectedIndex + 3).ToString) & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                                ' When the selected text is DEC, the end date always takes the
                                ' right-hand four characters of the year text, whatever the index.
                                strToDate = strMonthEnd & "/" & IIf((cboMonth.SelectedIndex + 4) > 12, (cboMonth.SelectedIndex + 4 - 12).ToString, (cboMonth.SelectedIndex + 4).ToString) & "/" & IIf(cboMonth.Text = "DEC", Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)))
                            Else
                                ' Without MonthStartStatus 1, the start falls in an earlier month
                                ' than the selected one. A selected MAR is handled on its own and
                                ' starts in month 02 of the left-hand year.
                                If cboMonth.Text = "MAR" Then
                                    strFromDate = strMonthStart & "/02/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                Else
                                    If cboMonth.SelectedIndex > 8 Then
                                        strFromDate = strMonthStart & "/" & IIf(cboMonth.SelectedIndex = 8, "12/" & (Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)), "01/" & (Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)))
                                    Else
                                        ' The start month here is index+3-1, which is index+2.
                                        ' Index 4 gives month 6 of the left-hand year.
                                        strFromDate = strMonthStart & "/" & (cboMonth.SelectedIndex + 3 - 1).ToString & "/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                    End If
                                End If
                                strToDate = strMonthEnd & "/" & (cboMonth.SelectedIndex + 4).ToString & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4))
                            End If
                        End If
                    Else
                        ' For a list not starting at MAR, index i stands for month i+4. Index 0
                        ' gives 4, and index 9 gives 13-12 = 1, with the year taken from the
                        ' right-hand four characters once the index passes 8.
                        If strMonthEnd = "Month End" Then
                            strFromDate = "01/" & IIf((cboMonth.SelectedIndex + 4) > 12, (cboMonth.SelectedIndex + 4 - 12).ToString, (cboMonth.SelectedIndex + 4).ToString) & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                            ' The month is read back from strFromDate with DateValue, and that
                            ' month's length gives the end day. Index 10 gives start "01/2/2024"
                            ' and, in a leap year, end "29/2/2024".
                            strToDate = DateTime.DaysInMonth(IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)), Month(DateValue(strFromDate))).ToString() & "/" & Month(DateValue(strFromDate)).ToString & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                        Else
                            ' The period runs from day strMonthStart of month index+4 to day
                            ' strMonthEnd of month index+5. With start 26, end 25 and index 0,
                            ' that is "26/4/2023" to "25/5/2023".
                            If MonthStartStatus = 1 Then
                                strFromDate = strMonthStart & "/" & IIf((cboMonth.SelectedIndex + 4) > 12, (cboMonth.SelectedIndex + 4 - 12).ToString, (cboMonth.SelectedIndex + 4).ToString) & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                                strToDate = strMonthEnd & "/" & IIf((cboMonth.SelectedIndex + 5) > 12, (cboMonth.SelectedIndex + 5 - 12).ToString, (cboMonth.SelectedIndex + 5).ToString) & "/" & IIf(cboMonth.Text = "DEC", Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)))
                            Else
                                ' A selected APR starts in month 03 of the left-hand year.
                                If cboMonth.Text = "APR" Then
                                    strFromDate = strMonthStart & "/03/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                Else
                                    ' Index 8 starts in month 12 of the left-hand year, so the
                                    ' December start stays in the first year of the range.
                                    If cboMonth.SelectedIndex = 8 Then
                                        strFromDate = strMonthStart & "/12/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                    Else
                                        If cboMonth.SelectedIndex > 8 Then
                                            ' Indexes above 8 start in the right-hand year: month
                                            ' 01 when FEB is selected, month 02 otherwise.
                                            strFromDate = strMonthStart & "/" & IIf(cboMonth.Text = "FEB", "01/" & (Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)), "02/" & (Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)))

                                        Else
                                            ' The remaining indexes start in month index+2 of the
                                            ' left-hand year. Index 3 gives month 5.
                                            strFromDate = strMonthStart & "/" & (cboMonth.SelectedIndex + 3 - 1).ToString & "/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                        End If
                                    End If
                                End If
                                ' The end is day strMonthEnd of month index+5, wrapped past 12,
                                ' with the year switching to the right-hand four characters once
                                ' the index passes 8.
                                strToDate = strMonthEnd & "/" & IIf((cboMonth.SelectedIndex + 5) > 12, (cboMonth.SelectedIndex + 5 - 12).ToString, (cboMonth.SelectedIndex + 5).ToString) & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                            End If
                        End If
                    End If

                    ' The report runs only if both built strings parse as dates. A bad day number
                    ' in strMonthStart or strMonthEnd leaves the grid with headings only.
                    If IsDate(strFromDate) = True And IsDate(strToDate) = True Then
                        ' Column 1 of the selected combo item supplies the display name. Column 0
                        ' is used as the EmployeeID in the query below.
                        ReportHeaderPanelSetting("Attendance Report" & " of " & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(1) & " from " & DateValue(strFromDate).ToString("dd/MM/yyyy") & Space(1) & "to" & Space(1) & DateValue(strToDate).ToString("dd/MM/yyyy"))
                        ' This starting value is compared with each record's date. Any attendance
                        ' date other than this one counts as a new date and opens a grid row.
                        Dim dtDeductionIncomeDate As Date = "01/12/1999"
                        ' Current grid row index. It starts at -1 so the first date change moves
                        ' it to row 0.
                        Dim EmpSlipDeductonLoopCountFromLeave As Integer
                        Dim dblTotalWorkHrs As Double
                        Dim dblEndTime As Double
                        Dim dblStartTime As Double
                        Dim dblWorkingHrs As Double
                        ' Running sum of the clamped hours for all OUT punches. It is written on
                        ' the Total row.
                        Dim dblTotalWorkingHrs As Double

                        ' Each punch in [Daily Attendance] for the employee and range is
                        ' left-joined to that day's shift, taken from [Employee Daily Attendance
                        ' Details] and ShiftMaster and matched on branch and ShiftID. Style 101
                        ' converts both dates to mm/dd/yyyy text, so the time of day is ignored
                        ' when matching. Date bounds are sent as MM/dd/yyyy literals. Punches with
                        ' no shift row still appear, with null shift columns, and rows come back
                        ' in date order.
                        StrSql = "Select X.AttendanceDate,X.AttendanceTime,X.AttendanceStatus,Y.* From [Daily Attendance] X LEFT JOIN " & _
                                 " (Select A.EmployeeID, A.AttendanceDate,B.ShiftName,B.ShiftCode,B.ShiftColor From [Employee Daily Attendance Details] A " & _
                                 " Left Join (Select ShiftCode,ShiftColor,ShiftName,ShiftID,BranchName From [ShiftMaster] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")B On " & _
                                 " A.Branch=B.BranchName And A.ShiftID=B.ShiftID Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                                 " A.EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & "  And A.AttendanceDate>='" & Format(DateValue(strFromDate), "MM/dd/yyyy") & "'" & _
                                 " And A.AttendanceDate<='" & Format(DateValue(strToDate), "MM/dd/yyyy") & "') Y On X.EmployeeID=Y.EmployeeID " & _
                                 " And Convert(nvarchar,X.AttendanceDate,101)= Convert(nvarchar,Y.AttendanceDate,101)" & _
                                 " Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And X.AttendanceDate>='" & Format(DateValue(strFromDate), "MM/dd/yyyy") & "'" & _
                                 " And X.AttendanceDate<='" & Format(DateValue(strToDate), "MM/dd/yyyy") & "' And X.EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " Order By X.AttendanceDate"

                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        ' A CommandTimeout of 0 lets the query run without a time limit.
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                        ' The reader opened above stays open on the shared connection until it is
                        ' closed after the Total row is written, or by the error handler.
                        EmpSlipDeductonLoopCountFromLeave = -1
                        If sqlReaderTPForms.HasRows Then
                            Do While sqlReaderTPForms.Read
                                ' A row is added when the index reaches the last row, so there is
                                ' always a free row for the index to move into.
                                If EmpSlipDeductonLoopCountFromLeave >= (sprReport_Sheet1.RowCount - 1) Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1

                                ' DateValue drops the time part, so all punches on the same day
                                ' compare equal and share a row. Only a change of date moves the
                                ' index forward here.
                                If dtDeductionIncomeDate <> DateValue(sqlReaderTPForms.Item("AttendanceDate")) Then
                                    dblTotalWorkHrs = 0
                                    EmpSlipDeductonLoopCountFromLeave = EmpSlipDeductonLoopCountFromLeave + 1
                                End If
                                sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 0).CellType = dtcType
                                ' A DBNull date writes an empty string. The cell value read back
                                ' next is then empty, and converting it to a Date fails and goes
                                ' to ErrLine.
                                sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AttendanceDate")) = True, "", sqlReaderTPForms.Item("AttendanceDate"))
                                ' The cell's value, parsed through dtcType, becomes the date of
                                ' the current row for the next comparison.
                                dtDeductionIncomeDate = sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 0).Value

                                ' The shift code goes in column 3. A punch with no matching shift
                                ' leaves it empty.
                                sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ShiftCode")) = True, "", sqlReaderTPForms.Item("ShiftCode"))
                                ' A non-blank ShiftColor is read as a number and turned into an
                                ' ARGB colour for the Shift cell's background.
                                If Trim(IIf(IsDBNull(sqlReaderTPForms.Item("ShiftColor")) = True, "", sqlReaderTPForms.Item("ShiftColor"))) <> "" Then sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 3).BackColor = Color.FromArgb(Convert.ToInt64(sqlReaderTPForms.Item("ShiftColor")))

                                sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 1).CellType = dtcTime
                                ' Only the first IN for the current row is kept. Later IN punches
                                ' find the cell filled and are ignored until an OUT moves the
                                ' index on.
                                If sqlReaderTPForms.Item("AttendanceStatus") = "IN" And Trim(sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 1).Text) = "" Then
                                    sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 1).Value = IIf(IsDBNull(sqlReaderTPForms.Item("AttendanceTime")) = True, "", sqlReaderTPForms.Item("AttendanceTime"))
                                End If
                                sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 2).CellType = dtcTime
                                ' Only the first OUT per row is stored. Hours are worked out at
                                ' the moment the OUT is seen.
                                If sqlReaderTPForms.Item("AttendanceStatus") = "OUT" And Trim(sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 2).Text) = "" Then
                                    sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 2).Value = IIf(IsDBNull(sqlReaderTPForms.Item("AttendanceTime")) = True, "", sqlReaderTPForms.Item("AttendanceTime"))
                                    ' Minutes since midnight come from the 24-hour hour times 60
                                    ' plus the minutes. An in time of 09:15 AM gives 9*60+15 =
                                    ' 555, and an out time of 06:45 PM gives 18*60+45 = 1125.
                                    If Trim(sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 1).Text) <> "" Then dblStartTime = Val(Format(sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 1).Value, "HH") * 60) + Val(Format(sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 1).Value, "mm"))
                                    If Trim(sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 2).Text) <> "" Then dblEndTime = Val(Format(sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 2).Value, "HH") * 60) + Val(Format(sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 2).Value, "mm"))
                                    ' With the example above, (1125 - 555) / 60 = 9.5 hours. An
                                    ' out time earlier than the in time, such as a shift that
                                    ' crosses midnight, gives a negative value, which the next
                                    ' line clamps to 0. A row with no in time gives 0 hours.
                                    dblWorkingHrs = IIf(Trim(sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 1).Text) = "", 0, (dblEndTime - dblStartTime) / 60)
                                    dblTotalWorkHrs = IIf(dblWorkingHrs < 0, 0, dblWorkingHrs)
                                    ' The day's hours are shown rounded to two places. An 8h20m
                                    ' span gives 500/60 = 8.333..., shown as 8.33.
                                    sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 4).Text = Math.Round(dblTotalWorkHrs, 2)
                                    ' Multiplying by 60 and then dividing by 60 leaves the day's
                                    ' value unchanged. The total is therefore the rounded sum, so
                                    ' 9.5 and 8.33 add up to 17.83.
                                    dblTotalWorkingHrs = Math.Round(dblTotalWorkingHrs + (dblTotalWorkHrs * 60) / 60, 2)
                                    ' After an OUT the index moves on. A later IN/OUT pair on the
                                    ' same date then fills the next row, and the merged Date
                                    ' column shows that date once.
                                    EmpSlipDeductonLoopCountFromLeave = EmpSlipDeductonLoopCountFromLeave + 1
                                End If
                            Loop
                        End If

                        ' The Total row goes one row past the current index. With no records at
                        ' all the index goes from -1 to 0, so Total lands on row 0 with 0 hours.
                        EmpSlipDeductonLoopCountFromLeave = EmpSlipDeductonLoopCountFromLeave + 1
                        If EmpSlipDeductonLoopCountFromLeave >= (sprReport_Sheet1.RowCount - 1) Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                        sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 3).Text = "Total"
                        ' The total goes in the Working Hrs. column, labelled in the Shift column
                        ' next to it.
                        sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 4).Text = dblTotalWorkingHrs
                        sprReport_Sheet1.Cells(EmpSlipDeductonLoopCountFromLeave, 4).Font = New Font("Microsoft Sans Sarif", 9, FontStyle.Bold)
                        sqlReaderTPForms.Close()
                    End If
                End If
            ' All-employee register for one month. It has one grid row per record in [Daily
            ' Attendance Register], optionally limited to the branch chosen in cboBranch.
            Case MonthlyReportOfAllEmployeesToolStripMenuItem1.Tag   'EmployeewiseAttendanceRegister
                ReportHeaderPanelSetting("Employeewise Attendance Register")
                sprReport_Sheet1.OperationMode = OperationMode.ReadOnly
                sprReport_Sheet1.ColumnHeader.RowCount = 1
                sprReport_Sheet1.ColumnCount = 0
                ' As above, zeroing the counts first drops the previous report's columns and rows
                ' before nine fresh columns and ten rows are created.
                sprReport_Sheet1.ColumnCount = 9
                sprReport_Sheet1.RowCount = 0
                sprReport_Sheet1.RowCount = 10
                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False
                sprReport_Sheet1.Columns(0).Label = "EmpID"
                sprReport_Sheet1.Columns(1).Label = "Employee Name"
                ' Columns(0, 1) addresses the range of columns 0 and 1. Both get auto-filter and
                ' merging, so consecutive rows for the same employee show the ID and name once.
                sprReport_Sheet1.Columns(0, 1).AllowAutoFilter = True
                sprReport_Sheet1.Columns(0, 1).MergePolicy = MergePolicy.Always
                sprReport_Sheet1.Columns(2).Label = "Date"
                sprReport_Sheet1.Columns(3).Label = "IN"
                sprReport_Sheet1.Columns(4).Label = "OUT"
                sprReport_Sheet1.Columns(5).Label = "Working Hr(s)"
                sprReport_Sheet1.Columns(6).Label = "Extra Working Hr(s)"
                sprReport_Sheet1.Columns(7).Label = "Att.Status"
                sprReport_Sheet1.Columns(8).Label = "Req.Status"
                sprReport_Sheet1.Columns(3, 8).HorizontalAlignment = CellHorizontalAlignment.Center
                sprReport_Sheet1.Columns(3, 8).VerticalAlignment = CellVerticalAlignment.Center


                ' Preferred widths are measured before any data is written, so they fit the header
                ' labels.
                sprReport_Sheet1.Columns(0, sprReport_Sheet1.ColumnCount - 1).Width = sprReport_Sheet1.Columns(0, sprReport_Sheet1.ColumnCount - 1).GetPreferredWidth

                ' A month and a branch entry must both be selected. The branch index then decides
                ' below whether a branch filter is added.
                If cboMonth.SelectedIndex <> -1 AndAlso cboBranch.SelectedIndex <> -1 Then
                    ' Same month arithmetic as the single-employee report. Here, for a MAR-first
                    ' list, the year switches to the right-hand four characters only when the
                    ' index passes 9.
                    If (UCase(cboMonth.Items(0)) = "MAR") Then
                        If strMonthEnd = "Month End" Then
                            ' Index 10 gives month 13-12 = 1 in the right-hand year, so
                            ' "01/1/2024" when the year text ends in 2024.
                            strFromDate = "01/" & IIf((cboMonth.SelectedIndex + 3) > 12, (cboMonth.SelectedIndex + 3 - 12).ToString, (cboMonth.SelectedIndex + 3).ToString) & "/" & IIf(cboMonth.SelectedIndex > 9, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                            ' The end date is the last day of the same month as the start. For
                            ' index 10 this is DaysInMonth(2024, 1) = 31, giving "31/1/2024".
                            strToDate = DateTime.DaysInMonth(IIf(cboMonth.SelectedIndex > 9, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)), CInt(IIf(cboMonth.SelectedIndex + 3 > 12, cboMonth.SelectedIndex + 3 - 12, cboMonth.SelectedIndex + 3))).ToString() & "/" & IIf((cboMonth.SelectedIndex + 3) > 12, (cboMonth.SelectedIndex + 3 - 12).ToString, (cboMonth.SelectedIndex + 3).ToString) & "/" & IIf(cboMonth.SelectedIndex > 9, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                        Else
                            If MonthStartStatus = 1 Then
                                ' With MonthStartStatus 1, the period runs from day strMonthStart
                                ' of month index+3 to day strMonthEnd of month index+4.
                                strFromDate = strMonthStart & "/" & IIf((cboMonth.SelectedIndex + 3) > 12, (cboMonth.SelectedIndex + 3 - 12).ToString, (cboMonth.SelectedIndex + 3).ToString) & "/" & IIf(cboMonth.SelectedIndex > 9, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                                strToDate = strMonthEnd & "/" & IIf((cboMonth.SelectedIndex + 4) > 12, (cboMonth.SelectedIndex + 4 - 12).ToString, (cboMonth.SelectedIndex + 4).ToString) & "/" & IIf(cboMonth.Text = "DEC", Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), IIf(cboMonth.SelectedIndex > 9, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)))
                            Else
                                If cboMonth.Text = "MAR" Then
                                    ' A selected MAR starts in month 02 of the left-hand year.
                                    strFromDate = strMonthStart & "/02/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                Else
                                    If cboMonth.SelectedIndex > 9 Then
                                        ' Index 10 starts in December of the left-hand year.
                                        ' Higher indexes start in January of the right-hand year.
                                        strFromDate = strMonthStart & "/" & IIf(cboMonth.SelectedIndex = 10, "12/" & (Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)), "01/" & (Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)))
                                    Else
                                        ' Other indexes start in month index+2 of the left-hand
                                        ' year.
                                        strFromDate = strMonthStart & "/" & (cboMonth.SelectedIndex + 3 - 1).ToString & "/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                    End If
                                End If
                                strToDate = strMonthEnd & "/" & (cboMonth.SelectedIndex + 3).ToString & "/" & IIf(cboMonth.SelectedIndex > 9, Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4))
                            End If
                        End If
                    Else
                        ' For a list not starting at MAR, index i is month i+4, with the year
                        ' switching to the right-hand four characters after index 8, as in the
                        ' single-employee report.
                        If strMonthEnd = "Month End" Then
                            strFromDate = "01/" & IIf((cboMonth.SelectedIndex + 4) > 12, (cboMonth.SelectedIndex + 4 - 12).ToString, (cboMonth.SelectedIndex + 4).ToString) & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                            strToDate = DateTime.DaysInMonth(IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)), Month(DateValue(strFromDate))).ToString() & "/" & Month(DateValue(strFromDate)).ToString() & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                        Else
                            If MonthStartStatus = 1 Then
                                ' Day strMonthStart of month index+4 to day strMonthEnd of month
                                ' index+5, both wrapped past 12.
                                strFromDate = strMonthStart & "/" & IIf((cboMonth.SelectedIndex + 4) > 12, (cboMonth.SelectedIndex + 4 - 12).ToString, (cboMonth.SelectedIndex + 4).ToString) & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                                strToDate = strMonthEnd & "/" & IIf((cboMonth.SelectedIndex + 5) > 12, (cboMonth.SelectedIndex + 5 - 12).ToString, (cboMonth.SelectedIndex + 5).ToString) & "/" & IIf(cboMonth.Text = "DEC", Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)))
                            Else
                                If cboMonth.Text = "APR" Then
                                    ' A selected APR starts in month 03 of the left-hand year.
                                    strFromDate = strMonthStart & "/03/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                Else
                                    If cboMonth.SelectedIndex = 9 Then
                                        ' Index 9 starts in month 12 of the left-hand year.
                                        strFromDate = strMonthStart & "/12/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                    Else
                                        If cboMonth.SelectedIndex > 9 Then
                                            ' Indexes above 9 start in the right-hand year: month
                                            ' 01 for FEB, month 02 otherwise.
                                            strFromDate = strMonthStart & "/" & IIf(cboMonth.Text = "FEB", "01/" & (Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)), "02/" & (Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)))
                                        Else
                                            ' Other indexes start in month index+3, which is one
                                            ' month before the selected month index+4. Index 2
                                            ' starts in month 5.
                                            strFromDate = strMonthStart & "/" & (cboMonth.SelectedIndex + 4 - 1).ToString & "/" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                                        End If
                                    End If
                                End If
                                ' The end is day strMonthEnd of month index+4, wrapped past 12,
                                ' which is the selected month itself.
                                strToDate = strMonthEnd & "/" & IIf((cboMonth.SelectedIndex + 4) > 12, (cboMonth.SelectedIndex + 4 - 12).ToString, (cboMonth.SelectedIndex + 4).ToString) & "/" & IIf(cboMonth.SelectedIndex > 8, Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4), Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                            End If
                        End If
                    End If

                    If IsDate(strFromDate) = True And IsDate(strToDate) = True Then
                        ' The header shows the month text and the calendar year of the start date.
                        ReportHeaderPanelSetting("Employeewise Attendance Register for " & cboMonth.Text & Space(1) & Year(DateValue(strFromDate)).ToString)

                        Dim dtcType1 As New DateTimeCellType
                        Dim dtcTime As New DateTimeCellType
                        dtcType1.DateTimeFormat = CellType.DateTimeFormat.UserDefined
                        ' The "ddd" part adds the abbreviated weekday after the date.
                        dtcType1.UserDefinedFormat = "dd/MM/yyyy ddd"

                        dtcTime.DateTimeFormat = CellType.DateTimeFormat.UserDefined
                        dtcTime.UserDefinedFormat = "hh:mm:ss tt"

                        ' i starts at 0 and is the next free grid row during the read loop. It is
                        ' reused later as the column index. j keeps its default of 0.
                        Dim i As Integer
                        Dim j As Integer

                        ' The inner join lists only employees who have attendance rows in the
                        ' range. Convert style 108 turns InTime and OutTime into time-of-day text.
                        ' The employee table is limited to intDeductorId and the attendance rows
                        ' to intDeductorAssesseeNo.
                        StrSql = "Select A.FirstName,A.MiddleName,A.LastName,A.EmpID,A.SRNo,A.Branch,B.* From [EmployeeInfo] A INNER JOIN " & _
                            "(Select EmployeeID As AttEmpID,AttendanceDate,convert(char(11), InTime, 108) [InTime],convert(char(12), OutTime, 108) [OutTime],TotalWorkinhHr,ExtraWorkingHr,AttendanceStatus,ApproveReqCode From " & _
                            " [Daily Attendance Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(Datetime,AttendanceDate,101)>='" & Format(DateValue(strFromDate), "MM/dd/yyyy") & "' " & _
                            " And Convert(Datetime,AttendanceDate,101)<='" & Format(DateValue(strToDate), "MM/dd/yyyy") & "') B On A.EmployeeID=B.AttEmpID Where A.DeductorID=" & intDeductorId.ToString

                        ' Index 0 adds no branch condition, so all branches are listed. Any other
                        ' index compares the upper-cased branch with the @Branch parameter.
                        If cboBranch.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(A.Branch)=@Branch"
                        ' blnAlwaysSortEmployeeByCode takes precedence over blnSortEmployeeBySrNo.
                        ' First name is the fallback order.
                        If blnAlwaysSortEmployeeByCode = True Then
                            StrSql = StrSql & " Order By A.EmpID"
                        ElseIf blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " Order By A.SrNo"
                        Else
                            StrSql = StrSql & " Order By A.FirstName"
                        End If
                        ' A reader still open on cnTpForms would block the next ExecuteReader,
                        ' because a SqlConnection without multiple active result sets allows only
                        ' one open reader.
                        If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        ' UCase on the branch text, set against Upper(A.Branch), makes the branch
                        ' match case-insensitive.
                        If cboBranch.SelectedIndex > 0 Then sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

                        If sqlReaderTPForms.HasRows Then
                            Do While sqlReaderTPForms.Read
                                ' Rows are added one at a time so the grid keeps a free row past
                                ' index i.
                                If i >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                sprReport_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpID")) = True, "", sqlReaderTPForms.Item("EmpID"))
                                ' The three name parts are joined with single spaces, and a
                                ' missing part is treated as empty, before
                                ' StanderdizeCapitalisation is applied.
                                sprReport_Sheet1.Cells(i, 1).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms.Item("FirstName")) = True, "", sqlReaderTPForms.Item("FirstName")) & Space(1) & IIf(IsDBNull(sqlReaderTPForms.Item("MiddleName")) = True, "", sqlReaderTPForms.Item("MiddleName")) & Space(1) & IIf(IsDBNull(sqlReaderTPForms.Item("LastName")) = True, "", sqlReaderTPForms.Item("LastName")))

                                sprReport_Sheet1.Cells(i, 2).CellType = dtcType1
                                ' The date text is parsed through dtcType1 and shown with its
                                ' weekday.
                                sprReport_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AttendanceDate")) = True, "", sqlReaderTPForms.Item("AttendanceDate"))

                                sprReport_Sheet1.Cells(i, 3).CellType = dtcTime
                                ' An in time is placed only when its text parses as a date or
                                ' time. Otherwise the cell stays blank rather than showing
                                ' unparseable text.
                                If IsDate(IIf(IsDBNull(sqlReaderTPForms.Item("InTime")) = True, "", sqlReaderTPForms.Item("InTime"))) = True Then sprReport_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("InTime")) = True, "", sqlReaderTPForms.Item("InTime"))

                                sprReport_Sheet1.Cells(i, 4).CellType = dtcTime
                                If IsDate(IIf(IsDBNull(sqlReaderTPForms.Item("OutTime")) = True, "", sqlReaderTPForms.Item("OutTime"))) = True Then sprReport_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("OutTime")) = True, "", sqlReaderTPForms.Item("OutTime"))

                                ' Null working hours, and null extra hours below, show as 0
                                ' instead of blank.
                                sprReport_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalWorkinhHr")) = True, 0, sqlReaderTPForms.Item("TotalWorkinhHr"))
                                sprReport_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ExtraWorkingHr")) = True, 0, sqlReaderTPForms.Item("ExtraWorkingHr"))
                                sprReport_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AttendanceStatus")) = True, "", sqlReaderTPForms.Item("AttendanceStatus"))
                                sprReport_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ApproveReqCode")) = True, "", sqlReaderTPForms.Item("ApproveReqCode"))
                                i = i + 1
                            Loop
                        End If
                        sqlReaderTPForms.Close()

                        ' Saved layout is applied after the data is filled and covers all nine
                        ' columns. Columns without a saved row keep the preferred widths.
                        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
                            For i = 0 To sprReport_Sheet1.ColumnCount - 1
                                Dim EmpSlipIncomeColumnName As String = sprReport_Sheet1.Columns(i).Label
                                If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpSlipIncomeColumnName & "'").Length > 0 Then EmpSlipIncomeColumnName = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(i).strIncomeName(j) & "'")(0)("AlternativeName")
                                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & EmpSlipIncomeColumnName & "'").Length > 0 Then
                                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & EmpSlipIncomeColumnName & "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & EmpSlipIncomeColumnName & "'")(0)("ColumnVisibleValue")) = True Then
                                        sprReport_Sheet1.Columns(i).Visible = True
                                        sprReport_Sheet1.Columns(i).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & EmpSlipIncomeColumnName & "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & EmpSlipIncomeColumnName & "'")(0)("ColumnWidth"))
                                    Else
                                        sprReport_Sheet1.Columns(i).Visible = False
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If

            ' Early/late report. It lists, per employee, only the days with late-arrival or
            ' early-going hours, followed by a count row.
            Case EarlyLateCountReportToolStripMenuItem1.Tag   'Employeewise Early Late Count Report
                ReportHeaderPanelSetting("Employeewise Early Late Count Report")

                sprReport_Sheet1.OperationMode = OperationMode.ReadOnly
                sprReport_Sheet1.ColumnCount = 0
                ' Twelve fresh columns replace the previous report's columns.
                sprReport_Sheet1.ColumnCount = 12

                sprReport_Sheet1.ColumnHeader.RowCount = 1
                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False
                sprReport_Sheet1.Columns(0).Label = "Branch"
                sprReport_Sheet1.Columns(0).AllowAutoFilter = True
                sprReport_Sheet1.Columns(1).Label = "Department"
                sprReport_Sheet1.Columns(1).AllowAutoFilter = True
                sprReport_Sheet1.Columns(2).Label = "Designation"
                sprReport_Sheet1.Columns(2).AllowAutoFilter = True
                sprReport_Sheet1.Columns(3).Label = "Emp. ID"
                sprReport_Sheet1.Columns(4).Label = "Employee Name"
                sprReport_Sheet1.Columns(4).Width = 200
                sprReport_Sheet1.Columns(5).Label = "Date"
                sprReport_Sheet1.Columns(6).Label = "In Time"
                sprReport_Sheet1.Columns(7).Label = "Out Time"
                sprReport_Sheet1.Columns(8).Label = "Late Hrs."
                sprReport_Sheet1.Columns(9).Label = "Early Hrs."
                sprReport_Sheet1.Columns(10).Label = "Working Hrs."
                sprReport_Sheet1.Columns(11).Label = "Att.Status"
                ' Merging columns 0 to 4 shows branch, department, designation, ID and name once
                ' across an employee's consecutive day rows.
                sprReport_Sheet1.Columns(0, 4).MergePolicy = MergePolicy.Always
                sprReport_Sheet1.RowCount = 0
                sprReport_Sheet1.RowCount = 10
                ' This branch uses a DataAdapter, but a reader left open by an earlier report
                ' would still occupy the shared connection, so it is closed first.
                If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
                Dim i As Integer
                ' When no layout is saved for this report, columns 0 to 9 get widths fitted to
                ' their header labels instead.
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
                    Dim ColumnNames As String
                    For i = 0 To sprReport_Sheet1.ColumnCount - 1
                        ColumnNames = sprReport_Sheet1.Columns(i).Label
                        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & ColumnNames & "'").Length > 0 Then
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & ColumnNames & "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & ColumnNames & "'")(0)("ColumnVisibleValue")) = True Then
                                sprReport_Sheet1.Columns(i).Visible = True
                                sprReport_Sheet1.Columns(i).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & ColumnNames & "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & ColumnNames & "'")(0)("ColumnWidth"))
                            Else
                                sprReport_Sheet1.Columns(i).Visible = False
                            End If
                        End If
                    Next
                Else
                    sprReport_Sheet1.Columns(0, 9).Width = sprReport_Sheet1.Columns(0, 9).GetPreferredWidth
                End If
                Dim sqlDtaEmployeewiseAttendance As New SqlClient.SqlDataAdapter
                Dim dsEmployeewiseAttendanceRegister As New DataSet
                Dim dtaEmployeewiseAttendanceRegister As New DataTable
                Dim EmployeewiseEarlyLateCountFromDate As String
                Dim EmployeewiseEarlyLateCountToDate As String
                Dim j As Integer
                Dim k As Integer
                Dim m As Double
                Dim dblTotalLate As Double
                Dim dblEmployeewiseTotalEarlyGoing As Double
                Dim dblEmployeewiseTotalLate As Double
                Dim intEmployeewiseTotalEarlyCount, intEmployeewiseTotalLateCount As Integer
                ' InputBox returns an empty string when cancelled. That fails the IsDate check
                ' below, so nothing past the column setup runs.
                EmployeewiseEarlyLateCountFromDate = InputBox("Enter Date from which you want Report.", "TaxPro EnterPrize", Format(Today, "dd/MM/yyyy"))
                EmployeewiseEarlyLateCountToDate = InputBox("Enter Date up to which you want Report.", "TaxPro EnterPrize", Format(Today, "dd/MM/yyyy"))

                If IsDate(EmployeewiseEarlyLateCountFromDate) = True And IsDate(EmployeewiseEarlyLateCountToDate) = True Then
                    ReportHeaderPanelSetting("Employeewise Early / Late Count Report for the Period from " & EmployeewiseEarlyLateCountFromDate & " to " & EmployeewiseEarlyLateCountToDate)
                    ' A plain text cell type is used. The date and time values are written as text
                    ' already formatted by Format.
                    Dim dtcTime As New TextCellType
                    ' Only attendance rows with both an EmployeeID and an AttendanceDate within
                    ' the entered range are joined to the employee records. The entered dates are
                    ' re-sent as MM/dd/yyyy literals.
                    StrSql = "Select EmpID,FirstName,MiddleName,LastName,Branch,Department,Designation,EMail,B.* From [EmployeeInfo] INNER JOIN (Select EmployeeID AS AttEmpID,NoHrLate,LateCount,NoHrEarlyGoing,EarlyCount,AttendanceDate,InTime,OutTime,TotalWorkinhHr,AttendanceStatus From [Daily Attendance Register] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID Is Not Null And AttendanceDate Is Not Null " & _
                            " And Convert(datetime,AttendanceDate,101)>='" & Format(DateValue(EmployeewiseEarlyLateCountFromDate), "MM/dd/yyyy") & "' And Convert(datetime,AttendanceDate,101)<='" & Format(DateValue(EmployeewiseEarlyLateCountToDate), "MM/dd/yyyy") & "') B  On EmployeeID=B.AttEmpID Where DeductorId=" & intDeductorId.ToString & " "
                    ' frmOrganisationIndex.varRUSDA narrows employees by ERUA. Show_R keeps ERUA 1
                    ' or null, Show_U keeps ERUA 0, and any other value adds no condition.
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql += " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql += " And ERUA=0"
                    End Select
                    ' The order groups rows by branch, department, designation and employee, then
                    ' by date.
                    StrSql = StrSql & " Order By Branch,Department,Designation,EmpID,AttendanceDate"
                    CheckDatabaseConnection()
                    sqlDtaEmployeewiseAttendance = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    ' Fill opens and closes the connection by itself when it is closed. All rows
                    ' land in table 0 under the name EarlyLateCount.
                    sqlDtaEmployeewiseAttendance.Fill(dsEmployeewiseAttendanceRegister, "EarlyLateCount")

                    ' ToTable with distinct set to True yields one row per AttEmpID, in order of
                    ' first appearance, which drives one pass per employee.
                    dtaEmployeewiseAttendanceRegister = dsEmployeewiseAttendanceRegister.Tables(0).DefaultView.ToTable(True, "AttEmpID")
                    k = 0
                    For i = 0 To dtaEmployeewiseAttendanceRegister.Rows.Count - 1
                        ' The grid grows by one row whenever k reaches the current count, so the
                        ' cell writes that follow always have a row to land on.
                        If k >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                        ' Compute returns DBNull when no matching row has a value. That becomes 0,
                        ' so an employee with no late hours scores 0 here.
                        dblEmployeewiseTotalLate = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Compute("Sum(NoHrLate)", "AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString & "")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Compute("Sum(NoHrLate)", "AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString & ""))
                        dblEmployeewiseTotalEarlyGoing = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Compute("Sum(NoHrEarlyGoing)", "AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString & "")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Compute("Sum(NoHrEarlyGoing)", "AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString & ""))
                        intEmployeewiseTotalEarlyCount = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Compute("Sum(EarlyCount)", "AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString & "")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Compute("Sum(EarlyCount)", "AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString & ""))
                        intEmployeewiseTotalLateCount = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Compute("Sum(LateCount)", "AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString & "")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Compute("Sum(LateCount)", "AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString & ""))
                        ' An employee whose late and early hour sums are both exactly 0 gets no
                        ' rows at all.
                        If dblEmployeewiseTotalLate = 0 And dblEmployeewiseTotalEarlyGoing = 0 Then
                            'Do Nothing
                        Else
                            ' When either sum is positive, the employee's days are listed.
                            ' Otherwise the sums are nonzero but neither is positive, and the else
                            ' branch writes only the employee line and a count row.
                            If dblEmployeewiseTotalLate > 0 Or dblEmployeewiseTotalEarlyGoing > 0 Then
                                ' The counts computed from the sums above are discarded. They are
                                ' rebuilt below as the number of listed days with a positive
                                ' LateCount or EarlyCount.
                                intEmployeewiseTotalEarlyCount = 0
                                intEmployeewiseTotalLateCount = 0
                                ' The loop bound is the number of this employee's rows, taken
                                ' once. Each use of Select inside the loop filters and sorts by
                                ' date again, so index j refers to the same row in each of those
                                ' results.
                                For j = 0 To dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC").Length - 1
                                    If k >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                    ' m holds the day's early-going hours and dblTotalLate the
                                    ' late hours, with nulls treated as 0.
                                    m = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("NoHrEarlyGoing")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("NoHrEarlyGoing"))
                                    dblTotalLate = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("NoHrLate")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("NoHrLate"))

                                    ' Only days with positive early or late hours get a grid row.
                                    ' Other days are skipped without moving k.
                                    If m > 0 Or dblTotalLate > 0 Then
                                        ' Branch, department, designation, ID and name come from
                                        ' the employee's first matching row. They repeat on each
                                        ' day row, and the merge policy then draws them once.
                                        sprReport_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Branch")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Branch"))
                                        sprReport_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Department")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Department"))
                                        sprReport_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Designation")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Designation"))
                                        sprReport_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("EmpID")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("EmpID"))
                                        ' The employee's e-mail is kept in the ID cell's Tag. It
                                        ' is not displayed.
                                        sprReport_Sheet1.Cells(k, 3).Tag = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Email")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Email"))
                                        sprReport_Sheet1.Cells(k, 4).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("FirstName")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("FirstName"))
                                        sprReport_Sheet1.Cells(k, 4).Text = sprReport_Sheet1.Cells(k, 4).Text & Space(1) & IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("MiddleName")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("MiddleName"))
                                        sprReport_Sheet1.Cells(k, 4).Text = sprReport_Sheet1.Cells(k, 4).Text & Space(1) & IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("LastName")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("LastName"))
                                        sprReport_Sheet1.Cells(k, 4).Text = StanderdizeCapitalisation(Trim(sprReport_Sheet1.Cells(k, 4).Text))
                                        sprReport_Sheet1.Cells(k, 5).CellType = dtcTime
                                        ' Dates and times are formatted here as day/month/year and
                                        ' 12-hour time strings, which the text cell type shows as
                                        ' they are.
                                        sprReport_Sheet1.Cells(k, 5).Text = Format(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("AttendanceDate"), "dd/MM/yyyy").ToString
                                        sprReport_Sheet1.Cells(k, 6).CellType = dtcTime
                                        If IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("InTime")) = False Then
                                            sprReport_Sheet1.Cells(k, 6).Text = Format(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("InTime"), "hh:mm:ss tt").ToString
                                        End If
                                        sprReport_Sheet1.Cells(k, 7).CellType = dtcTime
                                        If IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("OutTime")) = False Then
                                            sprReport_Sheet1.Cells(k, 7).Text = Format(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("OutTime"), "hh:mm:ss tt").ToString
                                        End If

                                        sprReport_Sheet1.Cells(k, 8).Text = dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("NoHrLate")
                                        ' A day with late hours above 0 but a LateCount of 0 gets
                                        ' a light-green background. Late time that was not counted
                                        ' as a late instance is therefore marked.
                                        If IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("LateCount")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("LateCount")) = 0 And Val(sprReport_Sheet1.Cells(k, 8).Text) > 0 Then
                                            sprReport_Sheet1.Cells(k, 8).BackColor = Color.LightGreen
                                        End If
                                        sprReport_Sheet1.Cells(k, 9).Text = dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("NoHrEarlyGoing")
                                        ' The same light-green rule applies to early-going hours
                                        ' whose EarlyCount is 0.
                                        If IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("EarlyCount")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("EarlyCount")) = 0 And Val(sprReport_Sheet1.Cells(k, 9).Text) > 0 Then
                                            sprReport_Sheet1.Cells(k, 9).BackColor = Color.LightGreen
                                        End If
                                        ' Each listed day with a positive LateCount adds one to
                                        ' the late tally. Three such days give 3 on the count row,
                                        ' whatever the counts themselves hold.
                                        If Val(IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("LateCount")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("LateCount"))) > 0 Then intEmployeewiseTotalLateCount = intEmployeewiseTotalLateCount + 1
                                        If Val(IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("EarlyCount")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)(0).ToString, "AttendanceDate ASC")(j)("EarlyCount"))) > 0 Then intEmployeewiseTotalEarlyCount = intEmployeewiseTotalEarlyCount + 1
                                        sprReport_Sheet1.Cells(k, 10).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("TotalWorkinhHr")) = True, 0, dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("TotalWorkinhHr"))
                                        sprReport_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("AttendanceStatus")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString, "AttendanceDate ASC")(j)("AttendanceStatus"))
                                        k = k + 1
                                    End If
                                Next
                                ' After the day rows, one more row is ensured for the count
                                ' summary.
                                If k >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                sprReport_Sheet1.Cells(k, 3).ColumnSpan = sprReport_Sheet1.ColumnCount

                                ' Example text: "Total Late Count : 3  Early Count : 1". The text
                                ' starts in the Emp. ID column and is spread across the row by the
                                ' column span.
                                sprReport_Sheet1.Cells(k, 3).Text = "Total Late Count : " & intEmployeewiseTotalLateCount.ToString & Space(1) & " Early Count : " & intEmployeewiseTotalEarlyCount.ToString
                                ' The whole summary row uses bold 8-point Arial.
                                sprReport_Sheet1.Rows(k).Font = New Font("Arial", 8, FontStyle.Bold)
                                sprReport_Sheet1.Cells(k, 3).ForeColor = System.Drawing.Color.MidnightBlue
                                sprReport_Sheet1.Cells(k, 3).BackColor = Color.WhiteSmoke
                                k = k + 1
                            Else
                                ' In this branch only the employee line is written, without day
                                ' rows.
                                sprReport_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Branch")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Branch"))
                                sprReport_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Department")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Department"))
                                sprReport_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Designation")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("Designation"))
                                sprReport_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("EmpID")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("EmpID"))
                                sprReport_Sheet1.Cells(k, 4).Text = IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("FirstName")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("FirstName"))
                                sprReport_Sheet1.Cells(k, 4).Text = sprReport_Sheet1.Cells(k, 4).Text & Space(1) & IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("MiddleName")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("MiddleName"))
                                sprReport_Sheet1.Cells(k, 4).Text = sprReport_Sheet1.Cells(k, 4).Text & Space(1) & IIf(IsDBNull(dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("LastName")) = True, "", dsEmployeewiseAttendanceRegister.Tables(0).Select("AttEmpID=" & dtaEmployeewiseAttendanceRegister.Rows(i)("AttEmpID").ToString)(0)("LastName"))
                                sprReport_Sheet1.Cells(k, 4).Text = StanderdizeCapitalisation(Trim(sprReport_Sheet1.Cells(k, 4).Text))
                                k = k + 1

                                If k >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                sprReport_Sheet1.Cells(k, 3).ColumnSpan = sprReport_Sheet1.ColumnCount
                                ' Here the counts are the raw sums of LateCount and EarlyCount
                                ' from Compute, since the per-day recount did not run.
                                sprReport_Sheet1.Cells(k, 3).Text = "Total Late Count : " & intEmployeewiseTotalLateCount.ToString & Space(1) & " Early Count : " & intEmployeewiseTotalEarlyCount.ToString
                                sprReport_Sheet1.Rows(k).Font = New Font("Arial", 8, FontStyle.Bold)
                                sprReport_Sheet1.Cells(k, 3).ForeColor = System.Drawing.Color.MidnightBlue
                                sprReport_Sheet1.Cells(k, 3).BackColor = Color.WhiteSmoke
                                k = k + 1
                            End If
                        End If
                    Next

                    ' CustomizeReportStructure is called only after the grid is fully filled, and
                    ' only when both entered dates were valid.
                    CustomizeReportStructure()
                End If
        End Select
' Normal exit after any branch. Closing the shared reader here also covers the branches that did
' not close it themselves.
EndLine: If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
' Error path: the shared reader is closed so later reports can use cnTpForms, and the cursor is
' reset to the default.
ErrLine: If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        ' The error description is logged with this form and method name.
        LogError(Err.Description, "frmMISReportNew - AttendanceRegister", True)
        ' Resume EndLine clears the error and runs the normal exit steps before leaving. Calling
        ' Close on a reader that is already closed does nothing.
        Resume EndLine
    End Sub

End Class
