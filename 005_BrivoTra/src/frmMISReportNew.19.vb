' Menu handlers of a payroll MIS report form. One handler builds an employee-wise advance balance
' report straight into sprReport_Sheet1 from five SQL queries, and the others set up the filter
' panel and pass control to shared report routines. Each handler first copies the drop-down's Tag
' and its own Tag into ParentTag and ChildTag, shows a wait cursor and calls FormDisplaySetting
' before changing any controls. The advance report loads employee, cash-received, advance-taken,
' adjustment and salary tables into memory. It then goes through each employee with an advance and
' each advance they took, and writes a grid row only when part of that advance is still
' outstanding. The other handlers show, place and fill the branch, employee or month combos, clear
' their selection, and call AttendanceRegister, RegisterPaymentOfWages or SalaryAndPaymentDetails.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the advance report in place: it sets up ten columns, loads five tables, and for each
    ''' advance an employee took it decides from adjustments, salary records and cash receipts
    ''' whether a balance remains, adding one grid row per outstanding advance. Advances with no
    ''' adjustment rows go through a salary-based check. Advances that have adjustments count only
    ''' those adjustments whose month also has a salary record.
    ''' </summary>
    Private Sub EmployeeWiseAdvanceSummaryReportToolStripMenuItem1_Click(
    ByVal sender As Object, ByVal e As EventArgs) _
    Handles EmployeeWiseAdvanceSummaryReportToolStripMenuItem1.Click
        ' The two tags are set before any other routine is called from this handler, so every
        ' later call sees this report's values.
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(EmployeeWiseAdvanceSummaryReportToolStripMenuItem1.Tag)
        Dim intREmpLoop As Integer
        Dim strREmpId As String
        Dim strRMonth As String
        Dim intRMonth As Long
        Dim strRFY As String
        ' cntRow is the next grid row to write; as a local Long it starts at 0 and moves forward
        ' by one for each row written.
        Dim cntRow As Long
        Dim shrMonthId As Short
        ' Zero-based position of the advance month within the financial year, used as MonthID when
        ' the salary row is looked up.
        Dim shrMonthCapI As Short
        Dim dblAdvancePaid As Double
        Dim dblTmp As Double
        Dim dblAdvDue As Double
        Dim cntOtherAdv As Integer
        Dim cntCaptionAdv As Integer
        Dim dblAdvancePayment As Double
        Dim RCaption As String
        Dim RCurrFY As String

        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ReportHeaderPanelSetting("Employeewise Advance Details / Summary Report")
        ' The include-left-employee option is hidden because no query here filters on LeavingDate;
        ' leavers with outstanding advances are listed, and column 9 shows their leaving date.
        chkIncludeLeftEmployee.Visible = False
        With sprReport_Sheet1
            ' Setting ColumnCount to 0 first removes columns and labels left from a report shown
            ' earlier, so the ten columns below start fresh.
            .ColumnCount = 0
            .ColumnCount = 10
            .OperationMode = OperationMode.ReadOnly
            .ColumnHeader.Visible = True
            .RowHeader.Visible = False
            .ColumnHeader.RowCount = 1
            .Columns(0).Label = "Employee Code"
            .Columns.Get(0).Width = 80
            .Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns(1).Label = "Employee Name"
            .Columns.Get(1).Width = 200
            .Columns(2).Label = "Department"
            .Columns(3).Label = "Designation"
            .Columns(4).Label = "Date"
            .Columns.Get(4).Width = 80
            .Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns(5).Label = "Advance Taken"
            .Columns(6).Label = "Advance Deducted"
            .Columns(7).Label = "Other Advance Received in Cash/Cheque"
            .Columns.Get(7).Width = 100
            .Columns(8).Label = "Advance Balance"
            .Columns(9).Label = "Leaving Date"
            .Columns.Get(9).Width = 80
            .Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            ' Only the identifying columns 0 to 3 get auto filter, so users can filter by code,
            ' name, department or designation.
            .Columns(0, 3).AllowAutoFilter = True
        End With
        '-------------------------------EmployeeInfo
        Dim ds1 As DataSet = New DataSet
        Dim da1 As SqlDataAdapter = New SqlDataAdapter
        Dim dtEmpInfo As DataTable = New DataTable
        ' Employee master rows are scoped by intDeductorId, but the advance, adjustment and salary
        ' queries below are scoped by intDeductorAssesseeNo; the later lookups join them only
        ' through EmployeeID.
        StrSql = "Select EmpId, EmployeeID , FirstName,MiddleName,LastName,Department,Designation,LeavingDate, WorkingAT, Branch From EmployeeInfo Where DeductorId =" & intDeductorId.ToString

        CheckDatabaseConnection()
        da1 = New SqlDataAdapter(StrSql, cnTpForms)
        da1.Fill(ds1, "EmployeeInfo")
        dtEmpInfo = ds1.Tables(0)
        '------------------------------OtherAdvance
        Dim da As SqlDataAdapter
        da = New SqlDataAdapter
        Dim ds As DataSet = New DataSet
        Dim dtOtherAdv As DataTable = New DataTable
        ' Cash or cheque repayments carry MonAdvID, so each one can be tied to the specific
        ' advance it repays.
        StrSql = "Select ID ,MonAdvID,EmployeeID,AdvReceivedDate,AmountReceived,PaymentDetails From [EmployeeAdvanceReceivedDetails]  Where DeductorID=" & intDeductorId.ToString

        CheckDatabaseConnection()
        da = New SqlDataAdapter(StrSql, cnTpForms)
        da.Fill(ds, "OtherAdvance")
        dtOtherAdv = ds.Tables("OtherAdvance")
        '-------------------------EmployeeMonthlyAdvanceDetails (Advance Taken)
        Dim da2 As SqlDataAdapter
        da2 = New SqlDataAdapter
        Dim ds2 As DataSet = New DataSet
        Dim dtAdvTaken As DataTable = New DataTable
        ' MonthID is computed in SQL from AdvanceDate, so the loop gets the calendar month without
        ' parsing dates. Ordering by employee and then advance id sets the order of each
        ' employee's rows in the grid.
        StrSql = "Select EmployeeID, MonAdvID,AdvanceDate,Advance, month(AdvanceDate)as MonthID From [Employee Monthly Advance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " Order By EmployeeID, MonAdvID"

        CheckDatabaseConnection()
        da2 = New SqlDataAdapter(StrSql, cnTpForms)
        da2.Fill(ds2, "Employee Monthly Advance Details")
        dtAdvTaken = ds2.Tables(0)
        '-------------------------Advance Adjustment Details (Advance Deducted)
        Dim da3 As SqlDataAdapter
        da3 = New SqlDataAdapter
        Dim ds3 As DataSet = New DataSet
        Dim dtAdvAdjusted As DataTable = New DataTable
        ' Salary deductions against advances: each row holds the MonAdvID it repays plus a Month
        ' name and a Year, which are used to match it to a salary record.
        StrSql = "Select * From [Advance Adjustment Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " Order by EmployeeID, MonAdvID"

        CheckDatabaseConnection()
        da3 = New SqlDataAdapter(StrSql, cnTpForms)
        da3.Fill(ds3, "Advance Adjustment Details")
        dtAdvAdjusted = ds3.Tables(0)
        '-------------------------Monthly Salary Details
        Dim da4 As SqlDataAdapter
        da4 = New SqlDataAdapter
        Dim ds4 As DataSet = New DataSet
        Dim dtSalary As DataTable = New DataTable
        ' Salary rows are limited to employees who ever took an advance, which is the same set of
        ' employees the outer loop visits.
        StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And EmployeeID IN " & _
               "(Select Distinct EmployeeID From [Employee Monthly Advance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " ) Order By EmployeeID, MonthID Desc "
        CheckDatabaseConnection()
        da4 = New SqlDataAdapter(StrSql, cnTpForms)
        da4.Fill(ds4, "Monthly Salary Details")
        dtSalary = ds4.Tables(0)
        '--------------------------Advance Pending
        Dim da5 As SqlDataAdapter
        da5 = New SqlDataAdapter
        Dim ds5 As DataSet = New DataSet
        Dim dtPendingList As DataTable = New DataTable
        ' This distinct list drives the outer loop, so each employee with advances is visited
        ' once, however many advances they have.
        StrSql = "Select Distinct EmployeeID From [Employee Monthly Advance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString
        CheckDatabaseConnection()
        da5 = New SqlDataAdapter(StrSql, cnTpForms)
        da5.Fill(ds5, "Advance Pending")
        dtPendingList = ds5.Tables(0)

        ' Totals are reset for each employee and again for each advance, so nothing carries over
        ' from one advance to the next.
        For intREmpLoop = 0 To dtPendingList.Rows.Count - 1
            dblAdvancePaid = 0 'clearing variables
            dblTmp = 0          'clearing variables
            dblAdvDue = 0       'clearing variables

            strREmpId = dtPendingList.Rows(intREmpLoop)("EmployeeID")
            'For Advances in Cash /cheque
            For cntOtherAdv = 0 To dtAdvTaken.Select("EmployeeID =" & strREmpId).Length - 1
                dblAdvancePaid = 0 'clearing variables
                dblTmp = 0          'clearing variables
                dblAdvDue = 0       'clearing variables
                strRMonth = dtAdvTaken.Select("EmployeeID =" & strREmpId)(cntOtherAdv)("AdvanceDate")
                intRMonth = dtAdvTaken.Select("EmployeeID =" & strREmpId)(cntOtherAdv)("MonAdvID")
                shrMonthId = dtAdvTaken.Select("EmployeeID =" & strREmpId)(cntOtherAdv)("MonthID")
                dblAdvDue = dtAdvTaken.Select("EmployeeID =" & strREmpId)(cntOtherAdv)("Advance")

                'check adv paid
                If dtAdvAdjusted.Select("EmployeeID =" & strREmpId & " And MonAdvID =" & intRMonth.ToString).Length = 0 Then
                    ' Maps the calendar month to a zero-based financial-year index and a
                    ' financial-year label. With an April start, June gives index 2 and the year
                    ' from the last four characters of AdvanceDate. February gives index 10 and
                    ' that year minus one, so a February 2024 advance falls in FY 2023. With a
                    ' March start, March gives 0 and January gives 10.
                    If strFYStartMonth = "APR" Then
                        If shrMonthId >= 4 And shrMonthId <= 12 Then
                            strRFY = Microsoft.VisualBasic.Right(strRMonth, 4)
                            shrMonthCapI = shrMonthId - 4
                        Else
                            strRFY = CStr(Val(Microsoft.VisualBasic.Right(strRMonth, 4)) - 1)
                            shrMonthCapI = shrMonthId + 8
                        End If
                    ElseIf strFYStartMonth = "MAR" Then
                        If shrMonthId >= 3 And shrMonthId <= 12 Then
                            strRFY = Microsoft.VisualBasic.Right(strRMonth, 4)
                            shrMonthCapI = shrMonthId - 3
                        Else
                            shrMonthCapI = shrMonthId + 9
                            strRFY = CStr(Val(Microsoft.VisualBasic.Right(strRMonth, 4)) - 1)
                        End If
                    End If
                    ' Totals every adjustment this employee has for the same month name and year
                    ' across all advances, since none is tied to this MonAdvID. The null that
                    ' Compute returns when nothing matches becomes 0.
                    dblAdvancePaid = IIf(IsDBNull(dtAdvAdjusted.Compute("Sum(AdjustedAmount)", " EmployeeID = " & strREmpId & " And [Month] = '" & ConvertMonthToString(shrMonthId) & "' And Year ='" & strRFY & "'")) = True, 0, dtAdvAdjusted.Compute("Sum(AdjustedAmount)", " EmployeeID = " & strREmpId & " And [Month] = '" & ConvertMonthToString(shrMonthId) & "' And Year ='" & strRFY & "'"))

                    dblAdvancePayment = 0
                    'Check Salary paid for adv. cash given
                    If dtSalary.Select("EmployeeID =" & strREmpId & " And MonthID =" & CInt(shrMonthCapI.ToString) & " And FY ='" & strRFY & "'").Length > 0 Then
                        dblAdvancePayment = Val(dtSalary.Select("EmployeeID =" & strREmpId & " And MonthID =" & CInt(shrMonthCapI.ToString) & " And FY ='" & strRFY & "'")(0)("Advance"))
                    End If

                    'add adv adjusted to final table
                    If dblAdvDue > dblAdvancePayment - dblAdvancePaid Then
                        ' Grows the grid one row at a time whenever the write position reaches the
                        ' last row; with 5 rows, writing row 4 first raises the count to 6.
                        If cntRow >= sprReport_Sheet1.RowCount - 1 Then
                            sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                        End If
                        ' Each dtEmpInfo lookup takes element (0), so an employee who has advances
                        ' but no EmployeeInfo row under intDeductorId makes this line raise an
                        ' exception.
                        sprReport_Sheet1.Cells(cntRow, 0).Text = dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("EmpID")
                        sprReport_Sheet1.Cells(cntRow, 1).Text = ""
                        ' The name starts with the first name. The middle and last names are
                        ' appended with a space only when non-null and non-empty, and each time
                        ' the whole growing string is passed back through
                        ' StanderdizeCapitalisation.
                        sprReport_Sheet1.Cells(cntRow, 1).Text = StanderdizeCapitalisation(dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("FirstName"))
                        If IIf(IsDBNull(dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("MiddleName")) = True, "", dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("MiddleName")) <> "" Then sprReport_Sheet1.Cells(cntRow, 1).Text = StanderdizeCapitalisation(sprReport_Sheet1.Cells(cntRow, 1).Text + " " + dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("MiddleName"))
                        If IIf(IsDBNull(dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("LastName")) = True, "", dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("LastName")) <> "" Then sprReport_Sheet1.Cells(cntRow, 1).Text = StanderdizeCapitalisation(sprReport_Sheet1.Cells(cntRow, 1).Text + " " + dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("LastName"))

                        sprReport_Sheet1.Cells(cntRow, 2).Text = dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("Department")
                        sprReport_Sheet1.Cells(cntRow, 3).Text = dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("Designation")
                        sprReport_Sheet1.Cells(cntRow, 4).Text = strRMonth
                        sprReport_Sheet1.Cells(cntRow, 5).Text = dblAdvDue
                        ' Nothing was deducted or received against this advance, so columns 6 and
                        ' 7 are 0 and the balance equals the full advance.
                        sprReport_Sheet1.Cells(cntRow, 6).Text = 0
                        sprReport_Sheet1.Cells(cntRow, 7).Text = 0
                        sprReport_Sheet1.Cells(cntRow, 8).Text = dblAdvDue
                        sprReport_Sheet1.Cells(cntRow, 9).Text = IIf(IsDBNull(dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("LeavingDate")) = True, "", dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("LeavingDate"))
                        cntRow += 1
                    End If

                Else
                    'Check No. of times adv. returned for this Adv taken
                    If strFYStartMonth = "APR" Then
                        If shrMonthId >= 4 And shrMonthId <= 12 Then
                            strRFY = Microsoft.VisualBasic.Right(strRMonth, 4)
                            shrMonthCapI = shrMonthId - 4
                        Else
                            strRFY = CStr(Val(Microsoft.VisualBasic.Right(strRMonth, 4)) - 1)
                            shrMonthCapI = shrMonthId + 8
                        End If
                    ElseIf strFYStartMonth = "MAR" Then
                        If shrMonthId >= 3 And shrMonthId <= 12 Then
                            strRFY = Microsoft.VisualBasic.Right(strRMonth, 4)
                            shrMonthCapI = shrMonthId - 3
                        Else
                            shrMonthCapI = shrMonthId + 9
                            strRFY = CStr(Val(Microsoft.VisualBasic.Right(strRMonth, 4)) - 1)
                        End If
                    End If
                    ' Goes through each adjustment row recorded against this advance and adds its
                    ' amount to dblTmp only when a salary row exists for that adjustment's month
                    ' in the matching financial year.
                    For cntCaptionAdv = 0 To dtAdvAdjusted.Select("EmployeeID = " & strREmpId & " And MonAdvID =" & intRMonth.ToString).Length - 1
                        RCaption = dtAdvAdjusted.Select("EmployeeID = " & strREmpId & " And MonAdvID =" & intRMonth.ToString)(cntCaptionAdv)("Month")

                        ' Turns the adjustment's calendar Year into a financial-year label. With
                        ' an April start, JAN, FEB and MAR belong to the year before, so a FEB
                        ' 2024 adjustment is checked against FY 2023; with a March start only JAN
                        ' and FEB shift. Month names are compared in upper case, so the case of
                        ' the stored text does not matter.
                        If strFYStartMonth = "APR" Then
                            Select Case RCaption.ToUpper
                                Case "JAN", "FEB", "MAR"
                                    RCurrFY = dtAdvAdjusted.Select("EmployeeID = " & strREmpId & " And MonAdvID =" & intRMonth.ToString)(cntCaptionAdv)("Year")
                                    RCurrFY = CStr(Val(RCurrFY) - 1)
                                Case Else
                                    RCurrFY = dtAdvAdjusted.Select("EmployeeID = " & strREmpId & " And MonAdvID =" & intRMonth.ToString)(cntCaptionAdv)("Year")
                            End Select
                        ElseIf strFYStartMonth = "MAR" Then
                            Select Case RCaption.ToUpper
                                Case "JAN", "FEB"
                                    RCurrFY = dtAdvAdjusted.Select("EmployeeID = " & strREmpId & " And MonAdvID =" & intRMonth.ToString)(cntCaptionAdv)("Year")
                                    RCurrFY = CStr(Val(RCurrFY) - 1)
                                Case Else
                                    RCurrFY = dtAdvAdjusted.Select("EmployeeID = " & strREmpId & " And MonAdvID =" & intRMonth.ToString)(cntCaptionAdv)("Year")
                            End Select
                        End If

                        ' Both conditions must hold. The current adjustment row itself meets the
                        ' first one; the second needs a salary row whose SalMonth text and FY
                        ' match, so deductions with no matching salary record stay out of the
                        ' total.
                        If dtAdvAdjusted.Select("EmployeeID = " & strREmpId & " And Month = '" & RCaption & "' And MonAdvID =" & intRMonth.ToString).Length > 0 And dtSalary.Select("EmployeeID = " & strREmpId & " And SalMonth = '" & RCaption & "' And FY ='" & RCurrFY & "'").Length > 0 Then
                            dblTmp = dblTmp + dtAdvAdjusted.Select("EmployeeID = " & strREmpId & " And MonAdvID =" & intRMonth.ToString)(cntCaptionAdv)("AdjustedAmount")
                        End If
                    Next
                    'Advance Taken & Not adjusted according to Cash Adv. for Cash, Modifiy report need to check for the cash adv. remaining after the cash/cheque adjusted

                    Dim dblOthers As Double = 0
                    ' Receipts are summed only when at least one exists for this advance, so
                    ' dblOthers stays 0 instead of taking the null that Compute returns.
                    If dtOtherAdv.Select("EmployeeID =" & strREmpId & " And MonAdvID =" & intRMonth.ToString).Length > 0 Then
                        dblOthers = Val(dtOtherAdv.Compute("sum(AmountReceived)", "EmployeeID =" & strREmpId & " And MonAdvID =" & intRMonth.ToString))
                    End If
                    ' A row is written only while deductions plus receipts fall short of the
                    ' advance. Example: an advance of 10000, two counted deductions of 2000 and a
                    ' 2000 cheque total 6000 < 10000, so column 8 shows 4000. A total of exactly
                    ' 10000 writes nothing.
                    If dblTmp + dblOthers < dblAdvDue Then
                        If cntRow >= sprReport_Sheet1.RowCount - 1 Then
                            sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                        End If
                        sprReport_Sheet1.Cells(cntRow, 2).Text = dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("Department")
                        sprReport_Sheet1.Cells(cntRow, 3).Text = dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("Designation")
                        sprReport_Sheet1.Cells(cntRow, 0).Text = dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("EmpID")
                        sprReport_Sheet1.Cells(cntRow, 1).Text = StanderdizeCapitalisation(dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("FirstName"))
                        ' In this branch each name part goes through StanderdizeCapitalisation on
                        ' its own before it is appended with a space.
                        If IIf(IsDBNull(dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("MiddleName")) = True, "", dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("MiddleName")) <> "" Then
                            sprReport_Sheet1.Cells(cntRow, 1).Text = sprReport_Sheet1.Cells(cntRow, 1).Text & " " & StanderdizeCapitalisation(dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("MiddleName"))
                        End If
                        If IIf(IsDBNull(dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("LastName")) = True, "", dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("LastName")) <> "" Then
                            sprReport_Sheet1.Cells(cntRow, 1).Text = sprReport_Sheet1.Cells(cntRow, 1).Text & " " & StanderdizeCapitalisation(dtEmpInfo.Select("EmployeeID =" & strREmpId)(0)("LastName"))
                        End If
                        sprReport_Sheet1.Cells(cntRow, 4).Text = strRMonth
                        sprReport_Sheet1.Cells(cntRow, 5).Text = dblAdvDue
                        sprReport_Sheet1.Cells(cntRow, 6).Text = dblTmp
                        sprReport_Sheet1.Cells(cntRow, 7).Text = dblOthers
                        sprReport_Sheet1.Cells(cntRow, 8).Text = dblAdvDue - dblTmp - dblOthers
                        ' The leaving date is blank for employees whose LeavingDate is null.
                        sprReport_Sheet1.Cells(cntRow, 9).Text = IIf(IsDBNull(dtEmpInfo.Select("EmployeeID =" & strREmpId & "")(0)("LeavingDate")) = True, "", dtEmpInfo.Select("EmployeeID =" & strREmpId & "")(0)("LeavingDate"))
                        cntRow += 1
                    End If
                End If
            Next
        Next

        ' Customize Report Setting
        CustomizeReportStructure()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows an employee combo and a month combo side by side in the filter panel, fills both,
    ''' clears their selection and passes control to AttendanceRegister.
    ''' </summary>
    Private Sub MonthlyReportOfSelectedEmployeeToolStripMenuItem1_Click(
      ByVal sender As Object, ByVal e As EventArgs) _
   Handles MonthlyReportOfSelectedEmployeeToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(MonthlyReportOfSelectedEmployeeToolStripMenuItem1.Tag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        filterPanel.Visible = True

        lblEmployee_Deductee.Visible = True
        lblEmployee_Deductee.Text = "Select Employee"
        cboEmp_Ded_Purchaser.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True

        lblEmployee_Deductee.Location = New System.Drawing.Point(20, 5)
        cboEmp_Ded_Purchaser.Location = New System.Drawing.Point(140, 3)

        lblMonth.Location = New System.Drawing.Point(380, 5)
        cboMonth.Location = New System.Drawing.Point(480, 3)
        LoadEmployeeList()
        LoadMonthCombo(False)
        ' SelectedIndex -1 leaves both combos empty after loading, so AttendanceRegister starts
        ' with no employee or month chosen.
        cboMonth.SelectedIndex = -1
        cboEmp_Ded_Purchaser.SelectedIndex = -1
        AttendanceRegister()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as the selected-employee report, but with a branch combo in the left slot. It
    ''' calls the same AttendanceRegister routine, and only ChildTag and the visible filters tell
    ''' the two reports apart.
    ''' </summary>
    Private Sub MonthlyReportOfAllEmployeesToolStripMenuItem1_Click(
      ByVal sender As Object, ByVal e As EventArgs) _
       Handles MonthlyReportOfAllEmployeesToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(MonthlyReportOfAllEmployeesToolStripMenuItem1.Tag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        filterPanel.Visible = True

        lblBranch.Visible = True
        cboBranch.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True

        lblBranch.Location = New System.Drawing.Point(20, 5)
        cboBranch.Location = New System.Drawing.Point(140, 3)

        lblMonth.Location = New System.Drawing.Point(380, 5)
        cboMonth.Location = New System.Drawing.Point(480, 3)
        LoadBranch()
        LoadMonthCombo(False)
        cboMonth.SelectedIndex = -1
        cboBranch.SelectedIndex = -1
        ' Branch and month are both unselected at this point, the same starting state as the
        ' selected-employee report.
        AttendanceRegister()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows no filter controls before calling AttendanceRegister; ChildTag is the value set here
    ''' that differs from the other two attendance menu items.
    ''' </summary>
    Private Sub EarlyLateCountReportToolStripMenuItem1_Click(
      ByVal sender As Object, ByVal e As EventArgs) _
      Handles EarlyLateCountReportToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(EarlyLateCountReportToolStripMenuItem1.Tag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        AttendanceRegister()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows only the month filter, at the left edge, and calls RegisterPaymentOfWages. This
    ''' handler and the Form IV one below set identical controls, so ChildTag is the only value that
    ''' differs between them.
    ''' </summary>
    Private Sub FormNoXToolStripMenuItem1_Click(
     ByVal sender As Object, ByVal e As EventArgs) _
      Handles FormNoXToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(FormNoXToolStripMenuItem1.Tag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True

        lblMonth.Location = New System.Drawing.Point(10, 5)
        cboMonth.Location = New System.Drawing.Point(100, 3)

        LoadMonthCombo(False)
        cboMonth.SelectedIndex = -1
        RegisterPaymentOfWages()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same setup as the Form X handler except for the Tag copied into ChildTag before
    ''' RegisterPaymentOfWages runs.
    ''' </summary>
    Private Sub FormNoIVToolStripMenuItem1_Click(
      ByVal sender As Object, ByVal e As EventArgs) _
       Handles FormNoIVToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(FormNoIVToolStripMenuItem1.Tag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True

        lblMonth.Location = New System.Drawing.Point(10, 5)
        cboMonth.Location = New System.Drawing.Point(100, 3)

        LoadMonthCombo(False)
        cboMonth.SelectedIndex = -1
        RegisterPaymentOfWages()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows branch and month filters in the same two slots as the all-employees attendance report,
    ''' then calls SalaryAndPaymentDetails.
    ''' </summary>
    Private Sub MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1.Tag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()

        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True

        lblBranch.Visible = True
        cboBranch.Visible = True

        lblBranch.Location = New System.Drawing.Point(20, 5)
        cboBranch.Location = New System.Drawing.Point(140, 3)

        lblMonth.Location = New System.Drawing.Point(380, 5)
        cboMonth.Location = New System.Drawing.Point(480, 3)

        chkIncludeLeftEmployee.Visible = False
        LoadBranch()
        LoadMonthCombo(False)
        ' Both selections are cleared after loading, so the report opens with no branch or month
        ' chosen.
        cboBranch.SelectedIndex = -1
        cboMonth.SelectedIndex = -1
        SalaryAndPaymentDetails()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Department gross variant: it hides the branch controls and moves the month combo into the
    ''' left slot, then calls the same SalaryAndPaymentDetails routine as the current-FY report.
    ''' </summary>
    Private Sub MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1.Tag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()

        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True

        lblBranch.Visible = False
        cboBranch.Visible = False

        lblMonth.Location = New System.Drawing.Point(20, 5)
        cboMonth.Location = New System.Drawing.Point(140, 3)

        LoadBranch()
        LoadMonthCombo(False)
        chkIncludeLeftEmployee.Visible = False
        ' Only the month selection is cleared here, since the branch combo is not shown for this
        ' report.
        cboMonth.SelectedIndex = -1
        SalaryAndPaymentDetails()
        Me.Cursor = Cursors.Default
    End Sub

End Class
