' Builds one customised payslip for the employee selected in the payment summary grid, then prints
' it or emails it. A spreadsheet template is loaded from Payslip.xml into the hidden frmPaySlip
' form. When the template has at least 20 rows, its body grows to fit the larger of the employee's
' earning and deduction head counts. Placeholder labels in the template are then replaced with
' values from several SQL queries and from the class-level data sets dsEmployee, dsPayScale and
' the attendance fill. Optional paid-leave, loan and signature sections are added in that order,
' each continuing from the row counter the previous step left in i. At the end the sheet is sent
' through Outlook or SMTP according to the MailSetting row, or printed, and every exit passes
' through one cleanup block.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Drawing.Imaging

Imports System.Globalization
Imports BrivoTra.Errors
Imports BrivoTra.TPFormMain
Imports BrivoTra.FollowupWindowType


Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region "Send Email of Payslip"

    Private Sub GenerateCustomizePayslipSelected()
        '
        ' -- generates the Payslip
        '
        On Error GoTo ErrHandler
        '
        ' -- check for the license
        '
        CheckDatabaseConnection()
        ' An expired demo licence stops the routine before anything is queried. The cursor has not
        ' been changed yet, so leaving directly needs no cleanup.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Example Systems Pvt. Ltd." & vbCrLf & _
                    "Ph: (000) 0000000" & vbCrLf & _
                  "e-Mail Id: sales@vendor.example", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Read-only users without admin rights leave silently. Like the licence check, this
        ' happens before the wait cursor is set, so no reset is required.
        If blnReadOnly And Not blnAdminLevel Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' sqlEmp is declared here but the queries below build their own adapters.
        Dim sqlEmp As New SqlDataAdapter
        Dim ds As New DataSet
        '
        ' -- checking if any employee is selected
        '
        If ActiveControl.Name = "sprAttaindenceReg" Then GoTo LastLine
        If sprpaymentSummary_Sheet1.NonEmptyRowCount = 0 Then GoTo LastLine
        ' blnSpreadReport stays True only across the attendance query and the GeneratePayslip
        ' call, and is set back to False right after that call.
        blnSpreadReport = True
        ' Reads attendance rows for this deductor in the chosen year and month. AY is the first
        ' four characters of the financial year text. The month name is upper-cased on both sides,
        ' so the case stored in the table does not matter. The result later supplies the overtime
        ' hour columns per employee.
        StrSql = "Select * From [Employee Attaindence Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And DeductorId=" & intDeductorId.ToString & " And AY=@AY" _
            & " And Upper(MonthName)=@MonthName"
        CheckDatabaseConnection()
        ' The deductor numbers are concatenated into the text, while the year and month travel as
        ' parameters.
        Dim sqlAttaindence As New SqlDataAdapter(StrSql, cnTpForms)
        sqlAttaindence.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sqlAttaindence.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(cboMonth.Text))
        ds.Clear()
        ' Fills table AttendanceDetails, which is ds.Tables(0) for the overtime lookups further
        ' down. If an employee has no row here, those lookups index an empty result and raise an
        ' error that ends the routine through ErrHandler.
        sqlAttaindence.Fill(ds, "AttendanceDetails")

        ' Working variables for the head counts, the current employee and the Gross Pay filter.
        ' strPayScaleAY holds the year passed to the pay scale query.
        Dim sqlReader As SqlDataReader
        Dim i, j As Integer
        ' Earning and Deductions are the distinct head counts. Their larger value sets the number
        ' of body rows, both when the template is expanded and when the body is filled.
        Dim Earning, Deductions As Short
        Dim currentemployeeID As Integer
        Dim strStr, strSort As String
        Dim strPayScaleAY As String

        ' When year-to-date figures are wanted, strSelectSum is rebuilt as a SUM select list
        ' before GeneratePayslip is called. It holds the fixed statutory columns first, then
        ' optional special commission and overtime sums, then one sum per dynamic salary head,
        ' each head named by header row 1 of the payment summary.
        If blnPrintYtoDDetailsInPayslip Then
            strSelectSum = "Select Sum(PF) As PF,Sum(ESIC) AS ESIC,Sum(PT) As PT , Sum(TDS) As TDS,Sum(Advance) As Advance,Sum(LoanInstallment) As LoanInstallemnt,Sum(AdditionalFixDeduction) As AdditionalFixDeduction,Sum(LeaveEncashment) As LeaveEncashment"
            ' The special commission sum is added only when SpecialCommissionApplicable is True,
            ' and the overtime sum only when the overtime column is shown, so the select list
            ' mirrors the visible columns.
            If SpecialCommissionApplicable = True Then
                strSelectSum = strSelectSum & ",Sum(SpecialCommission) As SpCommission"
            End If
            If blnShowOvertimeColumn Then
                strSelectSum = strSelectSum & ",Sum(Overtime) As Overtime "
            End If
            ' Earning heads sit in columns 6 up to the column before intGrossSalaryColumn, and
            ' each is aliased A plus its column index. For example, with gross salary at column 10
            ' the list gains Sum([head]) As A6 through As A9.
            For j = 6 To intGrossSalaryColumn - 1

                If strSelectSum = "" Then
                    ' Header text is wrapped in square brackets, so head names with spaces can be
                    ' used directly as SQL column names.
                    strSelectSum = "Sum([" & Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, j).Text & "]) AS A" & j.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, j).Text & "]) As A" & j.ToString
                End If

            Next
            ' Deduction heads lie strictly between the gross salary column and intPFColumn, and
            ' each is aliased D plus its column index. For example, gross at 10 and PF at 14 give
            ' D11, D12 and D13.
            For j = intGrossSalaryColumn + 1 To intPFColumn - 1
                If strSelectSum = "" Then
                    strSelectSum = "Sum([" & Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, j).Text & "]) As D" & j.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, j).Text & "]) As D" & j.ToString
                End If
            Next
        End If
        ' Takes a copy of blnEmailPayslip before GeneratePayslip runs. The mail-or-print decision
        ' at the end reads this copy rather than the field.
        Dim blnMail As Boolean = IIf(blnEmailPayslip = True, True, False)
        ' GeneratePayslip runs while blnSpreadReport is True and after strSelectSum has been
        ' prepared. The payslip template is loaded only after it returns.
        GeneratePayslip()
        blnSpreadReport = False
        Dim sqlCmndEmployee As New SqlCommand
        Dim dsEmployeeDetails As New DataSet
        dsEmployeeDetails.Clear()
        ' Deductor type index 0 uses the long query, which ties each report row to the employee's
        ' latest salary structure, TDS figures and pay scale. Any other type reads the two report
        ' tables for the active employee only.
        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
            ' W picks, per employee, the [Deductor Salray Detail] row with the highest MonthNo up
            ' to the selected month, within the latest AY not after @FY. It is right-joined to S,
            ' the report rows, and S is left-joined to N, the year's TDS computation, so report
            ' rows without TDS data are kept.
            StrSql = "Select W.*,Z.* From " & _
              "  (select X.EmployeeID As PBID ,X.PayScaleRange,X.MonthName,Y.* From [Deductor Salray Detail] X RIGHT JOIN " & _
              " (Select S.*,N.* From (SELECT  B.EmployeeId ,B.Designation,B.Location,B.EmployeeName,B.WorkingDays,B.PresentDays, " & _
              "B.Leaves,B.PaymentDate,B.PaymentMode,B.PFNo, B.GrossEarning,B.ExempUs10,B.DedUs16iii,B.Dedus80,B.DedUChVIA,B.HSgLoanInt,B.Tax,B.TaxRecovered,B.Taxpayable,A.IncomeHead, " & _
                            " A.Income,A.DeductionHead,A.Deduction, B.TDS,B.Surcharge,B.EC,B.LoanInstallment,B.Advance,B.strLogoPath,B.EmpID,B.TDSType,B.EmpBankAccNo,B.EmployeeClass,B.NoOfShift,B.ShiftApplicable,A.YtoDFig, " & _
                            "A.YtoDDeduction,B.ExtraWorkingDays,B.NoOfWeekDays,B.PayslipInstruction,B.NoOfPaidDays,B.PaidHolidays,B.LayOff,B.CalendarDays,B.Department,B.ESICNo,B.UAN, " & _
                            "B.SalaryReceivedDays,B.LeaveName,B.LeaveAvailable,B.LeaveUtilised,B.LeaveBalance,B.BankBranchName FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B" & _
                              " Where   A.EmployeeID=B.EmployeeID ) S LEFT JOIN   " & _
                              "(Select P.EmployeeID As TaxID , TDSTOPAY =case when isnull(P.YtoDTDSValue,0)>0 " & _
                              " then P.YtoDTDSValue else isnull(P.EstimatedTDSValue,0) End ,P.YtoDTDSValue,M.* From "
            ' M totals the TDS already deducted per employee over months up to the selected index.
            ' TDSTOPAY above uses a positive YtoDTDSValue and otherwise falls back to
            ' EstimatedTDSValue, with NULL counted as 0. For example, YtoD 0 and Estimated 1200
            ' give 1200.
            StrSql = StrSql & " [Employee TDS Computation Details] P Inner JOIN " & _
                              "(Select Sum(TDS) As TaxDeducted,EmployeeID As DeductionID From [Monthly Salary Details] " & _
                               " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString
            ' MonthID is compared with the combo's SelectedIndex, so month numbering in the table
            ' follows the order of the items in cboMonth.
            StrSql = StrSql & " And FY=@FY And MonthID <= " & cboMonth.SelectedIndex.ToString
            StrSql = StrSql & " Group By EmployeeID ) M On P.EmployeeID=M.DeductionID" & _
                            " Where P. DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString
            ' Z adds the pay scale text for the employee's PayScaleRange. Because it is a left
            ' join, an employee without a matching pay scale still appears, with Payscale NULL,
            ' which the Class placeholder shows as an empty string.
            StrSql = StrSql & " And P.FY=@FY ) N On S.EmployeeID = N.TaxId ) Y " & _
                            " On X.EmployeeID = Y.EMployeeID Where X.MonthNo=(Select Max(MonthNO) From [Deductor Salray Detail] " & _
                            "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And EmployeeID=X.EmployeeID And X.AY In " & _
                            " (Select Max(AY) From [Deductor Salray Detail] " & _
                            "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And EmployeeID=X.EmployeeID And AY<=@FY) And MonthNo <= " & _
                             cboMonth.SelectedIndex.ToString & " ) And X.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " ) W " & _
                             "LEFT JOIN (Select V.PayScaleName,V.Payscale From [Pay Scales List] V  where V.DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + ")  Z" & _
                             " On  Z.PayScaleName=W.PayScaleRange"
        Else
            ' For other deductor types, rows are matched by @EmployeeID on both tables, so only
            ' the active employee is returned.
            StrSql = "SELECT  B.* ,A.* FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B" & _
                              " Where A.EmployeeID=B.EmployeeID And A.EmployeeID = @EmployeeID And B.EmployeeID = @EmployeeID"
        End If
        CheckDatabaseConnection()
        Dim sqlAdapPayslipDetails As New SqlDataAdapter(StrSql, cnTpForms)
        ' Both parameters are added whichever query was chosen. A parameter that the chosen text
        ' does not reference is sent but not used.
        sqlAdapPayslipDetails.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        ' The text of column 0 in the active row becomes @EmployeeID, so the payment summary keeps
        ' the EmployeeID in its first column.
        sqlAdapPayslipDetails.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, 0).Text)
        sqlAdapPayslipDetails.Fill(dsEmployeeDetails)
        ' Counts the distinct earning heads and deduction heads for the active employee. The
        ' larger count decides how many body rows the payslip needs.
        StrSql = "Select Count(Distinct X.IncomeHead) as Earning, Count(Distinct X.DeductionHead)as Deductions From " & _
                 "(SELECT  A.IncomeHead ,A.DeductionHead FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B" & _
                              " Where   A.EmployeeID=B.EmployeeID  And A.EmployeeID = @EmployeeID And B.EmployeeID = @EmployeeID) As X"
        Dim cmdRoww As New SqlCommand(StrSql, cnTpForms)
        cmdRoww.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, 0).Text)
        ' A CommandTimeout of 0 lets the count run with no time limit.
        cmdRoww.CommandTimeout = 0
        sqlReader = cmdRoww.ExecuteReader
        If sqlReader.HasRows Then
            If sqlReader.Read Then
                ' A NULL count becomes 0. If no row comes back at all, both counts keep their
                ' default of 0, and the body then gets no rows.
                Earning = IIf(IsDBNull(sqlReader.Item("Earning")), 0, sqlReader.Item("Earning"))
                Deductions = IIf(IsDBNull(sqlReader.Item("Deductions")), 0, sqlReader.Item("Deductions"))
            End If
        End If
        ' The reader is closed before later commands run on the same cnTpForms connection. Without
        ' multiple active result sets, a SqlConnection cannot run another command while a reader
        ' is open.
        sqlReader.Close()
        blnGeneratePayslipForAll = True
        ' frmPaySlip is shown and hidden again at once, so the form is loaded while the filling
        ' happens out of sight. Its rows are emptied before the template replaces its sheets.
        frmPaySlip.Show()
        frmPaySlip.Visible = False
        frmPaySlip.sprPayslip_Sheet1.RowCount = 0

        ' objFPSpread is a temporary control that only receives the deserialised template. Its
        ' active sheet is then moved onto the payslip form.
        Dim objFPSpread As New FarPoint.Win.Spread.FpSpread
        Dim ss As New SpreadSerializer
        Dim CurrentStream As Stream
        ' The template is read from Payslip.xml in the application start-up folder. If the file is
        ' missing, File.Open raises an error and the routine ends through ErrHandler.
        CurrentStream = File.Open(Application.StartupPath.ToString + "\Payslip.xml", FileMode.Open)
        SpreadSerializer.OpenXml(objFPSpread, CurrentStream)
        ' All existing sheets are removed and the template's active sheet becomes the payslip's
        ' only sheet. Every later ActiveSheet call therefore addresses this template copy.
        frmPaySlip.sprPayslip.Sheets.Clear()
        frmPaySlip.sprPayslip.Sheets.Add(objFPSpread.ActiveSheet)

        ' Only templates with at least 20 rows are expanded. Each pass inserts a row at 18, then
        ' copies six columns of row 19, which is the former row 18, into it with formatting, so
        ' the body row format repeats. For example, Earning 5 and Deductions 3 give four inserts
        ' and body rows 18 to 22.
        If (frmPaySlip.sprPayslip.ActiveSheet.RowCount) >= (20) Then
            For i = 1 To Val(IIf(Earning > Deductions, Earning, Deductions)) - 1
                frmPaySlip.sprPayslip.ActiveSheet().AddRows(18, 1)
                frmPaySlip.sprPayslip.ActiveSheet().CopyRange(19, 0, 18, 0, 1, 6, False)
            Next
        End If
        ' The stream is closed only after the sheet has been added and expanded.
        CurrentStream.Close()
        ' Row 18 is the first body row, where earnings and deductions are written.
        Dim intPayslipRow As Short = 18


        ' Appends the pay period from lblPeriodFrom and lblPeriodTo to the text already in cell
        ' (4,0).
        frmPaySlip.sprPayslip.ActiveSheet().Cells(4, 0).Text = frmPaySlip.sprPayslip.ActiveSheet().Cells(4, 0).Text & Space(1) & _
        "from" & Space(1) & lblPeriodFrom.Text & Space(1) & "to" & Space(1) & lblPeriodTo.Text

        ' The year suffix in cell (16,0) depends on where the month list starts. If the first item
        ' is MAR, then MAR is index 0 and DEC is index 9, so indexes above 9 (JAN onward) take the
        ' last four characters of the financial year text. Other indexes take the first four
        ' characters.
        If UCase(Me.cboMonth.Items(0)) = "MAR" Then
            If cboMonth.SelectedIndex > 9 Then
                frmPaySlip.sprPayslip.ActiveSheet().Cells(16, 0).Text = frmPaySlip.sprPayslip.ActiveSheet().Cells(16, 0).Text & Space(1) & _
                    "For" & Space(1) & UCase(Me.cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)
            Else

                frmPaySlip.sprPayslip.ActiveSheet().Cells(16, 0).Text = frmPaySlip.sprPayslip.ActiveSheet().Cells(16, 0).Text & Space(1) & _
                  "For" & Space(1) & UCase(Me.cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)

            End If

        Else
            ' For a list not starting at MAR, indexes above 8 take the later year. For a list
            ' starting at APR, that is JAN onward.
            If cboMonth.SelectedIndex > 8 Then
                frmPaySlip.sprPayslip.ActiveSheet().Cells(16, 0).Text = frmPaySlip.sprPayslip.ActiveSheet().Cells(16, 0).Text & Space(1) & _
                    "For" & Space(1) & UCase(Me.cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)
            Else
                frmPaySlip.sprPayslip.ActiveSheet().Cells(16, 0).Text = frmPaySlip.sprPayslip.ActiveSheet().Cells(16, 0).Text & Space(1) & _
                "For" & Space(1) & UCase(Me.cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)

            End If

        End If

        ' Today's date, formatted day/month/year, goes into column 1 of the second-to-last
        ' template row. This is done before any section inserts rows, so it targets the template's
        ' own layout.
        frmPaySlip.sprPayslip.ActiveSheet().Cells(frmPaySlip.sprPayslip.ActiveSheet().RowCount - 2, 1).Text = Format(Date.Now, "dd/MM/yyyy")
        ' totlLeaves and the LeaveBalance position are declared outside the employee loop.
        ' lvBalRow and lvBalCol stay -1 unless a LeaveBalance placeholder is found, and in that
        ' case the write further down is skipped.
        Dim totlLeaves As Double = 0
        Dim lvBalRow As Integer = -1
        Dim lvBalCol As Integer = -1
        ' A row triggers work only when its EmployeeID differs from the previous one.
        ' currentemployeeID starts at 0, so the first row always triggers. Later rows of the same
        ' employee in sequence are skipped, because their values are fetched with Select instead.
        For intEmpRow As Integer = 0 To dsEmployeeDetails.Tables(0).Rows.Count - 1
            If currentemployeeID <> dsEmployeeDetails.Tables(0).Rows(intEmpRow).Item("EmployeeID") Then
                currentemployeeID = dsEmployeeDetails.Tables(0).Rows(intEmpRow).Item("EmployeeID")
                ' Template rows 5 to 15 hold placeholder labels in columns 1 and 4. Each label
                ' recognised below, compared in upper case, is overwritten with the employee's
                ' value. Labels that are not recognised are left as they are.
                For i = 5 To 15
                    Dim str As String = UCase(frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text)
                    Select Case UCase(frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text)
                        ' A LeaveBalance placeholder is not filled here. Its cell is remembered
                        ' and written once the leave total is known.
                        Case UCase("LeaveBalance")
                            lvBalRow = i
                            lvBalCol = 1
                        Case UCase("UAN")
                            ' Each lookup takes the first detail row of the employee. If no row
                            ' matches, indexing (0) raises an error that ends the routine through
                            ' ErrHandler.
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("UAN").ToString()
                        Case UCase("Employee ID")
                            ' Employee ID shows the EmpID column, which is different from the
                            ' numeric EmployeeID used for matching.
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("EmpID").ToString()
                        Case UCase("Employee Name")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("EmployeeName").ToString()
                        Case UCase("Employee Designation")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("Designation").ToString()
                        Case UCase("Working Location")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("Location").ToString()
                        ' Class shows the pay scale name from the joined pay scale list for
                        ' deductor type 0, with NULL shown as empty. Other types show
                        ' EmployeeClass, a column that only the second query selects through B.*.
                        Case UCase("Class")
                            If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                                frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = IIf(IsDBNull(dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("Payscale")), "", dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("Payscale"))
                            Else
                                frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("EmployeeClass").ToString()
                            End If
                        Case UCase("PF A/c No.")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("PFNo").ToString()
                        Case UCase("Bank A/c No.")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("EmpBankAccNo").ToString()
                        Case UCase("Payment Date")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("PaymentDate").ToString()
                        Case UCase("Payment Mode")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("PaymentMode").ToString()
                        Case UCase("Working Days")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("WorkingDays").ToString()
                        Case UCase("Weekly Offs")
                            ' Weekly Offs is filled from the NoOfWeekDays column.
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("NoOfWeekDays").ToString()
                        Case UCase("Present Days")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("PresentDays").ToString()
                        Case UCase("Add. Sal for the Days")
                            ' Add. Sal for the Days is filled from ExtraWorkingDays.
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("ExtraWorkingDays").ToString()
                        Case UCase("Leaves")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("Leaves").ToString()
                        Case UCase("No.of Shifts")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("NoOfShift").ToString()
                        Case UCase("Employee Department")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("Department").ToString()
                        Case UCase("ESIC Reg. No.")
                            ' A NULL ESIC number becomes an empty string, while most other fields
                            ' here rely on ToString.
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = IIf(IsDBNull(dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("ESICNo")), "", dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("ESICNo"))
                        ' These day counts are assigned to Text directly, relying on implicit
                        ' conversion under Option Strict Off.
                        Case (UCase("No. of Calendar Days"))
                            frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("CalendarDays"))
                        Case (UCase("Paid Holidays"))
                            frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("PaidHolidays"))
                        Case (UCase("No. of Paid Days"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("NoOfPaidDays"))
                        Case (UCase("LayOff"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("LayOff"))
                        ' LOCATION is a second label for the same Location column used by Working
                        ' Location.
                        Case "LOCATION"
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("Location"))
                        Case (UCase("Salary Received for the days"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("SalaryReceivedDays"))
                        ' Father name, joining date and PAN come from the class-level dsEmployee,
                        ' matched on MasterID rather than EmployeeID. A NULL becomes an empty
                        ' string.
                        Case (UCase("Father Name"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("FatherName")), "", dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("FatherName"))
                        Case (UCase("Joining Date"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("JoinDate")), "", dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("JoinDate"))
                        Case (UCase("Employee PAN"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("PAN")), "", dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("PAN"))
                        ' Gross Pay loads dsPayScale lazily, only while the data set has no
                        ' tables. Later employees and the column 4 case reuse the loaded table.
                        Case (UCase("Gross Pay"))
                            If dsPayScale.Tables.Count = 0 Then
                                adPayScale = Nothing
                                dsPayScale.Clear()
                                ' With the last-month option on and the first month selected, the
                                ' query loads every structure from each employee's latest AY up to
                                ' the year before onward. @AY is one less than the financial year
                                ' start, so a start year N gives N-1.
                                If blnConsiderLeavesDeductionAsPerLastMonthPayScale And cboMonth.SelectedIndex = 0 Then
                                    StrSql = "Select A.* From " & _
                                                  "[Deductor Salray Detail] A " & _
                                                  "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & _
                                                   " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail] " & _
                                                   "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                                    strPayScaleAY = (CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString
                                Else
                                    ' Otherwise only rows in each employee's latest AY, not after
                                    ' the selected year, are loaded.
                                    StrSql = "Select A.* From " & _
                                                 "[Deductor Salray Detail] A " & _
                                                 "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & _
                                                  " And A.AY =(Select Max(AY) From [Deductor Salray Detail] " & _
                                                  "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                                    strPayScaleAY = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                End If
                                ' The adapter is kept in the adPayScale field, and the rows land
                                ' in table PayScale of dsPayScale.
                                CheckDatabaseConnection()
                                adPayScale = New SqlDataAdapter(StrSql, cnTpForms)
                                adPayScale.SelectCommand.Parameters.AddWithValue("@AY", strPayScaleAY)
                                Me.adPayScale.Fill(Me.dsPayScale, "PayScale")
                            End If
                            ' An employee with no loaded structure leaves the Gross Pay
                            ' placeholder untouched.
                            If dsPayScale.Tables(0).Select("EmployeeID=" & currentemployeeID.ToString).Length > 0 Then
                                ' The latest month of the current AY up to the selected month is
                                ' preferred. If none exists, the latest month of any earlier AY is
                                ' used. For example, current-AY rows at MonthNo 2 and 6 with month
                                ' index 4 select MonthNo 2. With only earlier-AY rows, the highest
                                ' AY and then the highest MonthNo wins.
                                If dsPayScale.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString + " And AY='" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) + "' And MonthNo<=" & cboMonth.SelectedIndex.ToString).Length > 0 Then
                                    strStr = "EmployeeID=" + currentemployeeID.ToString + " And AY ='" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) + "' And MonthNo<=" & cboMonth.SelectedIndex.ToString
                                    strSort = "MonthNo DESC"
                                Else
                                    strStr = "EmployeeID=" + currentemployeeID.ToString + " And AY<'" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"
                                    strSort = "AY DESC,MonthNo DESC"
                                End If
                                ' A NULL GrossSalary is shown as 0.
                                frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select(strStr, strSort)(0).Item("GrossSalary")), 0, dsPayScale.Tables(0).Select(strStr, strSort)(0).Item("GrossSalary"))
                            End If

                        ' Adds up four overtime columns from the attendance data: OvertimrHrs,
                        ' HolidayOTHr, WeekdayOffOTHr and WeekDayCumHolidayOTHr. Each value, with
                        ' NULL counted as 0, passes through
                        ' frmImportAttendance.ConvertHoursToMinits, the results are added, and the
                        ' sum goes through ConvertMinitsToHour.
                        Case UCase("Total Overtime Hrs")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Text = frmImportAttendance.ConvertMinitsToHour(frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("OvertimrHrs")), 0, ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("OvertimrHrs"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("HolidayOTHr")), 0, ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("HolidayOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("WeekdayOffOTHr")), 0, ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("WeekdayOffOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("WeekDayCumHolidayOTHr")), 0, ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("WeekDayCumHolidayOTHr"))))
                    End Select
                    ' Column 4 is scanned with the same label set as column 1, so a placeholder
                    ' may sit in either column. If several LeaveBalance labels exist, the one
                    ' scanned last is where the total is written.
                    Select Case UCase(frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text)
                        Case UCase("LeaveBalance")
                            lvBalRow = i
                            lvBalCol = 4
                        Case UCase("UAN")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("UAN").ToString()
                        Case UCase("Employee ID")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("EmpID").ToString()
                        Case UCase("Employee Name")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("EmployeeName").ToString()
                        Case UCase("Employee Designation")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("Designation").ToString()
                        Case UCase("Working Location")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("Location").ToString()
                        Case UCase("Class")
                            If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                                frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = IIf(IsDBNull(dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("Payscale")), "", dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("Payscale"))
                            Else
                                frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("EmployeeClass").ToString()
                            End If
                        Case UCase("PF A/c No.")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("PFNo").ToString()
                        Case UCase("Bank A/c No.")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("EmpBankAccNo").ToString()
                        Case UCase("Payment Date")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("PaymentDate").ToString()
                        Case UCase("Payment Mode")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("PaymentMode").ToString()
                        Case UCase("Working Days")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("WorkingDays").ToString()
                        Case UCase("Weekly Offs")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("NoOfWeekDays").ToString()
                        Case UCase("Present Days")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("PresentDays").ToString()
                        Case UCase("Add. Sal for the Days")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("ExtraWorkingDays").ToString()
                        Case UCase("Leaves")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("Leaves").ToString()
                        Case UCase("No.of Shifts")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("NoOfShift").ToString()
                        Case UCase("Employee Department")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("Department").ToString()
                        Case UCase("ESIC Reg. No.")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = IIf(IsDBNull(dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("ESICNo")), "", dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("ESICNo"))
                        Case (UCase("No. of Calendar Days"))
                            frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("CalendarDays"))
                        Case (UCase("Paid Holidays"))
                            frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("PaidHolidays"))
                        Case (UCase("No. of Paid Days"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("NoOfPaidDays"))
                        Case (UCase("LayOff"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("LayOff"))
                        Case "LOCATION"
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("Location"))
                        Case (UCase("Salary Received for the days"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = (dsEmployeeDetails.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString)(0).Item("SalaryReceivedDays"))
                        Case (UCase("Father Name"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("FatherName")), "", dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("FatherName"))
                        Case (UCase("Joining Date"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("JoinDate")), "", dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("JoinDate"))
                        Case (UCase("Employee PAN"))
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("PAN")), "", dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("PAN"))
                        ' Same lazy load and month choice as the column 1 Gross Pay case, so
                        ' whichever column is met first fills dsPayScale.
                        Case (UCase("Gross Pay"))
                            If dsPayScale.Tables.Count = 0 Then
                                adPayScale = Nothing
                                dsPayScale.Clear()
                                If blnConsiderLeavesDeductionAsPerLastMonthPayScale And cboMonth.SelectedIndex = 0 Then
                                    StrSql = "Select A.* From " & _
                                                  "[Deductor Salray Detail] A " & _
                                                  "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & _
                                                   " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail] " & _
                                                   "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                                    strPayScaleAY = (CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString
                                Else
                                    StrSql = "Select A.* From " & _
                                                 "[Deductor Salray Detail] A " & _
                                                 "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & _
                                                  " And A.AY =(Select Max(AY) From [Deductor Salray Detail] " & _
                                                  "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                                    strPayScaleAY = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                End If
                                CheckDatabaseConnection()
                                adPayScale = New SqlDataAdapter(StrSql, cnTpForms)
                                adPayScale.SelectCommand.Parameters.AddWithValue("@AY", strPayScaleAY)
                                Me.adPayScale.Fill(Me.dsPayScale, "PayScale")
                            End If
                            If dsPayScale.Tables(0).Select("EmployeeID=" & currentemployeeID.ToString).Length > 0 Then
                                If dsPayScale.Tables(0).Select("EmployeeID=" + currentemployeeID.ToString + " And AY='" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) + "' And MonthNo<=" & cboMonth.SelectedIndex.ToString).Length > 0 Then
                                    strStr = "EmployeeID=" + currentemployeeID.ToString + " And AY ='" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) + "' And MonthNo<=" & cboMonth.SelectedIndex.ToString
                                    strSort = "MonthNo DESC"
                                Else
                                    strStr = "EmployeeID=" + currentemployeeID.ToString + " And AY<'" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"
                                    strSort = "AY DESC,MonthNo DESC"
                                End If
                                frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select(strStr, strSort)(0).Item("GrossSalary")), 0, dsPayScale.Tables(0).Select(strStr, strSort)(0).Item("GrossSalary"))
                            End If

                        Case UCase("Total Overtime Hrs")
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text = frmImportAttendance.ConvertMinitsToHour(frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("OvertimrHrs")), 0, ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("OvertimrHrs"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("HolidayOTHr")), 0, ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("HolidayOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("WeekdayOffOTHr")), 0, ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("WeekdayOffOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("WeekDayCumHolidayOTHr")), 0, ds.Tables(0).Select("EmployeeId =" & currentemployeeID.ToString())(0).Item("WeekDayCumHolidayOTHr"))))
                    End Select
                Next
                ' Cell (5,5) always receives the payment mode, whatever label it holds.
                frmPaySlip.sprPayslip.ActiveSheet().Cells(5, 5).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString)(0)("PaymentMode").ToString()
                ' sheetEmployee indexes the employee's detail rows, one per body row. totalEarning
                ' and totalDeductions restart at 0 for each employee.
                Dim sheetEmployee As Short = 0
                Dim totalEarning As Double = 0
                Dim totalDeductions As Double = 0
                ' Walks the body rows. When the employee has fewer detail rows than body rows, the
                ' remaining rows stay blank. When the loop ends, i is one past the last body row,
                ' which is where the totals go.
                For i = intPayslipRow To intPayslipRow + Val(IIf(Earning > Deductions, Earning, Deductions)) - 1
                    If sheetEmployee < dsEmployeeDetails.Tables(0).Select("EmployeeID =" & currentemployeeID.ToString).Length Then

                        ' An earning is written only when its amount is positive, unless
                        ' blnAlwaysShowAllandDedEveniftheyareZero is set. A zero income leaves
                        ' that side of the row empty, while the deduction side may still be
                        ' filled.
                        If Val(dsEmployeeDetails.Tables(0).Select("EmployeeID =" + currentemployeeID.ToString)(CType(sheetEmployee, Integer)).Item("Income").ToString) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero Then
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 0).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" + currentemployeeID.ToString)(CType(sheetEmployee, Integer)).Item("IncomeHead").ToString
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 2).Value = Math.Round(Val(dsEmployeeDetails.Tables(0).Select("EmployeeID =" + currentemployeeID.ToString)(CType(sheetEmployee, Integer)).Item("Income").ToString), 2)
                            ' The total adds the value as written to the cell, so each amount is
                            ' already rounded to two decimals.
                            totalEarning = totalEarning + Val(frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 2).Value)
                        End If

                        ' Deductions follow the same rule in columns 3 and 5, so one detail row
                        ' can fill both an earning and a deduction on the same line.
                        If Val(dsEmployeeDetails.Tables(0).Select("EmployeeID =" + currentemployeeID.ToString)(CType(sheetEmployee, Integer)).Item("Deduction").ToString) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero Then
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 3).Text = dsEmployeeDetails.Tables(0).Select("EmployeeID =" + currentemployeeID.ToString)(CType(sheetEmployee, Integer)).Item("DeductionHead").ToString
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).Value = Math.Round(Val(dsEmployeeDetails.Tables(0).Select("EmployeeID =" + currentemployeeID.ToString)(CType(sheetEmployee, Integer)).Item("Deduction").ToString), 2)
                            totalDeductions = totalDeductions + Val(frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).Value)
                        End If
                        sheetEmployee = sheetEmployee + 1
                    End If
                Next
                ' Totals go in the row after the body. Net pay goes one row lower in column 5 and
                ' never drops below 0. For example, earnings 30000 and deductions 2500 give 27500,
                ' while deductions of 31000 give 0.
                frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 2).Value = Math.Round(totalEarning, 2)
                frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).Value = Math.Round(totalDeductions, 2)
                frmPaySlip.sprPayslip.ActiveSheet().Cells(i + 1, 5).Value = Math.Round(Val(IIf(totalEarning - totalDeductions < 0, 0, totalEarning - totalDeductions)), 2)


                'Paid leave details
                If frmPaySlip.chkShowPaidLeaveDetails.Checked Then
                    ' The paid leave table starts two rows below the totals row, which is the row
                    ' after net pay. From here on, every section inserts its rows, pushing the
                    ' template's remaining rows down.
                    i = i + 2
                    frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(i, 1)

                    ' The heading cell spans all columns and gets a bottom-only border, closing
                    ' the earnings box above it.
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                    ' January to March use the later year of the financial year text, other months
                    ' the earlier one.
                    If UCase(Me.cboMonth.Text) = "JAN" Or UCase(Me.cboMonth.Text) = "FEB" Or UCase(Me.cboMonth.Text) = "MAR" Then

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Text = frmPaySlip.txtPaidLeavesHeading.Text & " " & cboMonth.Text & " - " & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4).ToString
                    Else
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Text = frmPaySlip.txtPaidLeavesHeading.Text & " " & cboMonth.Text & " - " & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4).ToString
                    End If
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)


                    i = i + 1
                    frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(i, 1)
                    ' The column titles come from frmPaySlip text boxes, so their wording is set
                    ' on that form.
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Text = "Leaves"
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).ColumnSpan = 2
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text = frmPaySlip.txtPaidLeavesLabel1.Text ' "Leave Opening"
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Text = frmPaySlip.txtPaidLeavesLabel2.Text 'Current Leaves
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).HorizontalAlignment = CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Text = frmPaySlip.txtPaidLeavesLabel3.Text '"Leave Closing"
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).HorizontalAlignment = CellHorizontalAlignment.Center

                    ' One NumberCellType with two decimals is shared by the opening, current and
                    ' closing cells of every leave row.
                    Dim lvCellType As New NumberCellType
                    lvCellType.DecimalPlaces = 2
                    lvCellType.MaximumValue = 9999999999
                    ' Adds one row per leave type, for attendance register columns
                    ' intPaidLeavesbalanceColumn up to intPaidLeaveColumn - 1. The leave name
                    ' comes from header row 1 of that column.
                    For colCntr As Integer = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        i = i + 1
                        frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(i, 1)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Text = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, colCntr).Text
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).ColumnSpan = 2
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                        'Leave Opening Balance
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text = Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, colCntr - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).CellType = lvCellType
                        'Current Leaves
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Text = Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, colCntr).Text)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).CellType = lvCellType
                        'Leave Closing Balance
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                        ' The closing balance is opening minus current. For example, 12 and 2.5
                        ' give 9.5.
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Text = Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text) - Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Text)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).CellType = lvCellType

                    Next

                    ' The last leave row's closing cell is reset to a bottom-only border.
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                Else
                    'Computation of leave balance
                    For colCntr As Integer = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        ' Without the table, the same opening-minus-current differences are added
                        ' into totlLeaves for the LeaveBalance placeholder. For example, two leave
                        ' types of 10-3 and 5-1 give 11.
                        totlLeaves = totlLeaves + (Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, colCntr - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text) - Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, colCntr).Text))
                    Next
                End If

                ' Written only when a LeaveBalance placeholder was found, rounded to two decimals.
                ' When the detailed table is shown, totlLeaves is not added to in this pass.
                If lvBalCol >= 0 And lvBalRow >= 0 Then frmPaySlip.sprPayslip.ActiveSheet().Cells(lvBalRow, lvBalCol).Text = Math.Round(totlLeaves, 2)

                'Loan details
                If frmPaySlip.chkShowLoanDetails.Checked Then
                    Dim da As New SqlClient.SqlDataAdapter
                    Dim dsLoanBasic As New DataSet
                    Dim dsLoan As DataSet
                    Dim dtIns As DataTable

                    Dim dr As DataRow
                    ' nRowspan holds the paid total of the current run of equal loans, and k
                    ' counts that run's length for the cell merge.
                    Dim nRowspan As Long = 0
                    Dim nTotalLoanPaid As Long = 0
                    Dim k As Integer = 1
                    Dim PrincipleSum As Double = 0

                    ' All installment rows of the employee are loaded once. Each loan is later
                    ' matched to its own rows by LDate.
                    StrSql = "Select * From [Employee Loan Intstallment details] Where EmployeeID = " & currentemployeeID.ToString & " And DeductorAssesseeNo = " + intDeductorAssesseeNo.ToString

                    CheckDatabaseConnection()

                    da = New SqlDataAdapter(StrSql, cnTpForms)
                    dsLoan = New DataSet
                    dsLoan.Clear()
                    da.Fill(dsLoan, "LoanInstallment")

                    dtIns = dsLoan.Tables("LoanInstallment")


                    Dim year As String
                    ' year comes from frmOrganisationIndex's financial year text, not from this
                    ' form's combo. It is later cut at positions 0 and 5, so it needs two
                    ' four-character years with one character between them.
                    year = frmOrganisationIndex.cboFinancialYear.Text


                    ' Each loan's basic details are joined with the employee's yearly
                    ' LoanInstallment total from monthly salary, keeping only the year in @FY.
                    ' Because the WHERE filter is on B, a loan with no salary total for that year
                    ' does not appear.
                    StrSql = " Select A.*,B.* from [Employee Loan Basic Details] A  Left Join (Select Sum(LoanInstallment) as LoanInstall,EmployeeID,DeductorAssesseeNo,FY from [Monthly Salary Details] Group by EmployeeID,DeductorAssesseeNo,FY)" & _
                    " B On A.EmployeeId = B.EmployeeID AND A.DeductorAssesseeNo = B.DeductorAssesseeNo" & _
                    " where(B.EmployeeID = " & currentemployeeID.ToString & " And B.DeductorAssesseeNo = " + intDeductorAssesseeNo.ToString + ") And  B.FY = @FY"

                    CheckDatabaseConnection()
                    da = New SqlDataAdapter(StrSql, cnTpForms)
                    da.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    dsLoanBasic.Clear()

                    da.Fill(dsLoanBasic, "Loan")

                    ' The loan section begins on the row after the last leave row or net pay row,
                    ' with a heading spanning all columns.
                    i = i + 1

                    'Loan Details
                    frmPaySlip.sprPayslip.ActiveSheet().Rows.Add(i, 1)

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Text = frmPaySlip.txtLoanHead.Text
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)


                    '***Details*****
                    i = i + 1

                    frmPaySlip.sprPayslip.ActiveSheet().Rows.Add(i, 1)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Text = frmPaySlip.txtLoanAcctNo.Text 'Loan Account Number
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).Text = frmPaySlip.txtLoanDescrp.Text ' Loan Name
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text = frmPaySlip.txtLoanDate.Text 'Loan Date
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Text = frmPaySlip.txtLoanAmt.Text 'Loan Amount
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).HorizontalAlignment = CellHorizontalAlignment.Center


                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Text = frmPaySlip.txtLoanPaid.Text 'Loan Paid
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).HorizontalAlignment = CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 5).Text = frmPaySlip.txtLoanBal.Text 'Loan Balance
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 5).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 5).HorizontalAlignment = CellHorizontalAlignment.Center

                    ' Shared numeric format, two decimals, for the amount, paid and balance cells
                    ' of the loan rows.
                    Dim mpcCellType As New NumberCellType
                    mpcCellType.DecimalPlaces = 2
                    mpcCellType.MaximumValue = 9999999999

                    ' Adds one inserted row per loan. i advances by one each pass, so later
                    ' template rows move down.
                    For intLoanCount As Integer = 0 To dsLoanBasic.Tables(0).Rows.Count - 1
                        dr = dsLoanBasic.Tables(0).Rows(intLoanCount)
                        i = i + 1

                        frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(i, 1)
                        ' NULL account numbers, names and dates become empty strings, and a NULL
                        ' amount becomes 0.
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Text = IIf(IsDBNull(dr.Item("LoanAccountNo")), "", dr.Item("LoanAccountNo"))
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).Text = IIf(IsDBNull(dr.Item("LoanName")), "", dr.Item("LoanName")) 'Loan Name
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text = IIf(IsDBNull(dr.Item("LoanDate")), "", dr.Item("LoanDate")) 'Loan Date
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Text = IIf(IsDBNull(dr.Item("LoanAmount")), 0, dr.Item("LoanAmount")) 'Loan Amount
                        ' PrincipleSum keeps this loan's amount for the balance computed below.
                        PrincipleSum = Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Text)

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).CellType = mpcCellType


                        Dim nPrincipleSum As Integer

                        ' The installment due label has the form MON-YYYY. January to March use
                        ' the year at positions 5 to 8 of the financial year text, other months
                        ' the year at positions 0 to 3. The matching installment's RowID becomes
                        ' the cut-off for the paid total, and it is 0 when nothing falls due in
                        ' the selected month.
                        If Me.cboMonth.Text.Substring(0, 3).ToUpper = "JAN" Or Me.cboMonth.Text.Substring(0, 3).ToUpper = "FEB" Or Me.cboMonth.Text.Substring(0, 3).ToUpper = "MAR" Then

                            ' Installments are matched to the loan by comparing LDate with the
                            ' displayed text of the loan date cell.
                            If dtIns.Select("LDate='" + frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text + "' And InstallmentDues='" + Me.cboMonth.Text.ToUpper.Substring(0, 3) & "-" & year.Substring(5, 4) & "'").Length > 0 Then
                                nPrincipleSum = dtIns.Select("LDate='" + frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text + "' And InstallmentDues='" + Me.cboMonth.Text.ToUpper.Substring(0, 3) & "-" & year.Substring(5, 4) & "'")(0)("RowID")
                            Else
                                nPrincipleSum = 0
                            End If

                        ElseIf dtIns.Select("LDate='" + frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text + "' And InstallmentDues='" + Me.cboMonth.Text.ToUpper.Substring(0, 3) & "-" & year.Substring(0, 4) & "'").Length > 0 Then

                            nPrincipleSum = dtIns.Select("LDate='" + frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text + "' And InstallmentDues='" + Me.cboMonth.Text.ToUpper.Substring(0, 3) & "-" & year.Substring(0, 4) & "'")(0)("RowID")
                        Else

                            nPrincipleSum = 0
                        End If


                        ' The paid amount is the sum of PrincipleSum over this loan's installments
                        ' with RowID up to the cut-off. Val turns an empty (NULL) sum into 0. For
                        ' example, RowIDs 1 to 3 of 2000 each with a cut-off of 3 give 6000.
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Text = Val(dtIns.Compute("Sum(PrincipleSum)", "LDate='" + frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 2).Text + "' And RowID <=" + nPrincipleSum.ToString).ToString)

                        ' nTotalLoanPaid keeps the whole-number paid amount used to detect runs of
                        ' equal loans.
                        nTotalLoanPaid = CType(Val(frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Text), Long)

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).CellType = mpcCellType

                        ' The balance is the loan amount minus the paid amount. For example, 50000
                        ' and 6000 give 44000.
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 5).Text = PrincipleSum - Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 4).Text)

                        Dim BalanceLoan As Long = CType(Val(frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).Text), Long)

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 5).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 5).CellType = mpcCellType

                        ' Consecutive loans with the same paid total are merged. k counts the run,
                        ' and the paid cell of the run's first row spans k rows. The balance cell
                        ' joins the merge only if it already spans k-1 rows and the balances
                        ' match. For example, paid amounts 5000, 5000, 3000 merge the first two
                        ' paid cells, and the third starts a new run. A paid total of 0 keeps
                        ' nRowspan at 0, so the next loan starts over.
                        If nRowspan = 0 Then
                            nRowspan = nTotalLoanPaid

                        ElseIf nTotalLoanPaid = nRowspan Then
                            k = k + 1

                            frmPaySlip.sprPayslip.ActiveSheet.Cells(i - (k - 1), 4).RowSpan = k
                            If frmPaySlip.sprPayslip.ActiveSheet.Cells(i - (k - 1), 5).RowSpan = k - 1 And frmPaySlip.sprPayslip.ActiveSheet.Cells(i - (k - 1), 5).Text = frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 5).Text Then frmPaySlip.sprPayslip.ActiveSheet.Cells(i - (k - 1), 5).RowSpan = k
                        Else
                            nRowspan = nTotalLoanPaid
                            k = 1
                        End If


                    Next

                    '** add blank row for outer box *********
                    If dsLoanBasic.Tables(0).Rows.Count >= 1 Then
                        i = i + 1

                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 0).Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Center


                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 2).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 3).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 3).CellType = mpcCellType


                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).CellType = mpcCellType


                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).CellType = mpcCellType

                    ElseIf dsLoanBasic.Tables(0).Rows.Count = 0 Then
                        ' With no loans, two formatted empty rows follow the column titles, so the
                        ' section still shows a box.
                        For intLoanCount As Integer = 0 To 1
                            i = i + 1
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 0).Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Center


                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 2).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 3).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 3).CellType = mpcCellType


                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 4).CellType = mpcCellType


                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                            frmPaySlip.sprPayslip.ActiveSheet().Cells(i, 5).CellType = mpcCellType
                        Next
                    End If

                End If

                ' The signature block is inserted three rows above the current end of the sheet,
                ' after the optional sections have already grown it.
                If frmPaySlip.chkShowSignature.Checked = True Then
                    i = frmPaySlip.sprPayslip.ActiveSheet.RowCount - 3
                    ' With an image, two rows are inserted. The first holds the picture across
                    ' three columns at its preferred height, and the second holds the authorised
                    ' and employee signature captions.
                    If frmPaySlip.picSignature.BackgroundImage IsNot Nothing Then
                        Dim img As New FarPoint.Win.Spread.CellType.ImageCellType
                        Dim bImage As Image = (frmPaySlip.picSignature.BackgroundImage)
                        frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(i, 2)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).ColumnSpan = 3
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).CellType = img
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Value = bImage
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

                        ' The row height follows the image, so a larger signature picture makes a
                        ' taller row.
                        frmPaySlip.sprPayslip.ActiveSheet.Rows(i).Height = frmPaySlip.sprPayslip.ActiveSheet.Rows(i).GetPreferredHeight()

                        i = i + 1
                        frmPaySlip.sprPayslip.ActiveSheet.Rows(i).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).ColumnSpan = 3
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Text = " Authorized Signatory"
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)

                        ' Column 3 of the image row spans to the sheet's column count, matching
                        ' the caption cell beneath it.
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i - 1, 3).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Text = "Employee's Signature "
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                    Else
                        ' Without an image, two rows are still inserted. The first is a blank row
                        ' 35 high spanning all columns, followed by the same captions.
                        frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(i, 2)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, False, False)
                        frmPaySlip.sprPayslip.ActiveSheet.Rows(i).Height = 35
                        i = i + 1
                        frmPaySlip.sprPayslip.ActiveSheet.Rows(i).Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).ColumnSpan = 3
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Text = " Authorized Signatory"
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Text = "Employee's Signature "
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(i, 3).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                    End If
                End If
            End If
        Next

        'Sending mail at payslip generation
        If blnMail = True Then
            ' Mail settings are read per deductor. If no row exists, sender, CC and message stay
            ' unset and needDetailSalary stays 0, which leads to the SMTP branch.
            StrSql = "Select * From MailSetting Where DeductorID =" & intDeductorId.ToString
            CheckDatabaseConnection()
            Dim sqlPayslipEmailSettings As New SqlCommand(StrSql, cnTpForms)
            Dim drPayslipEmailSettings As SqlDataReader = sqlPayslipEmailSettings.ExecuteReader()
            Dim strSenderMailAddi As String
            Dim strCCAddiInMail As String
            Dim strMsgBodyForSalaryDtl As String
            Dim needDetailSalary As Byte
            If drPayslipEmailSettings.Read Then
                strSenderMailAddi = drPayslipEmailSettings("SenderEmail").ToString
                strCCAddiInMail = drPayslipEmailSettings("CCEmail").ToString
                strMsgBodyForSalaryDtl = drPayslipEmailSettings("MailMsg").ToString
                ' SendMailOption picks the channel. A value of 2 sends through Outlook with the
                ' saved HTML file path, and any other value sends through SMTP with the HTML as
                ' the body.
                needDetailSalary = Val(drPayslipEmailSettings("SendMailOption").ToString)
            End If
            ' The reader is closed before the update command can run on the same connection.
            drPayslipEmailSettings.Close()

            ' The recipient is the dsEmployee EMail of currentemployeeID, the last employee
            ' processed, with NULL treated as empty.
            strReceiverAddr = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" + currentemployeeID.ToString)(0).Item("EMail")), "", dsEmployee.Tables(0).Select("MasterId=" + currentemployeeID.ToString)(0).Item("EMail"))
            ' An empty address skips sending entirely, but the closing message below is still
            ' shown.
            If Trim(strReceiverAddr) <> "" Then
                ' The previous temporary HTML file is deleted before saving, so the file read or
                ' attached below comes from this payslip.
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\TempFolder\TempPayslip.html") Then My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\TempFolder\TempPayslip.html")

                ' Saves the whole active sheet as HTML into TempFolder. Row and column -1 are
                ' passed with the full row and column counts.
                frmPaySlip.sprPayslip.ActiveSheet.SaveHtmlRange(-1, -1, frmPaySlip.sprPayslip.ActiveSheet.RowCount, frmPaySlip.sprPayslip.ActiveSheet.ColumnCount, False, False, Application.StartupPath & "\TempFolder\TempPayslip.html")
                Dim strHtmlText As String

                If needDetailSalary = 2 Then
                    Dim strSubject As String
                    ' When intMonthRange is 1, the subject year switches at index 8, otherwise at
                    ' 9, the same two limits used for cell (16,0).
                    If intMonthRange = 1 Then
                        If cboMonth.SelectedIndex > 8 Then
                            strSubject = "Payslip For " & cboMonth.Text + "-" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strSubject = "Payslip For " & cboMonth.Text + "-" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If cboMonth.SelectedIndex > 9 Then
                            strSubject = "Payslip For " & cboMonth.Text + "-" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strSubject = "Payslip For " & cboMonth.Text + "-" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    End If
                    ' The Outlook path passes the HTML file path together with the configured
                    ' sender and CC. Success marks the active row's entry in
                    ' intPayslipEmailStatus.
                    If SendEmailFromOutlook(strSubject, strMsgBodyForSalaryDtl, strReceiverAddr, strCCAddiInMail, Application.StartupPath & "\TempFolder\Temppayslip.html", "", strSenderMailAddi, True) Then
                        intPayslipEmailStatus(sprpaymentSummary_Sheet1.ActiveRowIndex) = 1
                    End If
                Else
                    Dim strSubject As String
                    If intMonthRange = 1 Then
                        If cboMonth.SelectedIndex > 8 Then
                            strSubject = "Payslip For " & cboMonth.Text + "-" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strSubject = "Payslip For " & cboMonth.Text + "-" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If cboMonth.SelectedIndex > 9 Then
                            strSubject = "Payslip For " & cboMonth.Text + "-" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strSubject = "Payslip For " & cboMonth.Text + "-" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    End If
                    ' For SMTP, the saved HTML is read back and passed as the message text, with
                    ' the SMTP settings held in class-level fields.
                    strHtmlText = File.ReadAllText(Application.StartupPath & "\TempFolder\Temppayslip.html")
                    If EmailUsingSMTP(SmtpPort, ConnectionType, "", strSenderAddr, strReceiverAddr, strSubject, strHtmlText, strHost, strUser, strMailPW, True, strSMTPCC) = True Then
                        intPayslipEmailStatus(sprpaymentSummary_Sheet1.ActiveRowIndex) = 1
                    End If
                End If
                ' The array entry decides the colour, so a row marked 1 in an earlier send stays
                ' green and is updated again.
                If intPayslipEmailStatus(sprpaymentSummary_Sheet1.ActiveRowIndex) = 1 Then
                    sprpaymentSummary_Sheet1.Rows(sprpaymentSummary_Sheet1.ActiveRowIndex).BackColor = Color.PaleGreen
                    'Update Sql for Email Status
                    StrSql = "Update [Monthly Salary Details] Set SalarySlipEmailStatus=1 Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + " And EmployeeID=@EmployeeID And  FY=@FY And SalMonth=@SalMonth"
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, 0).Text.ToString)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    ' No time limit on the status update, like the head count query.
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                Else
                    ' A row whose entry is not 1 is painted white, clearing any earlier highlight.
                    sprpaymentSummary_Sheet1.Rows(sprpaymentSummary_Sheet1.ActiveRowIndex).BackColor = Color.White
                End If
            End If
            ' Shown after every mail run, including one where no address was found.
            MsgBox("Payslip e-Mailed succeffully mark with green color.", MsgBoxStyle.Information)
        Else
            ' Without mail, the filled payslip is printed and the hidden form is closed.
            frmPaySlip.PrintPayslip()
            frmPaySlip.Close()
        End If

' Common exit for normal completion, early jumps and errors. It clears the shared StrSql and
' sqlCmdTPForms fields, closes the class-level reader sqlReaderTPForms and restores the cursor.
LastLine:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        ' Logs the error under this routine's name, then resumes at LastLine so the cleanup still
        ' runs.
        LogError(Err.Description, "GenerateCustomizePayslipSelected", True)
        Resume LastLine
    End Sub


#End Region


End Class
