' Handles the payment summary spreadsheet of the deductor-wise salary form. The grid's event
' handlers keep the Payment Made tick consistent with the payment mode and raise the shared flags
' blnSalarySheetChanged and blnModifySalarySheet. ModifyDetails takes one grid row and writes it
' into the month's Monthly Salary Details and Employee TDS Details tables through data adapters,
' then rebuilds the totals row. The handlers and ModifyDetails locate cells through form-level
' column indexes such as intPaymentModeColumn, intGrossSalaryColumn and intPFColumn. ModifyDetails
' also reads the shared dtADDetails, dblRentPaid and strAdjustMonth. The print menu prints
' whichever grid has focus, with a formatted header.
#Region "Imports directives"
Imports System.Data.SqlClient

#End Region

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region "Module level variables Declaration"

#End Region

#Region "Payment Summary Tab Events"

    ''' <summary>
    ''' A click in the Payment Made column on a row whose mode is "On Hold" is undone by clearing
    ''' the tick, so such a row never stays ticked. Any click in that column marks the sheet as
    ''' changed.
    ''' </summary>
    Private Sub sprpaymentSummary_ButtonClicked(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprpaymentSummary.ButtonClicked
        ' With Resume Next, an error in any statement is skipped and the handler carries on, so a
        ' bad row or column index never reaches the user.
        On Error Resume Next

        If e.Column = intPaymentMadeColumn Then
            If sprpaymentSummary_Sheet1.Cells(e.Row, intPaymentModeColumn).Text = "On Hold" Then
                sprpaymentSummary_Sheet1.Cells(e.Row, intPaymentMadeColumn).Value = False
            End If
            blnSalarySheetChanged = True
        End If
    End Sub

    Private Sub sprpaymentSummary_ComboCloseUp(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprpaymentSummary.ComboCloseUp
        On Error Resume Next
        ' Closing the payment mode combo marks the sheet changed only on a row that is not ticked
        ' as paid. An empty tick cell compares as not True, so it takes the Else branch.
        If e.Column = intPaymentModeColumn Then
            If sprpaymentSummary_Sheet1.Cells(e.Row, intPaymentMadeColumn).Value = True Then
            Else
                blnSalarySheetChanged = True
            End If
        End If
    End Sub

    Private Sub sprpaymentSummary_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprpaymentSummary.EditChange
        On Error Resume Next

        ' Editing the date, the mode or the instrument detail always marks the sheet changed.
        If (e.Column = intPaymentDateColumn) Or (e.Column = intPaymentModeColumn) Or (e.Column = intInstrumentDetailColumn) Then
            blnSalarySheetChanged = True

            ' A row keeps its tick and instrument detail only while it is ticked and its mode is
            ' not "On Hold". In every other case the tick is cleared and the instrument text is
            ' wiped, so instrument details exist only on paid rows.
            If sprpaymentSummary_Sheet1.Cells(e.Row, intPaymentMadeColumn).Value = True And sprpaymentSummary_Sheet1.Cells(e.Row, intPaymentModeColumn).Text <> "On Hold" Then
                blnSalarySheetChanged = True
            Else
                sprpaymentSummary_Sheet1.Cells(e.Row, intPaymentMadeColumn).Value = False
                sprpaymentSummary_Sheet1.Cells(e.Row, intInstrumentDetailColumn).ResetText()
            End If
        End If

        ' Columns from 6 up to the payment mode column hold the salary, deduction and computed
        ' amounts. An edit there raises the separate blnModifySalarySheet flag instead of the
        ' payment flag.
        If e.Column >= 6 And e.Column < intPaymentModeColumn Then
            blnModifySalarySheet = True
        End If
    End Sub

    Private Sub sprpaymentSummary_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprpaymentSummary.KeyDown
        On Error Resume Next
        Dim intCurrentRow As Integer
        Dim intCurrentColumn As Integer

        ' Ctrl+F opens the shared spreadsheet search on this grid.
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                TPFormMain.SearchInSpreadSheet(sprpaymentSummary, Keys.F)
            End If
        End If
        ' The N key sends Keys.N to the same search routine. This check sits outside the Control
        ' check.
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprpaymentSummary, Keys.N)
        End If
        intCurrentRow = sprpaymentSummary_Sheet1.ActiveRowIndex
        intCurrentColumn = sprpaymentSummary_Sheet1.ActiveColumnIndex
        ' Enter moves one column to the right. On the last column it wraps to column 3 of the next
        ' row, skipping the first three columns. For example, Enter at the last column of row 4
        ' lands on row 5, column 3.
        If e.KeyCode = Keys.Enter Then
            If intCurrentColumn = sprpaymentSummary_Sheet1.ColumnCount - 1 Then
                sprpaymentSummary_Sheet1.SetActiveCell(intCurrentRow + 1, 3)
            Else
                sprpaymentSummary_Sheet1.SetActiveCell(intCurrentRow, intCurrentColumn + 1)
            End If
        End If
    End Sub

    Private Sub sprpaymentSummary_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles sprpaymentSummary.KeyPress
        ' While the first sheet is active, every typed character is replaced with the null
        ' character, so keystrokes there produce no text.
        If sprpaymentSummary.ActiveSheetIndex = 0 Then
            e.KeyChar = ChrW(0)
        End If

    End Sub

    ''' <summary>
    ''' Saves grid row intCurrentRow into both tables. It loads the month's rows, finds or adds this
    ''' employee's row in each table, copies the cell values in, pushes both tables to the database,
    ''' and then recomputes the totals row.
    ''' </summary>
    Private Sub ModifyDetails(ByVal intCurrentRow As Integer)

        ' On any error the message is logged and the routine leaves through PROC_EXIT. If the
        ' first Update has already run, the salary row stays saved even when the TDS save then
        ' fails.
        On Error GoTo PROC_ERR
        Dim dtAdvance As New SqlClient.SqlDataAdapter
        Dim dtEarnings As New SqlClient.SqlDataAdapter
        Dim dtDeductions As New SqlClient.SqlDataAdapter
        Dim dsEmpPayments As New DataSet
        Dim dtPayDetails As New DataTable
        Dim dtPay As New DataTable
        Dim dtTDS As New DataTable
        Dim drPay As DataRow
        Dim cmdTbls As New SqlClient.SqlCommandBuilder
        Dim strSearchCriteria As String
        Dim i As Integer
        Dim j As Integer
        Dim intCol As Integer
        Dim intLastCount As Integer

        Call TPFormMain.CheckDatabaseConnection()

        ' When any head carries forward FBP and a month after the first is chosen, the rows for
        ' the selected month and all earlier months are loaded instead of just the selected month.
        If dtADDetails.Select("FBPCarryforward=1").Length > 0 And cboMonth.SelectedIndex > 0 Then
            ' The @SalMonth parameter is still added in this branch but is not used by the query.
            ' Rows from earlier months are loaded, but the search below matches only the selected
            ' month's row, so earlier months are read and left unchanged.
            TPFormMain.StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY=@FY And MonthID <=" & cboMonth.SelectedIndex.ToString() & ""
        Else
            TPFormMain.StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(SalMonth)=@SalMonth"
        End If

        dtPay.Clear()
        dtAdvance = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        ' FY is only the first four characters of the financial-year combo text, both here and in
        ' every filter and new row below.
        dtAdvance.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        ' Both sides of the month comparison are upper-cased, so the stored month's casing does
        ' not matter to the query.
        dtAdvance.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
        dtAdvance.Fill(dsEmpPayments, "PaymentDetails")
        dtPay = dsEmpPayments.Tables("PaymentDetails")

        dtTDS.Clear()

        TPFormMain.StrSql = "Select * From [Employee TDS Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(MonthName)=@MonthName"
        Call TPFormMain.CheckDatabaseConnection()
        dtEarnings = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        dtEarnings.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        dtEarnings.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(cboMonth.Text))
        dtEarnings.Fill(dsEmpPayments, "TDSDetails")
        dtTDS = dsEmpPayments.Tables("TDSDetails")

        ' This is a DataTable.Select filter, not SQL. EmployeeID is unquoted because column 0 of
        ' the grid row holds a numeric ID. SalMonth is compared with the combo text as shown.
        strSearchCriteria = "DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intCurrentRow, 0).Text.ToString & " And FY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And SalMonth='" & cboMonth.Text & "'"

        ' With no match, a new row is built from the grid. Val turns blank or non-numeric cell
        ' text into 0, so empty amounts are stored as zero.
        If dtPay.Select(strSearchCriteria).Length = 0 Then
            drPay = dtPay.NewRow()
            drPay("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
            drPay("EmployeeID") = sprpaymentSummary_Sheet1.Cells(intCurrentRow, 0).Text
            drPay("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            drPay("SalMonth") = cboMonth.Text
            drPay("PaymentMode") = sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPaymentModeColumn).Text
            drPay("PaymentDate") = sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPaymentDateColumn).Text
            drPay("MonthID") = cboMonth.SelectedIndex
            drPay("PF") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPFColumn).Text)
            drPay("NetSalary") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intNetsalaryColumn).Text)
            drPay("TAX") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intTaxColumn).Text)
            drPay("GrossSalary") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intGrossSalaryColumn).Text)
            drPay("ESIC") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intESICColumn).Text)
            ' Columns 2, 3 and 4 are fixed positions for working days, actual working days and
            ' shifts. They are not looked up through index variables.
            drPay("WorkingDays") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, 2).Text)

            drPay("Advance") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intAdvanceColumn).Text)
            drPay("Surcharge") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSurchargeColumn).Text)
            drPay("TDS") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intTDSColumn).Text)
            drPay("HousingLoanInterest") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intHousingLoanInterest).Text)
            drPay("VPF") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intVPFColumn).Text)
            drPay("SalaryPayable") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSalaryPayable).Text)
            drPay("PT") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPTColumn).Text)
            drPay("LoanInstallment") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intLoanColumn).Text)
            drPay("NoofShift") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, 4).Text)

            drPay("ActualWorkingDays") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, 3).Text)
            drPay("HousingLoanPrinciple") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intHousingLoanPrinciple).Text)
            drPay("SalaryAfterDeduction") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSalaryAfterDeduction).Text)
            drPay("EduCess") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intEducationCessColumn).Text)
            ' Wages comes from the Tag of the PF cell, not from its displayed text.
            drPay("Wages") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPFColumn).Tag)

            ' Optional columns are written only when their feature flag is on. Otherwise the new
            ' row keeps the column's default.
            If TPFormMain.SpecialCommissionApplicable = True Then
                drPay("SpecialCommission") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intCommissionPayableColumn).Text)
            End If

            If TPFormMain.SpecialDeductionApplicable = True Then
                drPay("AdditionalFixDeduction") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSpecialDeductionPayable).Text)
            End If

            If TPFormMain.blnShowOvertimeColumn = True Then
                drPay("Overtime") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intOvertimeColumn).Text)
            End If

            ' Each grid column from 6 to just before gross salary is stored in the table column
            ' named by header row 1. A header with no matching table column throws and aborts the
            ' save. For heads flagged FBPApplicable in dtADDetails, the same-named column in the
            ' attendance register is found, and its value goes into "<head> FBP". For example,
            ' head Conveyance is stored in the Conveyance FBP column.
            For i = 6 To intGrossSalaryColumn - 1 'Else condition for added salary details
                drPay(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text) = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, i).Text)
                If dtADDetails.Select("SalaryDetails='" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text & "' And FBPApplicable=1").Length > 0 Then
                    sprAttaindenceReg.SearchHeaders(0, sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text, False, intLastCount, intCol)
                    ' SearchHeaders returns -1 when the attendance register has no such header. In
                    ' that case the FBP value is skipped rather than written.
                    If intCol <> -1 Then
                        drPay(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text & " FBP") = Val(sprAttaindenceReg_Sheet1.Cells(intCurrentRow, intCol).Text)
                    End If
                End If

            Next
            ' The deduction heads sit between the gross salary and PF columns and map to table
            ' columns by header text in the same way.
            For i = intGrossSalaryColumn + 1 To intPFColumn - 1 'Else condition for deduction details
                drPay(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text) = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, i).Text)
            Next

            drPay("RentPaid") = dblRentPaid
            drPay("AdvanceMonth") = strAdjustMonth
            drPay("LoanInstallmentMonth") = strAdjustMonth
            ' Paid holidays and lay-off are read from the fourth- and third-last attendance
            ' columns at the same row index. Both grids must therefore list employees in the same
            ' row order.
            drPay("PaidHolidays") = Val(sprAttaindenceReg_Sheet1.Cells(intCurrentRow, sprAttaindenceReg_Sheet1.ColumnCount - 4).Text)
            drPay("LayOff") = Val(sprAttaindenceReg_Sheet1.Cells(intCurrentRow, sprAttaindenceReg_Sheet1.ColumnCount - 3).Text)
            ' The encashed leave count sits in the column just before the leave encashment amount.
            drPay("EncashedLeave") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intLeaveEncashmentColumn - 1).Text)
            drPay("LeaveEncashment") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intLeaveEncashmentColumn).Text)
            dtPay.Rows.Add(drPay)
        Else
            ' Update branch: every assignment reruns the same filter and writes to its first
            ' match. The key fields DeductorAssesseeNo, EmployeeID, FY and SalMonth are left as
            ' they are.
            dtPay.Select(strSearchCriteria)(0)("PaymentMode") = sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPaymentModeColumn).Text
            dtPay.Select(strSearchCriteria)(0)("PaymentDate") = sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPaymentDateColumn).Text
            ' MonthID is rewritten from the current month selection, so it always follows the
            ' combo's index.
            dtPay.Select(strSearchCriteria)(0)("MonthID") = cboMonth.SelectedIndex
            dtPay.Select(strSearchCriteria)(0)("PF") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPFColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("NetSalary") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intNetsalaryColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("TAX") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intTaxColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("GrossSalary") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intGrossSalaryColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("ESIC") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intESICColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("WorkingDays") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, 2).Text)

            dtPay.Select(strSearchCriteria)(0)("Advance") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intAdvanceColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("Surcharge") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSurchargeColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("TDS") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intTDSColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("HousingLoanInterest") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intHousingLoanInterest).Text)
            dtPay.Select(strSearchCriteria)(0)("VPF") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intVPFColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("SalaryPayable") = sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSalaryPayable).Text
            dtPay.Select(strSearchCriteria)(0)("PT") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPTColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("LoanInstallment") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intLoanColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("NoofShift") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, 4).Text)

            dtPay.Select(strSearchCriteria)(0)("ActualWorkingDays") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, 3).Text)
            dtPay.Select(strSearchCriteria)(0)("HousingLoanPrinciple") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intHousingLoanPrinciple).Text)
            dtPay.Select(strSearchCriteria)(0)("SalaryAfterDeduction") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSalaryAfterDeduction).Text)
            dtPay.Select(strSearchCriteria)(0)("EduCess") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intEducationCessColumn).Text)
            dtPay.Select(strSearchCriteria)(0)("Wages") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPFColumn).Tag)

            If TPFormMain.SpecialCommissionApplicable = True Then
                dtPay.Select(strSearchCriteria)(0)("SpecialCommission") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intCommissionPayableColumn).Text)
            End If

            If TPFormMain.SpecialDeductionApplicable = True Then
                dtPay.Select(strSearchCriteria)(0)("AdditionalFixDeduction") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSpecialDeductionPayable).Text)
            End If

            If TPFormMain.blnShowOvertimeColumn = True Then
                dtPay.Select(strSearchCriteria)(0)("Overtime") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intOvertimeColumn).Text)
            End If

            For i = 6 To intGrossSalaryColumn - 1 'Else condition for added salary details
                dtPay.Select(strSearchCriteria)(0)(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text) = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, i).Text)
                If dtADDetails.Select("SalaryDetails='" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text & "' And FBPApplicable=1").Length > 0 Then
                    sprAttaindenceReg.SearchHeaders(0, sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text, False, intLastCount, intCol)
                    If intCol <> -1 Then
                        dtPay.Select(strSearchCriteria)(0)(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text & " FBP") = Val(sprAttaindenceReg_Sheet1.Cells(intCurrentRow, intCol).Text)
                    End If
                End If
            Next
            For i = intGrossSalaryColumn + 1 To intPFColumn - 1 'Else condition for deduction details
                dtPay.Select(strSearchCriteria)(0)(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i).Text) = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, i).Text)
            Next

            dtPay.Select(strSearchCriteria)(0)("RentPaid") = dblRentPaid
            dtPay.Select(strSearchCriteria)(0)("AdvanceMonth") = strAdjustMonth
            dtPay.Select(strSearchCriteria)(0)("LoanInstallmentMonth") = strAdjustMonth
            dtPay.Select(strSearchCriteria)(0)("PaidHolidays") = Val(sprAttaindenceReg_Sheet1.Cells(intCurrentRow, sprAttaindenceReg_Sheet1.ColumnCount - 4).Text)
            dtPay.Select(strSearchCriteria)(0)("LayOff") = Val(sprAttaindenceReg_Sheet1.Cells(intCurrentRow, sprAttaindenceReg_Sheet1.ColumnCount - 3).Text)
            dtPay.Select(strSearchCriteria)(0)("EncashedLeave") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intLeaveEncashmentColumn - 1).Text)
            dtPay.Select(strSearchCriteria)(0)("LeaveEncashment") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intLeaveEncashmentColumn).Text)
        End If

        ' The TDS table names its month column MonthName instead of SalMonth, so its filter is
        ' built separately with the same key values.
        strSearchCriteria = "DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intCurrentRow, 0).Text.ToString & " And FY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName='" & cboMonth.Text & "'"

        If dtTDS.Select(strSearchCriteria).Length = 0 Then
            drPay = dtTDS.NewRow()
            drPay("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
            drPay("EmployeeID") = sprpaymentSummary_Sheet1.Cells(intCurrentRow, 0).Text
            drPay("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            drPay("MonthName") = cboMonth.Text
            drPay("MonthNo") = cboMonth.SelectedIndex
            drPay("TDSDeducted") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intTaxColumn).Text)
            ' TDS type is taken from TPFormMain.strTDSType at the grid row index, so that array
            ' must be in the same row order as the grid.
            drPay("TDSType") = TPFormMain.strTDSType(intCurrentRow)
            drPay("Surcharge") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSurchargeColumn).Text)
            drPay("EducationCess") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intEducationCessColumn).Text)
            ' The column is a date: a row not paid yet has none.
            drPay("DateOfPayment") = IIf(IsDate(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPaymentDateColumn).Text), sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPaymentDateColumn).Text, DBNull.Value)
            ' The taxable amount recorded for TDS is the salary after deductions, not the gross
            ' salary.
            drPay("TaxableAmount") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSalaryAfterDeduction).Text)
            dtTDS.Rows.Add(drPay)
        Else
            ' For an existing TDS row only the amounts, the month number, the type and the payment
            ' date are refreshed. The key columns stay unchanged.
            dtTDS.Select(strSearchCriteria)(0)("MonthNo") = cboMonth.SelectedIndex
            dtTDS.Select(strSearchCriteria)(0)("TDSDeducted") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intTaxColumn).Text)
            dtTDS.Select(strSearchCriteria)(0)("TDSType") = TPFormMain.strTDSType(intCurrentRow)
            dtTDS.Select(strSearchCriteria)(0)("Surcharge") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSurchargeColumn).Text)
            dtTDS.Select(strSearchCriteria)(0)("EducationCess") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intEducationCessColumn).Text)
            dtTDS.Select(strSearchCriteria)(0)("DateOfPayment") = IIf(IsDate(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPaymentDateColumn).Text), sprpaymentSummary_Sheet1.Cells(intCurrentRow, intPaymentDateColumn).Text, DBNull.Value)
            dtTDS.Select(strSearchCriteria)(0)("TaxableAmount") = Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, intSalaryAfterDeduction).Text)
        End If

        ' The command builder generates INSERT and UPDATE commands from the adapter's SELECT.
        ' Update then sends added rows as inserts and changed rows as updates. The generated
        ' UPDATE needs the table to have a primary key or unique column.
        Dim cmDtTbl As New SqlCommandBuilder(dtAdvance)
        dtAdvance.Update(dsEmpPayments, "PaymentDetails")

        ' The TDS table is saved second, through its own adapter and builder.
        Dim cmdDtTDSTbl As New SqlCommandBuilder(dtEarnings)
        dtEarnings.Update(dsEmpPayments, "TDSDetails")

        ' The last non-empty grid row is the totals row. Each column from 2 to just before payment
        ' mode is reset to 0 and then summed over every row above it. For example, with 3
        ' employees NonEmptyRowCount is 4, so row 3 becomes the sum of rows 0 to 2. Empty cells
        ' convert to 0, and non-numeric text throws into PROC_ERR.
        For i = 2 To intPaymentModeColumn - 1
            sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.NonEmptyRowCount - 1, i).Text = 0
            For j = 0 To sprpaymentSummary_Sheet1.NonEmptyRowCount - 2
                sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.NonEmptyRowCount - 1, i).Text = Convert.ToDouble(sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.NonEmptyRowCount - 1, i).Value) + Convert.ToDouble(sprpaymentSummary_Sheet1.Cells(j, i).Value)
            Next

        Next
PROC_EXIT:
        Exit Sub
PROC_ERR:
        ' The error is logged under this routine's name before control returns through PROC_EXIT.
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - ModifyDetails", True)
        Resume PROC_EXIT

    End Sub



#End Region

#Region "Print Spreadsheet"
    ''' <summary>
    ''' Prints the grid that has focus, with a header showing the month, the financial year and the
    ''' deductor name, and a footer stamped with the current date and time.
    ''' </summary>
    Private Sub mnuPrintSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintSheet.Click
        Dim strHeader As String
        ' With an expired demo licence a message box is shown and nothing is printed.
        Select Case TPFormMain.LicenseType
            Case TPFormMain.License_Type.DEMO_EXPIRED
                MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Northwind Softworks" & vbCrLf & "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
                Exit Sub
        End Select
        ' A user who is both read-only and admin-level gets no printout and no message.
        If TPFormMain.blnReadOnly = True And TPFormMain.blnAdminLevel = True Then Exit Sub
        ' The grid to print is chosen by the focused control's name. With focus on any other
        ' control, the Case Else branch prints nothing.
        Select Case Me.ActiveControl.Name
            Case "sprAttaindenceReg"
                ' The header string uses inline print codes for font size, bold, centring and new
                ' lines around the month, year and deductor name.
                strHeader = "/fz""14""/fb1/cAttendence Details for " & cboMonth.Text & " of F.Y." & cboFinancialYear.Text & "/n" & "/fz""11""/n" & "/c/fb1" & Me.lblDeductorPayName.Text & "/fz""11""/n" & "/c/fb0" & "/n"
                TPFormMain.PrintSpreadSheet(sprAttaindenceReg, strHeader, "Generated on:" & Date.Now())
            Case "sprpaymentSummary"
                strHeader = "/fz""14""/fb1/cPayment Details for " & cboMonth.Text & " of F.Y." & cboFinancialYear.Text & "/n" & "/fz""11""/n" & "/c/fb1" & Me.lblDeductorPayName.Text & "/fz""11""/n" & "/c/fb0" & "/n"
                TPFormMain.PrintSpreadSheet(sprpaymentSummary, strHeader, "Generated On:" & Date.Now())
            Case Else
        End Select
    End Sub
#End Region

End Class
