Imports BrivoTra.TPFormMain
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports BrivoTra.clsPayslip

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs under On Error GoTo. Any failure from here on, such as a bad cast from a grid cell or a
    ''' missing DataTable column, skips the remaining work and jumps to L3, which logs it and
    ''' resumes at the shared cleanup.
    ''' </summary>
    Private Sub SaveAttendanceDetails()
        'Error Handling section.
        On Error GoTo L3

        Dim I, J, K As Integer
        ' The adapters are kept after their Fill calls because the same objects, with their select
        ' commands, are later handed to SqlCommandBuilder to write the edited tables back.
        Dim adAttendancedetails As New SqlDataAdapter
        Dim adPaymentdetails As New SqlDataAdapter
        Dim adMonthlyVariableDeduction As New SqlDataAdapter
        Dim adMonthlyVariableAdvance As New SqlDataAdapter
        ' One DataSet holds the attendance, variable deduction, variable allowance and monthly
        ' salary tables under separate names, and the Update calls at the end must use those same
        ' names.
        Dim dsAttendancedetails As New DataSet
        Dim dt As New DataTable
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        Dim dtMonthlyVariableDeduction As DataTable = New DataTable
        Dim dtMonthlyVariableAllowance As DataTable = New DataTable
        Dim sqlBuilder As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder
        Dim dr As DataRow
        ' Declared As Object so they can hold the arrays returned by Split and be indexed
        ' late-bound; an index past the number of split parts raises an error that is handled at
        ' L3.
        Dim strTemp As Object
        Dim strImArr As Object

        Dim strMonthlyVariableDeduction_filter As String
        Dim strMonthlyVariableAdvance_filter As String
        Dim strMonthlyVariableAllowance_filter As String
        Dim strPaymentDetailsFilter As String
        Dim strMonthlyDetailsFilter As String


        ' The connection check is repeated before every query below.
        TPFormMain.CheckDatabaseConnection()
        Cursor = Cursors.WaitCursor

        ' Leaves silently, with no message, for a read-only user without admin rights, when the
        ' financial year or month is not chosen, or when the attendance sheet has no filled rows.
        If (blnReadOnly = True And blnAdminLevel = False) Or (blnAdminLevel = False And blnReadOnly = True) _
            Or cboFinancialYear.Text = Constants.vbNullString Or cboMonth.Text = Constants.vbNullString Or sprAttaindenceReg.Sheets(0).NonEmptyRowCount = 0 Then
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' Licence gate, applied only to a consumer licence that is not the internet-banking type,
        ' is LIC_VER or LIC_MULTICO_VER, and whose chosen financial-year text sorts at or after
        ' LicenseFY as a string. Saving is refused when the period-end label falls after
        ' LicenseValidUpto; if LicenseValidUpto is not a date, the check passes.
        If blnLicenseConsumer = True And intLicenseType <> License_Type.IntenetBanking And (LicenseType = License_Type.LIC_VER _
        Or LicenseType = License_Type.LIC_MULTICO_VER) And Me.cboFinancialYear.Text >= LicenseFY Then
            If IsDate(LicenseValidUpto) = True Then
                If DateValue(lblPeriodTo.Text) > LicenseValidUpto Then
                    MsgBox("You can not process the salary for " & cboMonth.Text & " as your renewal due is on " & LicenseValidUpto.ToString("dd-MMM-yyyy"), MsgBoxStyle.Exclamation)
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If

        ' dsMonthlyTarget is a form-level DataSet that is emptied here and not refilled by this
        ' method.
        dsMonthlyTarget.Clear()

        ' Space(0) yields an empty string, so every filter starts blank.
        strMonthlyVariableDeduction_filter = Space(0)
        strMonthlyVariableAdvance_filter = Space(0)
        strMonthlyVariableAllowance_filter = Space(0)
        strPaymentDetailsFilter = Space(0)
        strMonthlyDetailsFilter = Space(0)

        ' Loads the saved register rows for this deductor and month. The deductor numbers are
        ' joined into the SQL text, while AY and month go in as parameters: AY is the first four
        ' characters of the financial-year text, and the month is upper-cased to match
        ' Upper(MonthName).
        TPFormMain.StrSql = "Select * From [Employee Attaindence Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                 & " And DeductorId=" & intDeductorId.ToString & " And AY=@AY" _
                 & " And Upper(MonthName)=@MonthName"
        TPFormMain.CheckDatabaseConnection()

        adAttendancedetails = New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
        adAttendancedetails.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        adAttendancedetails.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(cboMonth.Text))
        adAttendancedetails.Fill(dsAttendancedetails, "AttendanceDetails")
        dt = dsAttendancedetails.Tables("AttendanceDetails")
        ' Uses the same year and month keys, but this table names them FY and SalMonth and is
        ' filtered only by DeductorAssesseeNo, not DeductorId.
        TPFormMain.StrSql = "Select * From [Monthly Variable Deduction] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And FY=@FY And Upper(SalMonth)=@SalMonth"
        TPFormMain.CheckDatabaseConnection()

        adMonthlyVariableDeduction = New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
        adMonthlyVariableDeduction.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        adMonthlyVariableDeduction.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
        adMonthlyVariableDeduction.Fill(dsAttendancedetails, "Monthly Variable Deduction")
        dtMonthlyVariableDeduction = dsAttendancedetails.Tables("Monthly Variable Deduction")
        ' adMonthlyVariableAdvance reads, and at the end writes, the Monthly Variable Allowance
        ' table.
        TPFormMain.StrSql = "Select * From [Monthly Variable Allowance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                 & " And FY=@FY And Upper(SalMonth)=@SalMonth"
        TPFormMain.CheckDatabaseConnection()
        adMonthlyVariableAdvance = New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
        adMonthlyVariableAdvance.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        adMonthlyVariableAdvance.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
        adMonthlyVariableAdvance.Fill(dsAttendancedetails, "Monthly Variable Allowance")
        dtMonthlyVariableAllowance = dsAttendancedetails.Tables("Monthly Variable Allowance")

        ' Cleared first so rows from an earlier run do not stay in the form-level table.
        dtLastMonthSalary.Clear()
        ' When any allowance or deduction row has FBPCarryforward=1 and the month is not the first
        ' in the list, every earlier month of the year is loaded instead of the current one. For
        ' example, with SelectedIndex 3 the filter becomes MonthID <= 2. Otherwise only the
        ' selected month is read.
        If dtADDetails.Select("FBPCarryforward=1").Length > 0 And cboMonth.SelectedIndex > 0 Then
            TPFormMain.StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And FY=@FY And MonthID <=" & (cboMonth.SelectedIndex - 1).ToString
        Else
            TPFormMain.StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And FY=@FY And Upper(SalMonth)=@SalMonth"
        End If
        TPFormMain.CheckDatabaseConnection()

        Dim adMonthlyDetails As New SqlClient.SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
        adMonthlyDetails.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        adMonthlyDetails.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
        ' dt1 and dtLastMonthSalary both refer to this one table, which stays available to the
        ' form's other code; this method never passes it to Update.
        adMonthlyDetails.Fill(dsAttendancedetails, "PaymentDetails")
        dt1 = dsAttendancedetails.Tables("PaymentDetails")
        dtLastMonthSalary = dsAttendancedetails.Tables("PaymentDetails")

        Dim adCustomizeMgmt As New SqlClient.SqlDataAdapter
        Dim dsCustomizeMgmt As New DataSet
        Dim dtCustomizeMgmt As New DataTable

        ' The customised paid-leave table is keyed by DeductorID rather than the assessee number.
        ' It receives the full financial-year and month texts as typed, neither cut to four
        ' characters nor upper-cased as in the other queries.
        If blnPaidLeaveCustomizationLWCOALOD = True Then
            TPFormMain.StrSql = "Select * From [CustomizePaidLeaveManagement] Where DeductorID=" & intDeductorId.ToString & " And FY =@FY" _
                & " And SalMonth=@SalMonth"
            TPFormMain.CheckDatabaseConnection()
            adCustomizeMgmt = New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
            adCustomizeMgmt.SelectCommand.Parameters.AddWithValue("@FY", Me.cboFinancialYear.Text)
            adCustomizeMgmt.SelectCommand.Parameters.AddWithValue("@SalMonth", Me.cboMonth.Text)
            adCustomizeMgmt.Fill(dsCustomizeMgmt, "CustomizePaidLeaveManagement")
            dtCustomizeMgmt = dsCustomizeMgmt.Tables("CustomizePaidLeaveManagement")
        End If
        ' Stops before any row is changed or saved when no pay allowances or deductions are
        ' defined; the tables loaded above are simply dropped.
        If Trim(strCurrentPayAllowancesDeductions) = Constants.vbNullString Then Cursor = Cursors.Default : Exit Sub
        ' Overtime rates go into the form-level dsOvertimeRate. FY<=@FY with Order By
        ' EmployeeID,FY DESC puts first, for each employee, the rate from the latest year that is
        ' not after the chosen one.
        If blnShowOvertimeColumn = True Then
            adOvertimeRate = Nothing
            dsOvertimeRate.Clear()
            TPFormMain.StrSql = "Select RateperHr,HolidayRate,WeekdayOffRate,HolidayWeekDayOnSameDayRate,EmployeeID From" _
                & " [Employee Overtime Details] Where" _
                & " DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY<=@FY" _
                & " And Upper(OvertimeMonth)=@OvertimeMonth Order By EmployeeID,FY DESC"
            TPFormMain.CheckDatabaseConnection()
            adOvertimeRate = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
            adOvertimeRate.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4))
            adOvertimeRate.SelectCommand.Parameters.AddWithValue("@OvertimeMonth", UCase(Me.cboMonth.Text))
            adOvertimeRate.Fill(dsOvertimeRate, "OTRATE")
        End If

        For I = 0 To Me.sprAttaindenceReg.Sheets(0).NonEmptyRowCount - 1
            strImArr = Split(Me.sprpaymentSummary_Sheet1.Cells(I, 1).Tag, ",")

            ' When the feature whose ID matches EncryptString("2") is present and
            ' FormulaDefinitionParameter is 1, 2 or 3, the branch key is replaced by the
            ' employee's Class, Group or Designation from dsEmployee, with DBNull becoming an
            ' empty string. Other parameter values, and employees missing from dsEmployee, keep
            ' the Tag value.
            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 And FormulaDefinitionParameter > 0 Then
                If dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString).Length > 0 Then
                    Select Case FormulaDefinitionParameter
                        Case 1
                            strImArr(2) = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Class")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Class"))
                        Case 2
                            strImArr(2) = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Group")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Group"))
                        Case 3
                            strImArr(2) = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Designation")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Designation"))
                    End Select
                End If
            End If
            ' Attendance and leave data are saved only for rows that have a positive present-day
            ' or week-day count and an unlocked column 6 cell. The variable deduction and
            ' allowance blocks after this If run for every row regardless.
            If (Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttPresentdayColumn).Value) > 0 Or Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttWeekDayColumn).Value) > 0) And Not sprAttaindenceReg.Sheets(0).Cells(I, 6).Locked Then
                ' BranchName defaults to the upper-cased state from the organisation index form.
                ' It is replaced by the second column of the first BranchList row whose BranchName
                ' equals the branch key, with single quotes doubled so the key can sit inside the
                ' Select expression.
                BranchName = UCase(frmOrganisationIndex.cboState.Text)
                If BranchList.Tables.Count > 0 Then
                    If BranchList.Tables(0).Rows.Count > 0 Then
                        If BranchList.Tables(0).Select("BranchName='" + Replace(CStr(strImArr(2)), "'", "''") + "'").Length > 0 Then
                            BranchName = BranchList.Tables(0).Select("BranchName='" + Replace(CStr(strImArr(2)), "'", "''") + "'")(0).ItemArray(1)
                        End If
                    End If
                End If
                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 And FormulaDefinitionParameter > 0 _
                    And dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString).Length > 0 Then
                    Select Case FormulaDefinitionParameter
                        Case 1
                            strImArr(2) = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Class")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Class"))
                        Case 2
                            strImArr(2) = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Group")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Group"))
                        Case 3
                            strImArr(2) = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Designation")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Text.ToString)(0)("Designation"))
                    End Select
                End If

                ' A blank paid-leave cell means leave has not been worked out yet. Present days
                ' (column 5) become working days (column 4) minus the current-month payable value,
                ' and unpaid leaves (column 7) become working days minus present days and week
                ' days (column 8). For example, 30 working days and 6 payable give 24 present
                ' days, and with 4 week days unpaid leave is 30 - (24 + 4) = 2.
                If Trim(sprAttaindenceReg.Sheets(0).Cells(I, Me.intPaidLeaveColumn).Text) = "" Then
                    ' Element 7 of the comma-separated text in column 3 selects the pay basis. The
                    ' text needs at least eight parts, or the indexing fails and control goes to
                    ' L3.
                    strTemp = Split(sprAttaindenceReg.Sheets(0).Cells(I, 3).Text, ",")
                    sprAttaindenceReg.Sheets(0).Cells(I, 5).Text = Val(sprAttaindenceReg.Sheets(0).Cells(I, 4).Value) - Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttltaCurrentMonthPayableColumn).Value)
                    sprAttaindenceReg.Sheets(0).Cells(I, 7).Text = Val(sprAttaindenceReg.Sheets(0).Cells(I, 4).Value) - (Val(sprAttaindenceReg.Sheets(0).Cells(I, 5).Value) + Val(sprAttaindenceReg.Sheets(0).Cells(I, 8).Value))
                    ' For daily wages, the paid-leave cell takes unpaid leave plus week days, so
                    ' the example above gives 2 + 4 = 6. If that sum exceeds the working days,
                    ' paid leave, unpaid leave and week days are all reset to 0. Other pay bases
                    ' copy the unpaid count into the paid-leave cell.
                    If UCase(strTemp(7)) = "ON DAILYWAGES" Then
                        sprAttaindenceReg.Sheets(0).Cells(I, Me.intPaidLeaveColumn).Text = Val(sprAttaindenceReg.Sheets(0).Cells(I, 7).Text) + Val(sprAttaindenceReg.Sheets(0).Cells(I, 8).Text)
                        If Val(sprAttaindenceReg.Sheets(0).Cells(I, Me.intPaidLeaveColumn).Text) > Val(sprAttaindenceReg.Sheets(0).Cells(I, 4).Text) Then
                            sprAttaindenceReg.Sheets(0).Cells(I, Me.intPaidLeaveColumn).Text = 0
                            sprAttaindenceReg.Sheets(0).Cells(I, 7).Text = 0
                            sprAttaindenceReg.Sheets(0).Cells(I, 8).Text = 0
                        End If
                    Else
                        sprAttaindenceReg.Sheets(0).Cells(I, Me.intPaidLeaveColumn).Text = Val(sprAttaindenceReg.Sheets(0).Cells(I, 7).Text)
                    End If
                End If

                K = Me.sprAttaindenceReg_Sheet1.ColumnCount - 13

                If intAttLeaveEncashmentColumn <= 0 Then
                    K = Me.sprAttaindenceReg_Sheet1.ColumnCount - 13
                Else
                    K = Me.sprAttaindenceReg_Sheet1.ColumnCount - (Me.sprAttaindenceReg_Sheet1.ColumnCount - 13)
                End If

                ' Upserts one compensatory-off row per employee into the customised paid-leave
                ' table. The filter uses EmployeeId alone because that table was loaded for this
                ' deductor, year and month only. An existing row is edited in place, and a new one
                ' is added only after its fields are set.
                If blnPaidLeaveCustomizationLWCOALOD = True Then
                    strMonthlyDetailsFilter = "EmployeeId=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Value.ToString
                    If dtCustomizeMgmt.Select(strMonthlyDetailsFilter).Length = 0 Then
                        dr = dtCustomizeMgmt.NewRow()
                    Else
                        dr = dtCustomizeMgmt.Select(strMonthlyDetailsFilter)(0)
                    End If
                    dr("DeductorID") = intDeductorId
                    dr("EmployeeID") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 0).Value)
                    dr("SalMonth") = cboMonth.Text
                    dr("FY") = Me.cboFinancialYear.Text
                    dr("PaidLeave") = "CO"
                    dr("LeaveEarn") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intCompOffColumn).Value)
                    If dtCustomizeMgmt.Select(strMonthlyDetailsFilter).Length = 0 Then
                        dtCustomizeMgmt.Rows.Add(dr)
                    End If
                End If
                ' Builds the key of the employee's attendance row in dt, with AY and month as
                ' quoted literals and the month text used as typed. DataTable.Select compares
                ' strings without regard to case unless CaseSensitive is set, so it still matches
                ' rows loaded through the upper-cased query.
                strMonthlyDetailsFilter = "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeId=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Value.ToString _
                        & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName='" & cboMonth.Text & "'"
                ' When no saved row exists, a new DataRow is filled from the grid and added.
                If dt.Select(strMonthlyDetailsFilter).Length = 0 Then
                    dr = dt.NewRow()
                    dr("DeductorAssesseeNo") = intDeductorAssesseeNo
                    dr("DeductorId") = intDeductorId
                    ' EmployeeId and EmpName come from the payment summary sheet, rounded in the
                    ' case of the ID; every other field comes from the attendance sheet.
                    dr("EmployeeId") = Math.Round(sprpaymentSummary_Sheet1.Cells(I, 0).Value)
                    dr("EmpName") = sprpaymentSummary_Sheet1.Cells(I, 1).Text
                    dr("ClassName") = sprAttaindenceReg.Sheets(0).Cells(I, 2).Text
                    dr("AY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    dr("MonthName") = cboMonth.Text
                    ' Column map: 4 is working days, 5 present days, 7 unpaid leave, the
                    ' paid-leave column total leave, 6 shifts and 8 week days. The field names
                    ' must be spelled exactly as the table's columns.
                    dr("WorhinkDays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 4).Text)
                    dr("PresentDays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 5).Text)
                    dr("Unpaidleaves") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 7).Text)
                    dr("TotalLeaves") = Val(sprAttaindenceReg.Sheets(0).Cells(I, Me.intPaidLeaveColumn).Text)
                    dr("NoOfShift") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 6).Text)
                    dr("NoOfWeekDays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 8).Text)
                    dr("OvertimrHrs") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intOvertimeHrsColumn).Text)
                    dr("HolidayOTHr") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intOTHRSColumnForHoliday).Text)
                    dr("WeekdayOffOTHr") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intOTHRSColumnForWeekDayoff).Text)
                    dr("WeekDayCumHolidayOTHr") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intOTHRSColumnForWeekDayCumHoliday).Text)
                    dr("Commission") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intSpecialCommission).Text)
                    dr("SpecialDeduction") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intSpecialDeduction).Text)
                    ' Leave-balance columns, from intPaidLeavesbalanceColumn up to just before the
                    ' paid-leave column, are stored under the DataTable column named by their
                    ' second header row. Each header text must therefore match a column of the
                    ' register table, or the assignment raises an error.
                    For J = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        dr(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text) = Val(sprAttaindenceReg.Sheets(0).Cells(I, J).Text)
                    Next
                    dr("ExtraWorkingDays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttExtraWorkingDays).Text)
                    dr("LayOff") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttLayOff).Text)
                    dr("PaidHolidays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttPaidHoliday).Text)
                    ' PaidLayOff is read from the column right after the lay-off column.
                    dr("PaidLayOff") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttLayOff + 1).Value)
                    ' Encashment applies only when its column exists and the cell is True. In that
                    ' case EncashFlag is set to 1, and each column after it up to the last is
                    ' stored as "Encash" plus its header text. When the cell is not True, neither
                    ' EncashFlag nor the Encash fields are written.
                    If intAttLeaveEncashmentColumn > 0 Then
                        If sprAttaindenceReg.Sheets(0).Cells(I, intAttLeaveEncashmentColumn).Value = True Then
                            Dim strTemp4 As String
                            dr("EncashFlag") = 1
                            For J = intAttLeaveEncashmentColumn + 1 To Me.sprAttaindenceReg.Sheets(0).ColumnCount - 1
                                strTemp4 = "Encash" & Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text
                                dr(strTemp4) = Val(Me.sprAttaindenceReg.Sheets(0).Cells(I, J).Text)
                            Next
                        End If
                    End If
                    dt.Rows.Add(dr)
                Else
                    dt.Select(strMonthlyDetailsFilter)(0)("EmpName") = sprpaymentSummary_Sheet1.Cells(I, 1).Text
                    dt.Select(strMonthlyDetailsFilter)(0)("ClassName") = sprAttaindenceReg.Sheets(0).Cells(I, 2).Text
                    dt.Select(strMonthlyDetailsFilter)(0)("WorhinkDays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 4).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("PresentDays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 5).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("Unpaidleaves") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 7).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("TotalLeaves") = Val(sprAttaindenceReg.Sheets(0).Cells(I, Me.intPaidLeaveColumn).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("NoOfShift") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 6).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("NoOfWeekDays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 8).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("OvertimrHrs") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intOvertimeHrsColumn).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("HolidayOTHr") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intOTHRSColumnForHoliday).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("WeekdayOffOTHr") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intOTHRSColumnForWeekDayoff).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("WeekDayCumHolidayOTHr") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intOTHRSColumnForWeekDayCumHoliday).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("Commission") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intSpecialCommission).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("SpecialDeduction") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intSpecialDeduction).Text)
                    For J = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        dt.Select(strMonthlyDetailsFilter)(0)(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text) = Val(sprAttaindenceReg.Sheets(0).Cells(I, J).Text)
                    Next
                    dt.Select(strMonthlyDetailsFilter)(0)("ExtraWorkingDays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttExtraWorkingDays).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("LayOff") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttLayOff).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("PaidHolidays") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttPaidHoliday).Text)
                    dt.Select(strMonthlyDetailsFilter)(0)("PaidLayOff") = Val(sprAttaindenceReg.Sheets(0).Cells(I, intAttLayOff + 1).Value)
                    If intAttLeaveEncashmentColumn > 0 Then
                        If sprAttaindenceReg.Sheets(0).Cells(I, intAttLeaveEncashmentColumn).Value = True Then
                            Dim strTemp4 As String
                            dt.Select(strMonthlyDetailsFilter)(0)("EncashFlag") = 1
                            For J = intAttLeaveEncashmentColumn + 1 To Me.sprAttaindenceReg.Sheets(0).ColumnCount - 1
                                strTemp4 = "Encash" & Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text
                                dt.Select(strMonthlyDetailsFilter)(0)(strTemp4) = Val(Me.sprAttaindenceReg.Sheets(0).Cells(I, J).Text)
                            Next
                        End If
                    End If
                End If
            End If
            ' Variable deductions occupy the columns from intVariableDeductionColumnStart up to
            ' just before the arrears column. Each employee gets one row per column, keyed by the
            ' column index J, with the header text stored as AllowanceName, so moving a column
            ' changes which saved row a cell maps to.
            If intVariableDeductionColumnStart > 0 Then
                For J = intVariableDeductionColumnStart To intAttArearsColumn - 1
                    strMonthlyVariableDeduction_filter = "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeId=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Value.ToString _
                                & " And FY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And SalMonth='" & cboMonth.Text & "'" & " And VariableDeductionColumn =" & J.ToString
                    If dtMonthlyVariableDeduction.Select(strMonthlyVariableDeduction_filter).Length = 0 Then
                        dr = dtMonthlyVariableDeduction.NewRow()
                        dr("DeductorAssesseeNo") = intDeductorAssesseeNo
                        dr("EmployeeID") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 0).Value)
                        dr("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        dr("SalMonth") = cboMonth.Text
                        dr("VariableDeductionColumn") = J
                        dr("VariableDeductionAmount") = Val(sprAttaindenceReg.Sheets(0).Cells(I, J).Value)
                        dr("AllowanceName") = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text
                        dtMonthlyVariableDeduction.Rows.Add(dr)
                    Else
                        ' Updating an existing row rewrites its key fields with the same values
                        ' and refreshes the amount and name.
                        dtMonthlyVariableDeduction.Select(strMonthlyVariableDeduction_filter)(0)("DeductorAssesseeNo") = intDeductorAssesseeNo
                        dtMonthlyVariableDeduction.Select(strMonthlyVariableDeduction_filter)(0)("EmployeeID") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 0).Value)
                        dtMonthlyVariableDeduction.Select(strMonthlyVariableDeduction_filter)(0)("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        dtMonthlyVariableDeduction.Select(strMonthlyVariableDeduction_filter)(0)("SalMonth") = cboMonth.Text
                        dtMonthlyVariableDeduction.Select(strMonthlyVariableDeduction_filter)(0)("VariableDeductionColumn") = J
                        dtMonthlyVariableDeduction.Select(strMonthlyVariableDeduction_filter)(0)("VariableDeductionAmount") = Val(sprAttaindenceReg.Sheets(0).Cells(I, J).Value)
                        dtMonthlyVariableDeduction.Select(strMonthlyVariableDeduction_filter)(0)("AllowanceName") = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text
                    End If
                Next
            End If
            ' Variable allowances end just before the deduction columns when those exist.
            ' intAttArearsColumn - (intAttArearsColumn - intVariableDeductionColumnStart) - 1
            ' reduces to intVariableDeductionColumnStart - 1, so with arrears at 40 and deductions
            ' starting at 35, the last allowance column is 34. Without deductions, allowances run
            ' up to the column before arrears.
            If intAttVariableAllowanceColumnStart > 0 Then
                Dim intLastVariableColumn As Int16
                If intVariableDeductionColumnStart > 0 Then
                    intLastVariableColumn = intAttArearsColumn - (intAttArearsColumn - intVariableDeductionColumnStart) - 1
                Else
                    intLastVariableColumn = intAttArearsColumn - 1
                End If

                For J = intAttVariableAllowanceColumnStart To intLastVariableColumn
                    strMonthlyVariableAllowance_filter = "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeId=" & sprAttaindenceReg.Sheets(0).Cells(I, 0).Value.ToString _
                                & " And FY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And SalMonth='" & cboMonth.Text & "'" & " And VariableAllowanceColumn =" & J.ToString
                    If dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter).Length = 0 Then
                        dr = dtMonthlyVariableAllowance.NewRow()
                        dr("DeductorAssesseeNo") = intDeductorAssesseeNo
                        dr("EmployeeID") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 0).Value)
                        dr("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        dr("SalMonth") = cboMonth.Text
                        dr("VariableAllowanceColumn") = J
                        dr("VariableAllowance") = Val(sprAttaindenceReg.Sheets(0).Cells(I, J).Value)
                        ' When the feature matching EncryptString(24) is present, the header
                        ' "Production Allowance (Efficiency)" is stored under the shorter name
                        ' "Production Allowance"; every other header is stored as shown.
                        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(24) & "'").Length > 0 Then
                            If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text = "Production Allowance (Efficiency)" Then
                                dr("AllowanceName") = "Production Allowance"
                            Else
                                dr("AllowanceName") = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text
                            End If
                        Else
                            dr("AllowanceName") = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text
                        End If

                        dtMonthlyVariableAllowance.Rows.Add(dr)
                    Else
                        dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter)(0)("DeductorAssesseeNo") = intDeductorAssesseeNo
                        dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter)(0)("EmployeeID") = Val(sprAttaindenceReg.Sheets(0).Cells(I, 0).Value)
                        dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter)(0)("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter)(0)("SalMonth") = cboMonth.Text
                        dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter)(0)("VariableAllowanceColumn") = J
                        dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter)(0)("VariableAllowance") = Val(sprAttaindenceReg.Sheets(0).Cells(I, J).Value)
                        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(24) & "'").Length > 0 Then
                            If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text = "Production Allowance (Efficiency)" Then
                                dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter)(0)("AllowanceName") = "Production Allowance"
                            Else
                                dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter)(0)("AllowanceName") = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text
                            End If
                        Else
                            dtMonthlyVariableAllowance.Select(strMonthlyVariableAllowance_filter)(0)("AllowanceName") = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, J).Text
                        End If
                    End If
                Next
            End If
        Next

        ' SqlCommandBuilder derives INSERT and UPDATE commands from each adapter's select text,
        ' which needs the selected table to expose a primary key or unique column. Each Update
        ' commits separately in this order, so if a later one fails, the earlier tables stay
        ' written and control goes to L3.
        sqlBuilder = New SqlCommandBuilder(adAttendancedetails)
        adAttendancedetails.Update(dsAttendancedetails, "AttendanceDetails")

        sqlBuilder = New SqlCommandBuilder(adMonthlyVariableDeduction)
        adMonthlyVariableDeduction.Update(dsAttendancedetails, "Monthly Variable Deduction")

        sqlBuilder = New SqlCommandBuilder(adMonthlyVariableAdvance)
        adMonthlyVariableAdvance.Update(dsAttendancedetails, "Monthly Variable Allowance")

        ' The customised paid-leave table was filled into its own DataSet, so it is updated by
        ' DataTable rather than by table name.
        If blnPaidLeaveCustomizationLWCOALOD = True Then
            Dim sqlBuild As New SqlCommandBuilder(adCustomizeMgmt)
            sqlBuild.DataAdapter.Update(dtCustomizeMgmt)
        End If
        MsgBox("Attendance Details Saved Successfully", MsgBoxStyle.Information)
' Cleanup shared by the success path and by Resume L2 from the handler: it clears the shared SQL
' string and command and closes the shared reader.
L2:     'Successful Completion
        TPFormMain.StrSql = Nothing
        TPFormMain.sqlCmdTPForms = Nothing
        TPFormMain.sqlReaderTPForms.Close()
        Cursor = Cursors.Default
        Exit Sub
' Handler: logs the error text under this form and method name, restores the cursor and shows the
' current intRow value, then resumes at L2, so the exception never reaches the caller.
L3:
        LogError(Err.Description, "frmDeductorWiseEmployeePayStructure - SaveAttendanceDetails", True)
        Me.Cursor = Cursors.Default
        MsgBox(intRow.ToString)
        Resume L2
    End Sub
End Class
