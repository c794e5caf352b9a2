' Rebuilds one employee's salary, deduction and investment records for an assessment year from
' payroll data, so a later tax computation can read them. The one method first deletes the rows it
' generated before (DataFlag=1, and every SalDetail row) for the assessee and year. It then
' reloads each table to get its columns, builds new rows in memory, and writes them at the end
' through inserts derived by SqlCommandBuilder. Amounts come from shared datasets that must be
' filled before the call: dsSalaryStructure lists the components, dsSalaryCalculated holds
' processed months, and dsPAYScale holds pay revisions used to project unprocessed months, or the
' whole year when none are processed. Housing-loan installments, LIC policies and employee
' declarations add further rows, and IncomeHeads flags are OR-ed in; an error at any step is
' logged and the method ends without setting blnTDSComputaedproperly.
Imports System.Data.SqlClient
Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lnEmployeeID filters the payroll datasets and payroll tables, while lnEmployeeAssesseeNo
    ''' keys every tax table written here. strFY must hold the starting year in its first four
    ''' characters and the ending year in the four characters from position 5, and the first four
    ''' characters of strAssesseeMentYear become the AY value of each row.
    ''' strFormulaDefinitionCondition is matched against the Branch column of allowance formulae. An
    ''' intIsOptForNewTaxSlabUnderSec115BAC of 1 stores professional tax as 0.
    ''' </summary>
    Public Sub LinkInfoForTDSComputationOnGrossSalary(ByVal lnEmployeeID As Long, ByVal lnEmployeeAssesseeNo As Long, ByVal strFY As String, ByVal strAssesseeMentYear As String, ByVal blnPhysicallyHandicapped As Boolean, strFormulaDefinitionCondition As String, intIsOptForNewTaxSlabUnderSec115BAC As Integer)
        'This procedure link historic Gross Salary info for TDS Computation on Gross Salary of Employee
        'Even if employee joined the organistaion after it's startup but after 1st Apr of the financial year under consideration, this procedure will make
        'month processed salary for TDS computation share for the months before joining of Employee
        On Error GoTo Err_Handler

        Dim adSalAllowances As New SqlClient.SqlDataAdapter
        Dim adSalDeductions As New SqlClient.SqlDataAdapter
        Dim ad80CCEInvestment As New SqlClient.SqlDataAdapter
        Dim adDonation As New SqlClient.SqlDataAdapter
        Dim adSalaryDetail As New SqlClient.SqlDataAdapter
        Dim adHouseProperty As New SqlClient.SqlDataAdapter
        Dim adEmployeeInfo As New SqlClient.SqlDataAdapter
        ' dsTaxpro holds the SalAllowances, Investment80CCE, Donation, SalDeductions, SalaryDetail
        ' and EmployeeInfo tables, so one AcceptChanges after their updates resets them together;
        ' the two house property tables live in their own datasets.
        Dim dsTaxpro As New DataSet
        Dim tblSalAllowances As New DataTable
        Dim tblSalDeductions As New DataTable
        Dim tbl80CCEInvestment As New DataTable
        Dim tblDonation As New DataTable
        Dim tblSalaryDetail As New DataTable
        Dim tblHouseProperty As New DataTable
        Dim tblEmployeeInfo As New DataTable
        Dim adHPStandard As New SqlClient.SqlDataAdapter
        Dim rowSalAllowances As DataRow
        Dim rowSalDeductions As DataRow
        Dim row80CCEInvestment As DataRow
        Dim rowDonation As DataRow
        Dim rowSalaryDetail As DataRow
        Dim rowHouseProperty As DataRow
        Dim rowHPStandard As DataRow
        Dim strSalaryComponent As String
        Dim strDeductionSection As String
        Dim strDeductionSectionforPT As String
        Dim strAllowanceType As String
        Dim dblAllowance As Double
        Dim dblExempt As Double
        Dim dblMonthWiseAllowance As Double
        Dim dblExemptTotal As Double
        ' intMonths ends up in OtherInfo of an allowance row: 0 for wholly exempt and conveyance
        ' components, the child count for Children Education Allowance in the no-processed-month
        ' branch, and 1 for other components.
        Dim intMonths As Integer
        Dim dblAllowanceDeduction As Double
        Dim dblInvestment As Double
        Dim dblHRA As Double
        Dim dblPT As Double
        ' Count of months behind the HRA total; the HRA stored in SalDetail is the total divided
        ' by this count.
        Dim lnTotalHRAMonths As Integer
        Dim lnHRAMonthDiff As Integer
        Dim rowsPayscale() As DataRow
        Dim dsHousingLoan As New DataSet
        Dim dtHousingLoan As New DataTable
        Dim dsHouseProperty As New DataSet
        Dim j As Integer
        ' lnSplitMonths is the number of months one pay-scale revision stays in force: the gap to
        ' the next revision's MonthNo, or up to month 12 (or the leaving month in some cases) for
        ' the last revision.
        Dim lnSplitMonths As Integer
        Dim lnSpotMonth As Integer
        Dim lnTotalMonths As Integer
        ' With three or more revisions dblRentPaid1 sums the rent over all rented spans and
        ' dblRentPaidMonthly counts those months. With one or two revisions, dblRentPaidMonthly
        ' holds a monthly rent instead.
        Dim dblRentPaid1 As Double
        Dim dblRentPaidMonthly As Integer
        Dim dblCommission As Double
        Dim dblInvestmentDeduction As Double
        Dim dblDonationDeduction As Double
        Dim dblTDS As Double
        Dim dblPTinPLI As Double
        ' Percentage, base name and formula text read from the allowance formula table for one
        ' projected month; they turn into dblAllowanceBase.
        Dim dblPercentContribution As Double
        Dim strPercentExpenditureBase As String
        Dim strFormula As String
        Dim dblAllowanceBase As Double
        Dim strOtherDesc1 As String = ""
        Dim strOtherDesc2 As String = ""

        ' Loads the housing-loan installments of all employees of the deductor whose
        ' InstallmentDues label is one of the twelve month tags of the year. APR to DEC carry the
        ' first four characters of strFY, and JAN to MAR carry the four from position 5.
        ' Per-employee sums of PrincipleSum and Inerest are later taken from this table with
        ' Compute.
        StrSql = "Select * From [Employee Loan Intstallment details] Where DeductorAssesseeNo =" & intDeductorAssesseeNo.ToString & " And LoanID='Housing Loan'" & _
            " And InstallmentDues IN ( 'APR-" & strFY.Substring(0, 4).ToString & "', 'MAY-" & strFY.Substring(0, 4).ToString & "', 'JUN-" & strFY.Substring(0, 4).ToString & "', 'JUL-" & _
            strFY.Substring(0, 4).ToString & "', 'AUG-" & strFY.Substring(0, 4).ToString & "', 'SEP-" & strFY.Substring(0, 4).ToString & "', 'OCT-" & strFY.Substring(0, 4).ToString & "', 'NOV-" & _
            strFY.Substring(0, 4).ToString & "', 'DEC-" & strFY.Substring(0, 4).ToString & "', 'JAN-" & strFY.Substring(5, 4).ToString & "', 'FEB-" & strFY.Substring(5, 4).ToString & "', 'MAR-" & _
            strFY.Substring(5, 4).ToString & "')"


        Dim adLoanInstallmentHousingLoan As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adLoanInstallmentHousingLoan.Fill(dsHousingLoan, "HousingLoan")
        dtHousingLoan = dsHousingLoan.Tables("HousingLoan")


        'Clear Existing Deductions record for incorporation of fresh records
        StrSql = "Delete From SalAllowances Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "' And DataFlag=1"
        ' The delete runs at once and outside any transaction, so rows with DataFlag=1 are gone
        ' even if a later step fails. Rows with any other flag stay untouched.
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' A CommandTimeout of 0 lets the command wait without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        ' Because the flagged rows were just deleted, this reload returns no rows; it only gives
        ' the table its columns. The adapter keeps this Select so that a SqlCommandBuilder can
        ' derive the Insert for the rows added later.
        StrSql = "Select * From SalAllowances Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "' And DataFlag=1"
        CheckDatabaseConnection()
        adSalAllowances = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adSalAllowances.Fill(dsTaxpro, "SalAllowances")
        tblSalAllowances = dsTaxpro.Tables("SalAllowances")

        Dim intMnthDiff As Integer = 0 'for pro rata basis deductions of employee
        ' A leaving date that falls in either year of strFY sets intMnthDiff. Later steps then use
        ' it in place of month 11 as the last month counted, and use intMnthDiff + 1 as the month
        ' count whenever it is above 0.
        StrSql = "Select LeavingDate from EmployeeInfo Where EmployeeID=" & lnEmployeeID.ToString
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' A missing employee row or a NULL leaving date gives an empty string, and the leaving
        ' adjustment is then skipped.
        Dim strLeavingDate As String = Convert.ToString(sqlCmdTPForms.ExecuteScalar)
        ' The year test is a substring match on the text of the date, so the year digits anywhere
        ' in it count. The month is read from characters 3 and 4 of the trimmed text, so the date
        ' text must carry a two-digit month there, as in a day-first layout. Other text makes
        ' Convert.ToInt32 throw, and the error handler ends the run.
        If String.IsNullOrEmpty(strLeavingDate) = False And (strLeavingDate.Contains(strFY.Substring(0, 4)) Or strLeavingDate.Contains((strFY.Substring(5)))) Then
            Dim intSpotMonth As Integer = Convert.ToInt32(strLeavingDate.Trim.Substring(3, 2))
            ' GetMonthIndex turns the calendar month into the index used by the month loops. A
            ' result of 0 acts as if no leaving date applied, because every later test is
            ' intMnthDiff > 0.
            intMnthDiff = GetMonthIndex(intSpotMonth)
        End If

        'Clear Existing 80CCE Investment records for incorporation of fresh records
        CheckDatabaseConnection()
        ' Same delete-then-reload steps as for SalAllowances, here for the 80CCE investment rows
        ' that this method generates.
        StrSql = "Delete From [Investment80CCE] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "' And DataFlag=1"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        StrSql = "Select * From [Investment80CCE] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "' And DataFlag=1"
        ad80CCEInvestment = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        ad80CCEInvestment.Fill(dsTaxpro, "Investment80CCE")
        tbl80CCEInvestment = dsTaxpro.Tables("Investment80CCE")

        'Clear Existing Donation records for incorporation of fresh records
        CheckDatabaseConnection()
        ' Same delete-then-reload steps for generated donation rows; the reload again returns no
        ' rows and serves only to give the table its columns.
        StrSql = "Delete From [Donation] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "' And DataFlag=1"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        StrSql = "Select * From [Donation] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "' And DataFlag=1"
        adDonation = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adDonation.Fill(dsTaxpro, "Donation")
        tblDonation = dsTaxpro.Tables("Donation")

        'Clear Existing Deduction records for incorporation of fresh records
        CheckDatabaseConnection()
        StrSql = "Delete From [Deduction] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "' And DataFlag=1"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        ' This reload also keeps rows whose Deduction is 0. Since flagged rows were just deleted,
        ' the table holds only unflagged rows with Deduction 0, and the new deduction rows are
        ' appended beside them.
        StrSql = "Select * From [Deduction] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "' And (DataFlag=1 Or Deduction=0) "
        adSalDeductions = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adSalDeductions.Fill(dsTaxpro, "SalDeductions")
        tblSalDeductions = dsTaxpro.Tables("SalDeductions")

        CheckDatabaseConnection()
        'Clear Existing Salary Detail for incorporation of fresh records
        StrSql = "Delete From SalDetail Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "' "
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        'Fetch Salary Interim Calculated Records
        StrSql = "Select * From SalDetail Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
        adSalaryDetail = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adSalaryDetail.Fill(dsTaxpro, "SalaryDetail")
        tblSalaryDetail = dsTaxpro.Tables("SalaryDetail")

        CheckDatabaseConnection()
        ' Loads child counts for every employee of the deductor. Only the row for lnEmployeeID is
        ' read, for Children Education Allowance.
        StrSql = "Select EmployeeId, NoOfChild From EmployeeInfo Where DeductorId=" & intDeductorId.ToString
        adEmployeeInfo = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adEmployeeInfo.Fill(dsTaxpro, "EmployeeInfo")
        tblEmployeeInfo = dsTaxpro.Tables("EmployeeInfo")

        'Fetch Assessee House Property data
        StrSql = "Select * From [HouseProperty] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
        adHouseProperty = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adHouseProperty.Fill(dsHouseProperty, "HouseProperty")
        tblHouseProperty = dsHouseProperty.Tables("HouseProperty")

        Dim adHP As New SqlClient.SqlDataAdapter
        Dim dsHP As New DataSet
        Dim tblHPStandard As New DataTable
        'Fetch Assessee House Property Standard data
        CheckDatabaseConnection()
        ' An existing HPStandard row gets its Interest overwritten by a direct Update, while a
        ' missing one is created in this table and written at the end.
        StrSql = "Select * From [HPStandard] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
        adHP = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adHP.Fill(dsHP, "HPStandard")
        tblHPStandard = dsHP.Tables("HPStandard")


        'month processed salary for TDS computation share for the months before joining of Employee
        If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString).Length = 0 Then
            ' This branch runs when the employee has no processed month in dsSalaryCalculated, so
            ' the whole year comes from dsPAYScale. It is skipped entirely when the employee has
            ' no pay-scale row with AY up to the year's start, leaving only the later sections to
            ' add rows.
            If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<='" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "MonthNo Desc").Length > 0 Then
                Dim blnPreviousFY As Boolean = False
                ' blnPreviousFY is decided by the first pay-scale row that Select returns for the
                ' employee, in table order. When it is true, the latest row before this AY (AY
                ' DESC, MonthNo DESC) supplies one flat monthly amount. Otherwise each
                ' current-year revision in rowsPayscale applies for its own span.
                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString)(0)("AY") < Microsoft.VisualBasic.Left(strFY, 4) Then blnPreviousFY = True
                ' rowsPayscale lists the current-year revisions in MonthNo order. Each revision is
                ' in force from its MonthNo up to the next revision's MonthNo.
                rowsPayscale = dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "MonthNo ASC")
                ' One pass per salary structure row. A row may name a salary component
                ' (SalaryDetails), a deduction column (DeductionDetails), or both, and both parts
                ' are handled in the same pass.
                For i As Integer = 0 To dsSalaryStructure.Tables(0).Rows.Count - 1
                    dblPTinPLI = 0
                    strSalaryComponent = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("SalaryDetails")), "", dsSalaryStructure.Tables(0).Rows(i)("SalaryDetails"))
                    strDeductionSection = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("DeductionDetails")), "", dsSalaryStructure.Tables(0).Rows(i)("DeductionDetails"))
                    dblAllowanceDeduction = 0
                    dblExemptTotal = 0
                    ' Components flagged FBPApplicable produce no allowance row in this branch,
                    ' although their deduction part below is still processed.
                    If IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("FBPApplicable")) = True, False, dsSalaryStructure.Tables(0).Rows(i)("FBPApplicable")) = False Then
                        If Trim(strSalaryComponent) <> "" Then
                            ' HRA is only totalled here, into dblHRA and lnTotalHRAMonths. It
                            ' becomes the HRA1 and HRAM1 fields of SalDetail further down instead
                            ' of an allowance row.
                            If UCase(strSalaryComponent) = "HRA" Then
                                dblHRA = 0
                                If blnPreviousFY = True Then
                                    If intMnthDiff > 0 Then
                                        ' Example: an intMnthDiff of 5 gives 6 months, so a
                                        ' monthly HRA of 10000 from the latest earlier-year row
                                        ' adds 60000.
                                        lnTotalHRAMonths = intMnthDiff + 1
                                    Else
                                        lnTotalHRAMonths = 12
                                    End If
                                    dblHRA = dblHRA + (lnTotalHRAMonths * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strSalaryComponent)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strSalaryComponent)))

                                Else
                                    ' Example: revisions at MonthNo 0 and 6 with HRA 8000 and 9000
                                    ' add 6 × 8000 + 6 × 9000 = 102000. The last revision always
                                    ' runs to month 12 here.
                                    For j = 0 To rowsPayscale.Length - 1
                                        If j + 1 < rowsPayscale.Length Then
                                            lnTotalHRAMonths = rowsPayscale(j + 1)("MonthNo") - rowsPayscale(j)("MonthNo")
                                        Else
                                            lnTotalHRAMonths = (12 - rowsPayscale(j)("MonthNo"))
                                        End If
                                        dblHRA = dblHRA + (lnTotalHRAMonths * IIf(IsDBNull(rowsPayscale(j).Item(strSalaryComponent)) = True, 0, rowsPayscale(j).Item(strSalaryComponent)))
                                        ' After the loop lnTotalHRAMonths holds 12 minus the first
                                        ' revision's MonthNo; for example, a first MonthNo of 3
                                        ' gives 9.
                                        lnTotalHRAMonths = 12 - rowsPayscale(0)("MonthNo")
                                    Next

                                End If
                            Else
                                dblAllowanceDeduction = 0
                                dblExemptTotal = 0

                                ' The allowance row is created before the amounts are known, and
                                ' it is filled after either way of totalling has run.
                                rowSalAllowances = tblSalAllowances.NewRow

                                If blnPreviousFY = True Then
                                    ' The latest pay-scale row from an earlier AY gives one
                                    ' monthly amount, which is used for the whole span counted
                                    ' below.
                                    dblAllowance = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strSalaryComponent)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strSalaryComponent))
                                    'Selection conditions for deductions
                                    dblExempt = 0
                                    ' A NULL ExemptStatus becomes -1 and falls into Case Else.
                                    ' With Exempt_on_Rate, a positive ExemptIncomePercentage takes
                                    ' precedence over a fixed ExemptIncome. For example, 2000 at
                                    ' 40 percent exempts 800, while a fixed ExemptIncome of 1600
                                    ' on 2000 exempts 1600.
                                    Select Case IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus")) = True, -1, dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus"))
                                        Case SalaryExemptStatus.Exempt_on_Rate

                                            If IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) > 0 Then
                                                dblExempt = dblAllowance * (dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage") / 100)
                                                dblExemptTotal = dblExemptTotal + dblExempt
                                            ElseIf IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) > 0 Then
                                                dblExempt = dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")
                                                dblExemptTotal = dblExemptTotal + dblExempt
                                            End If

                                        Case SalaryExemptStatus.Wholly_Exempt
                                            intMonths = 0

                                        Case Else
                                            ' Case Else only decides the OtherInfo value.
                                            ' Conveyance gets 0, Children Education Allowance gets
                                            ' the employee's NoOfChild (0 when the employee or the
                                            ' value is missing), and any other component gets 1.
                                            If Trim(UCase(strSalaryComponent)) = UCase("Conveyance Allowance") Then
                                                intMonths = 0
                                            ElseIf Trim(UCase(strSalaryComponent)) = UCase("Children Education Allowance") Then
                                                If tblEmployeeInfo.Select("EmployeeID=" & lnEmployeeID.ToString).Length > 0 Then
                                                    intMonths = Val(IIf(IsDBNull(tblEmployeeInfo.Select("EmployeeID=" & lnEmployeeID.ToString)(0).Item("NoOfChild")) = True, 0, tblEmployeeInfo.Select("EmployeeID=" & lnEmployeeID.ToString)(0).Item("NoOfChild")))
                                                Else
                                                    intMonths = 0
                                                End If
                                            Else
                                                intMonths = 1
                                            End If
                                    End Select
                                    ' The taxable monthly part never goes below 0; for example,
                                    ' 1000 with 1600 exempt leaves 0.
                                    dblAllowance = IIf(dblAllowance - dblExempt < 0, 0, dblAllowance - dblExempt)

                                    ' Both totals are scaled by the same month count. Taxable 1200
                                    ' and exempt 800 a month with no leaving date give 14400 and
                                    ' 9600; with intMnthDiff 5 they give 7200 and 4800.
                                    If intMnthDiff > 0 Then
                                        dblAllowanceDeduction = dblAllowanceDeduction + (dblAllowance * (intMnthDiff + 1))
                                        dblExemptTotal = dblExemptTotal * (intMnthDiff + 1)
                                    Else
                                        dblAllowanceDeduction = dblAllowanceDeduction + (dblAllowance * 12)
                                        dblExemptTotal = dblExemptTotal * 12
                                    End If
                                Else
                                    ' Each current-year revision adds its monthly taxable amount
                                    ' times the months it covers.
                                    For j = 0 To rowsPayscale.Length - 1
                                        dblAllowance = IIf(IsDBNull(rowsPayscale(j).Item(strSalaryComponent)) = True, 0, rowsPayscale(j).Item(strSalaryComponent))
                                        ' An FBP amount is taken off only when some structure row
                                        ' for this component is flagged FBPApplicable and
                                        ' blnFBPActivated is set. The result is floored at 0.
                                        If dsSalaryStructure.Tables(0).Select("SalaryDetails='" & strSalaryComponent & "' And FBPApplicable=1").Length > 0 And blnFBPActivated = True Then
                                            dblAllowance = dblAllowance - IIf(IsDBNull(rowsPayscale(j).Item(strSalaryComponent & " FBP")) = True, 0, rowsPayscale(j).Item(strSalaryComponent & "FBP"))
                                            dblAllowance = IIf(dblAllowance <= 0, 0, dblAllowance)
                                        End If
                                        'Selection condition for allowances
                                        dblExempt = 0
                                        Select Case IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus")) = True, -1, dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus"))
                                            Case SalaryExemptStatus.Exempt_on_Rate
                                                If IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) > 0 Then
                                                    dblExempt = dblAllowance * (dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage") / 100)
                                                    dblExemptTotal = dblExemptTotal + dblExempt
                                                ElseIf IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) > 0 Then
                                                    dblExempt = dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")
                                                    dblExemptTotal = dblExemptTotal + dblExempt
                                                End If

                                            Case SalaryExemptStatus.Wholly_Exempt
                                                intMonths = 0

                                            Case Else
                                                If Trim(UCase(strSalaryComponent)) = UCase("Conveyance Allowance") Then
                                                    intMonths = 0
                                                ElseIf Trim(UCase(strSalaryComponent)) = UCase("Children Education Allowance") Then
                                                    If tblEmployeeInfo.Select("EmployeeID=" & lnEmployeeID.ToString).Length > 0 Then
                                                        intMonths = Val(IIf(IsDBNull(tblEmployeeInfo.Select("EmployeeID=" & lnEmployeeID.ToString)(0).Item("NoOfChild")) = True, 0, tblEmployeeInfo.Select("EmployeeID=" & lnEmployeeID.ToString)(0).Item("NoOfChild")))
                                                    Else
                                                        intMonths = 0
                                                    End If
                                                Else
                                                    intMonths = 1
                                                End If
                                        End Select
                                        dblAllowance = IIf(dblAllowance - dblExempt < 0, 0, dblAllowance - dblExempt)

                                        ' Example: revisions at MonthNo 0 and 9 give spans of 9
                                        ' and 3 months, so taxable amounts of 1200 then 1500 total
                                        ' 9 × 1200 + 3 × 1500 = 15300.
                                        If j + 1 < rowsPayscale.Length Then
                                            lnSplitMonths = rowsPayscale(j + 1)("MonthNo") - rowsPayscale(j)("MonthNo")
                                        Else
                                            lnSplitMonths = (12 - rowsPayscale(j)("MonthNo"))
                                        End If
                                        dblAllowanceDeduction = dblAllowanceDeduction + (dblAllowance * lnSplitMonths)

                                        ' The monthly exempt amount was added once above, and the
                                        ' remaining months of this revision are added here.
                                        dblExemptTotal = dblExemptTotal + (dblExempt * (lnSplitMonths - 1))
                                    Next
                                End If
                                ' SalComponent holds a head code and strSalComponent the text, cut
                                ' to 30 characters.
                                rowSalAllowances("AssesseeNo") = lnEmployeeAssesseeNo
                                rowSalAllowances("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                                ' Transport and conveyance allowances share the
                                ' Conveyance_Allowance head. Their OtherInfo then carries 1 for a
                                ' physically handicapped employee and 0 otherwise, instead of the
                                ' intMonths value.
                                If UCase(strSalaryComponent) = "TRANSPORT ALLOWANCE" Or UCase(strSalaryComponent) = UCase("Conveyance Allowance") Then
                                    rowSalAllowances("SalComponent") = SalaryHeads.Conveyance_Allowance
                                    rowSalAllowances("strSalComponent") = Microsoft.VisualBasic.Left("Conveyance Allowance", 30)
                                    If blnPhysicallyHandicapped = True Then
                                        rowSalAllowances("OtherInfo") = 1
                                    Else
                                        rowSalAllowances("OtherInfo") = 0
                                    End If
                                Else
                                    ' Any other component gets its head code from
                                    ' FindSalaryComponent, using the structure's text.
                                    rowSalAllowances("SalComponent") = FindSalaryComponent(strSalaryComponent)
                                    rowSalAllowances("strSalComponent") = Microsoft.VisualBasic.Left(strSalaryComponent, 30)
                                    rowSalAllowances("OtherInfo") = intMonths
                                End If
                                ' Amount takes dblMonthWiseAllowance rounded to 2 decimals, except
                                ' for Children Education Allowance, whose Amount is derived from
                                ' the total below.
                                dblMonthWiseAllowance = Math.Round(dblMonthWiseAllowance, 2)
                                ' On a current-year basis, Months is the span from the first
                                ' revision to the year end; for example, a first MonthNo of 3
                                ' gives 9. On an earlier-year basis it is intMnthDiff + 1 or 12.
                                If blnPreviousFY = False Then
                                    rowSalAllowances("Months") = 12 - (IIf(IsDBNull(rowsPayscale(0)("MonthNo")) = True, 0, rowsPayscale(0)("MonthNo")))
                                Else
                                    If intMnthDiff > 0 Then
                                        rowSalAllowances("Months") = intMnthDiff + 1
                                    Else
                                        rowSalAllowances("Months") = 12
                                    End If
                                End If
                                ' Example: a total of 2400 with no leaving date and a first
                                ' MonthNo of 2 gives Round(2400 / 12 - 2) = 198 on a current-year
                                ' basis. On an earlier-year basis it is Round(2400 / 12) = 200.
                                If UCase(strSalaryComponent) = Trim(UCase("Children Education Allowance")) Then
                                    If blnPreviousFY = False Then
                                        'For the first year of employee where in pre joining months needs to be accounted for (E.g. An Employee who joins in Feb 2019, the allowance is to be accounted for only after joining of employee) 
                                        If intMnthDiff > 0 Then
                                            rowSalAllowances("Amount") = Math.Round((dblAllowanceDeduction / (intMnthDiff + 1)) - Val(IIf(IsDBNull(rowsPayscale(0)("MonthNo")) = True, 0, rowsPayscale(0)("MonthNo"))))
                                        Else
                                            rowSalAllowances("Amount") = Math.Round((dblAllowanceDeduction / 12) - Val(IIf(IsDBNull(rowsPayscale(0)("MonthNo")) = True, 0, rowsPayscale(0)("MonthNo"))))
                                        End If
                                    Else
                                        If intMnthDiff > 0 Then
                                            rowSalAllowances("Amount") = Math.Round((dblAllowanceDeduction / (intMnthDiff + 1)))
                                        Else
                                            rowSalAllowances("Amount") = Math.Round(dblAllowanceDeduction / 12)
                                        End If
                                    End If
                                Else
                                    rowSalAllowances("Amount") = dblMonthWiseAllowance
                                End If
                                ' Total is the taxable amount after exemptions, over all months
                                ' counted.
                                rowSalAllowances("Total") = dblAllowanceDeduction
                                rowSalAllowances("DataFlag") = 1
                                tblSalAllowances.Rows.Add(rowSalAllowances)

                                ' A second row under the Other_Specify head carries the summed
                                ' exempt part with the same Months value. It is written only when
                                ' something was exempted and LicenseTPCRN differs from one fixed
                                ' value.
                                If dblExemptTotal > 0 And LicenseTPCRN <> "1523461907" Then
                                    rowSalAllowances = tblSalAllowances.NewRow
                                    rowSalAllowances("AssesseeNo") = lnEmployeeAssesseeNo
                                    rowSalAllowances("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                                    rowSalAllowances("SalComponent") = SalaryHeads.Other_Specify
                                    rowSalAllowances("strSalComponent") = Microsoft.VisualBasic.Left(strSalaryComponent, 30)
                                    rowSalAllowances("OtherInfo") = 0
                                    dblMonthWiseAllowance = Math.Round(dblMonthWiseAllowance, 2)
                                    If blnPreviousFY = False Then
                                        rowSalAllowances("Months") = 12 - (IIf(IsDBNull(rowsPayscale(0)("MonthNo")) = True, 0, rowsPayscale(0)("MonthNo")))
                                    Else
                                        If intMnthDiff > 0 Then
                                            rowSalAllowances("Months") = intMnthDiff + 1
                                        Else
                                            rowSalAllowances("Months") = 12
                                        End If
                                    End If
                                    rowSalAllowances("Amount") = dblMonthWiseAllowance
                                    rowSalAllowances("Total") = dblExemptTotal
                                    rowSalAllowances("DataFlag") = 1
                                    tblSalAllowances.Rows.Add(rowSalAllowances)
                                End If
                            End If
                        End If
                    End If

                    ' The DeductionSection column picks the handling. DeductionDetails names the
                    ' pay-scale column that supplies the monthly amount and becomes the row
                    ' description.
                    If Trim(strDeductionSection) <> "" Then
                        Select Case IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("DeductionSection")), "", dsSalaryStructure.Tables(0).Rows(i)("DeductionSection"))
                            ' On an earlier-year basis the monthly amount is always multiplied by
                            ' 12 in this case. On a current-year basis, each revision's amount is
                            ' multiplied by its span up to month 12.
                            Case "80CCE", "80CCD", "80C"
                                dblInvestment = 0
                                If blnPreviousFY = True Then
                                    dblInvestment = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strDeductionSection)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strDeductionSection))
                                    dblInvestment = dblInvestment * 12
                                Else
                                    For j = 0 To rowsPayscale.Length - 1
                                        If j + 1 < rowsPayscale.Length Then
                                            lnSplitMonths = rowsPayscale(j + 1)("MonthNo") - rowsPayscale(j)("MonthNo")
                                        Else
                                            lnSplitMonths = (12 - rowsPayscale(j)("MonthNo"))
                                        End If
                                        dblInvestment = dblInvestment + (IIf(IsDBNull(rowsPayscale(j).Item(strDeductionSection)) = True, 0, rowsPayscale(j).Item(strDeductionSection)) * lnSplitMonths)
                                    Next
                                End If
                                ' dblInvestmentDeduction adds every amount, but a detail row is
                                ' written only for a positive one. The sum later becomes the
                                ' single SEC_80CCE row in Deduction.
                                dblInvestmentDeduction = dblInvestmentDeduction + dblInvestment
                                If dblInvestment > 0 Then
                                    row80CCEInvestment = tbl80CCEInvestment.NewRow
                                    row80CCEInvestment("AssesseeNo") = lnEmployeeAssesseeNo
                                    row80CCEInvestment("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                                    ' Find80CCESectionCode turns the column name into an
                                    ' investment code, and InvestmentDesc keeps at most 80
                                    ' characters.
                                    row80CCEInvestment("Investment") = Find80CCESectionCode(strDeductionSection)
                                    row80CCEInvestment("InvestmentDesc") = Microsoft.VisualBasic.Left(strDeductionSection, 80)
                                    row80CCEInvestment("InvestmentAmt") = dblInvestment
                                    row80CCEInvestment("DataFlag") = 1
                                    tbl80CCEInvestment.Rows.Add(row80CCEInvestment)
                                End If

                            ' 80G amounts go to Donation with equal gross and qualifying amounts.
                            ' With a leaving date, the span stops at intMnthDiff + 1; for example,
                            ' a last MonthNo of 6 and an intMnthDiff of 8 give 3 months.
                            Case "80G"
                                dblInvestment = 0
                                If blnPreviousFY = True Then
                                    dblInvestment = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strDeductionSection)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strDeductionSection))
                                    If intMnthDiff > 0 Then
                                        dblInvestment = dblInvestment * (intMnthDiff + 1)
                                    Else
                                        dblInvestment = dblInvestment * 12
                                    End If
                                Else
                                    For j = 0 To rowsPayscale.Length - 1
                                        If j + 1 < rowsPayscale.Length Then
                                            lnSplitMonths = rowsPayscale(j + 1)("MonthNo") - rowsPayscale(j)("MonthNo")
                                        ElseIf intMnthDiff > 0 Then
                                            lnSplitMonths = (intMnthDiff + 1 - rowsPayscale(j)("MonthNo"))
                                        Else
                                            lnSplitMonths = (12 - rowsPayscale(j)("MonthNo"))
                                        End If
                                        dblInvestment = dblInvestment + (IIf(IsDBNull(rowsPayscale(j).Item(strDeductionSection)) = True, 0, rowsPayscale(j).Item(strDeductionSection)) * lnSplitMonths)
                                    Next
                                End If
                                ' dblDonationDeduction later becomes the single SEC_80G row in
                                ' Deduction.
                                dblDonationDeduction = dblDonationDeduction + dblInvestment
                                If dblInvestment > 0 Then
                                    rowDonation = tblDonation.NewRow
                                    rowDonation("AssesseeNo") = lnEmployeeAssesseeNo
                                    rowDonation("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                                    rowDonation("Donation") = Find80GSectionCode(strDeductionSection)
                                    rowDonation("strDonation") = Microsoft.VisualBasic.Left(strDeductionSection, 30)
                                    rowDonation("DonationAmt") = dblInvestment
                                    rowDonation("DonationQulifyAmt") = dblInvestment
                                    rowDonation("DataFlag") = 1
                                    tblDonation.Rows.Add(rowDonation)
                                End If
                        End Select
                    End If
                Next
            End If
        Else
            'Month recalculated Gross Salary info for deskfull Employees would be summarized here
            rowsPayscale = dsPAYScale.Tables(0).Select("EmployeeId=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "MonthNo ASC")

            '********* Get current recalculated Month Value ******************************
            Dim lnLastCalculatedMonthID As Integer = dsSalaryCalculated.Tables(0).Compute("Max(MonthID)", "EmployeeID=" & lnEmployeeID.ToString)
            ' lnLastCalculatedMonthID becomes the first month not yet processed. For example,
            ' processed MonthIDs up to 4 give 5, and with no leaving date months 5 to 11 are
            ' projected. When month 11 is already processed, nothing is projected.
            lnLastCalculatedMonthID = lnLastCalculatedMonthID + 1

            For i As Integer = 0 To dsSalaryStructure.Tables(0).Rows.Count - 1

                '*********************************Processed Salary & Deductions Links ***************************
                strSalaryComponent = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("SalaryDetails")), "", dsSalaryStructure.Tables(0).Rows(i)("SalaryDetails"))
                strDeductionSection = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("DeductionDetails")), "", dsSalaryStructure.Tables(0).Rows(i)("DeductionDetails"))
                ' AllType controls which projected months an allowance is paid in: monthly,
                ' half-yearly, annually, or a list of month names.
                strAllowanceType = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("AllType")), "", dsSalaryStructure.Tables(0).Rows(i)("AllType"))

                If Trim(strSalaryComponent) <> "" Then
                    If UCase(strSalaryComponent) = "HRA" Then
                        ' HRA starts from the sum of the HRA column and the count of processed
                        ' months. Each projected month then adds one month's HRA from the pay
                        ' scale and one to the count.
                        If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString).Length > 0 Then
                            dblHRA = dsSalaryCalculated.Tables(0).Compute("Sum(HRA)", "EmployeeID=" & lnEmployeeID.ToString)
                            lnTotalHRAMonths = dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString).Length
                        End If
                        ' The projection stops at intMnthDiff when a leaving date is set, and at
                        ' month 11 otherwise.
                        If lnLastCalculatedMonthID <= 11 Then
                            If intMnthDiff > 0 Then
                                lnSpotMonth = intMnthDiff
                            Else
                                lnSpotMonth = 11
                            End If
                            For j = lnLastCalculatedMonthID To lnSpotMonth
                                ' For projected month j, the newest current-year revision with
                                ' MonthNo not after j is used. If none exists yet, the latest row
                                ' from an earlier AY stands in. The Select is run again for each
                                ' value it reads.
                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC").Length > 0 Then
                                    dblHRA = dblHRA + IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo Desc")(0).Item(strSalaryComponent)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo Desc")(0).Item(strSalaryComponent))
                                    lnTotalHRAMonths = lnTotalHRAMonths + 1
                                Else
                                    dblHRA = dblHRA + IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strSalaryComponent)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strSalaryComponent))
                                    lnTotalHRAMonths = lnTotalHRAMonths + 1
                                End If
                            Next
                        End If
                    Else
                        If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString).Length > 0 Then
                            dblAllowanceDeduction = 0
                            dblExemptTotal = 0

                            rowSalAllowances = tblSalAllowances.NewRow
                            ' Each processed month is reduced by its FBP part when that applies,
                            ' then by its exempt part, and the rest is added to the taxable total.
                            ' The exempt total grows one month at a time.
                            For j = 0 To dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString).Length - 1
                                dblAllowance = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString)(j).Item(strSalaryComponent)) = True, 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString)(j).Item(strSalaryComponent))
                                If dsSalaryStructure.Tables(0).Select("SalaryDetails='" & strSalaryComponent & "' And FBPApplicable=1").Length > 0 And blnFBPActivated = True Then
                                    dblAllowance = dblAllowance - IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString)(j).Item(strSalaryComponent & " FBP")) = True, 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString)(j).Item(strSalaryComponent & " FBP"))
                                    dblAllowance = IIf(dblAllowance <= 0, 0, dblAllowance)
                                End If
                                dblExempt = 0
                                Select Case IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus")) = True, -1, dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus"))
                                    Case SalaryExemptStatus.Exempt_on_Rate
                                        If IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) > 0 Then
                                            dblExempt = dblAllowance * (dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage") / 100)
                                            dblExemptTotal = dblExemptTotal + dblExempt
                                        ElseIf IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) > 0 Then
                                            dblExempt = dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")
                                            dblExemptTotal = dblExemptTotal + dblExempt
                                        End If
                                    Case SalaryExemptStatus.Wholly_Exempt
                                        intMonths = 0
                                    Case Else
                                        If Trim(UCase(strSalaryComponent)) = UCase("Conveyance Allowance") Then
                                            intMonths = 0
                                        Else
                                            intMonths = 1
                                        End If
                                End Select
                                dblAllowance = IIf(dblAllowance - dblExempt < 0, 0, dblAllowance - dblExempt)
                                dblAllowanceDeduction = dblAllowanceDeduction + dblAllowance
                            Next
                            ' Remaining months are projected only for components not flagged
                            ' FBPApplicable. Flagged components are counted from processed months
                            ' only.
                            If IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("FBPApplicable")) = True, False, dsSalaryStructure.Tables(0).Rows(i)("FBPApplicable")) = False Then
                                If lnLastCalculatedMonthID <= 11 Then
                                    If intMnthDiff > 0 Then
                                        lnSpotMonth = intMnthDiff
                                    Else
                                        lnSpotMonth = 11
                                    End If
                                    For j = lnLastCalculatedMonthID To lnSpotMonth
                                        ' Each projected month starts from the pay-scale amount,
                                        ' using the same revision lookup as HRA; a formula or
                                        ' AllType can replace or clear it below.
                                        dblAllowance = 0
                                        If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC").Length > 0 Then
                                            dblAllowance = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo Desc")(0).Item(strSalaryComponent)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo Desc")(0).Item(strSalaryComponent))
                                        Else
                                            dblAllowance = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strSalaryComponent)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strSalaryComponent))
                                        End If
                                        ' dsFormula is loaded once, from Allowance Formulae List
                                        ' for the deductor, and kept for later calls, because the
                                        ' load is skipped whenever the dataset already has a
                                        ' table.
                                        If dsFormula.Tables.Count = 0 Then
                                            StrSql = "Select * From [Allowance Formulae List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString
                                            CheckDatabaseConnection()
                                            adFormula = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                                            adFormula.Fill(dsFormula, "Formula")
                                        End If
                                        ' A formula is looked at only when one exists for this
                                        ' allowance dated on or before the end of month j, as
                                        ' given by GetMonthEndDate.
                                        If dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'").Length > 0 Then
                                            ' When the feature row keyed by EncryptString("2")
                                            ' exists, the formula must also match
                                            ' strFormulaDefinitionCondition in its Branch column;
                                            ' with no row for that branch, the pay-scale amount is
                                            ' kept.
                                            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                                If dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'").Length > 0 Then
                                                    dblPercentContribution = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'")(0).Item("PercentContribution")) = True, 0, dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'")(0).Item("PercentContribution"))
                                                    strPercentExpenditureBase = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'")(0).Item("percentCOntributionOn")) = True, 0, dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'")(0).Item("PercentContributionOn"))
                                                    strFormula = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'")(0).Item("Formula")) = True, "", dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'")(0).Item("Formula"))
                                                    If Trim(strFormula) = "" Then
                                                        dblAllowanceBase = 0
                                                    Else
                                                        ' ComputeAllowanceSlab evaluates the formula text
                                                        ' for the employee and month j; an empty formula
                                                        ' gives a base of 0.
                                                        dblAllowanceBase = ComputeAllowanceSlab(strFormula, 0, lnEmployeeID, j, strFY, strFormulaDefinitionCondition, 0, "", "", 0, 30)
                                                    End If

                                                    ' A positive percentage scales the formula result
                                                    ' when that result is above 0. Otherwise the
                                                    ' percentage is taken of GrossSalary when
                                                    ' PercentContributionOn is "Gross Salary", and of
                                                    ' the "Basic Pay*" column for any other value.
                                                    ' Example: 10 percent of a GrossSalary of 50000
                                                    ' gives 5000.
                                                    If dblPercentContribution > 0 Then
                                                        If dblAllowanceBase > 0 Then
                                                            dblAllowanceBase = dblAllowanceBase * (dblPercentContribution / 100)
                                                        ElseIf strPercentExpenditureBase = "Gross Salary" Then
                                                            ' The salary base comes from the revision in force
                                                            ' for month j, or from the latest earlier-year row
                                                            ' when this year has none up to j.
                                                            If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC").Length > 0 Then
                                                                dblAllowanceBase = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC")(0).Item("GrossSalary")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC")(0).Item("GrossSalary"))
                                                            Else
                                                                'Use on Allowance Entry itself
                                                                'Use month before the year processing for Payroll to have started
                                                                dblAllowanceBase = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                            End If
                                                        Else
                                                            If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC").Length > 0 Then
                                                                dblAllowanceBase = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC")(0).Item("Basic Pay*")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC")(0).Item("Basic Pay*"))
                                                            Else
                                                                'Use on Allowance Entry itself
                                                                dblAllowanceBase = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Else
                                                ' Without branch matching, the latest formula row for
                                                ' the allowance dated on or before the month end is
                                                ' used.
                                                dblPercentContribution = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'", "FormulaDate DESC")(0).Item("PercentContribution")) = True, 0, dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'", "FormulaDate DESC")(0).Item("PercentContribution"))
                                                ' PercentContributionOn and Formula come from the
                                                ' newest row by FormulaDate among those dated on or
                                                ' before the month end.
                                                strPercentExpenditureBase = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'", "FormulaDate DESC")(0).Item("PercentContributionOn")) = True, 0, dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'", "FormulaDate DESC")(0).Item("PercentContributionOn"))
                                                strFormula = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'", "FormulaDate DESC")(0).Item("Formula")) = True, "", dsFormula.Tables(0).Select("Allowance='" & strSalaryComponent & "' And FormulaDate<='" & DateValue(GetMonthEndDate(j, strFY)).ToString & "'", "FormulaDate DESC")(0).Item("Formula"))
                                                If Trim(strFormula) = "" Then
                                                    dblAllowanceBase = 0
                                                Else
                                                    dblAllowanceBase = ComputeAllowanceSlab(strFormula, 0, lnEmployeeID, j, strFY, strFormulaDefinitionCondition, 0, "", "", 0, 30)
                                                End If
                                                ' Same percentage rules as in the branch-matched
                                                ' path; for example, a formula result of 12000 at 50
                                                ' percent gives 6000.
                                                If dblPercentContribution > 0 Then
                                                    If dblAllowanceBase > 0 Then
                                                        dblAllowanceBase = dblAllowanceBase * (dblPercentContribution / 100)
                                                    ElseIf strPercentExpenditureBase = "Gross Salary" Then
                                                        If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC").Length > 0 Then
                                                            dblAllowanceBase = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC")(0).Item("GrossSalary")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC")(0).Item("GrossSalary"))
                                                        Else
                                                            'Use on Allowance Entry itself
                                                            'Use month before the year processing for Payroll to have started
                                                            dblAllowanceBase = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                        End If
                                                    Else
                                                        If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC").Length > 0 Then
                                                            dblAllowanceBase = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC")(0).Item("Basic Pay*")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC")(0).Item("Basic Pay*"))
                                                        Else
                                                            'Use on Allowance Entry itself
                                                            dblAllowanceBase = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                        End If
                                                    End If
                                                End If

                                                ' The formula-derived base replaces the pay-scale
                                                ' amount for month j.
                                                dblAllowance = dblAllowanceBase
                                            End If
                                        End If
                                        ' AllType is compared in upper case, so "MONTHLY" or an
                                        ' empty value pays every month. HALF YEARLY keeps only
                                        ' months 5 and 11, and ANNUALY only month 11, while other
                                        ' months get 0. These spellings must match exactly.
                                        Select Case UCase(strAllowanceType)
                                            Case "Nothing", "", Is = "MONTHLY"
                                            Case Is = "HALF YEARLY"
                                                If j = 5 Or j = 11 Then
                                                    dblAllowance = dblAllowance
                                                Else
                                                    dblAllowance = 0
                                                End If
                                            Case Is = "ANNUALY"
                                                If j = 11 Then
                                                    dblAllowance = dblAllowance
                                                Else
                                                    dblAllowance = 0
                                                End If
                                            Case Else
                                                ' The month names listed in AllType may come in any
                                                ' order, and spaces after the commas are removed.
                                                ' They must equal GetMonth(j) exactly.
                                                If Array.IndexOf(Split(Replace(strAllowanceType, " ", ""), ","), GetMonth(j)) >= 0 Then
                                                Else
                                                    dblAllowance = 0
                                                End If
                                        End Select

                                        ' The same exemption rules as for processed months apply
                                        ' to the projected amount before it is added to the
                                        ' taxable total.
                                        dblExempt = 0
                                        Select Case IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus")) = True, -1, dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus"))
                                            Case SalaryExemptStatus.Exempt_on_Rate
                                                If IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) > 0 Then
                                                    dblExempt = dblAllowance * (dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage") / 100)
                                                    dblExemptTotal = dblExemptTotal + dblExempt
                                                ElseIf IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) > 0 Then
                                                    dblExempt = dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")
                                                    dblExemptTotal = dblExemptTotal + dblExempt
                                                End If
                                            Case SalaryExemptStatus.Wholly_Exempt
                                                intMonths = 0
                                            Case Else
                                                If Trim(UCase(strSalaryComponent)) = UCase("Conveyance Allowance") Then
                                                    intMonths = 0
                                                Else
                                                    intMonths = 1
                                                End If
                                        End Select
                                        dblAllowance = IIf(dblAllowance - dblExempt < 0, 0, dblAllowance - dblExempt)

                                        dblAllowanceDeduction = dblAllowanceDeduction + dblAllowance
                                    Next
                                End If
                            End If
                            rowSalAllowances("AssesseeNo") = lnEmployeeAssesseeNo
                            rowSalAllowances("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                            ' The row is filled as in the other branch, with conveyance under its
                            ' own head and other components under FindSalaryComponent.
                            If UCase(strSalaryComponent) = "TRANSPORT ALLOWANCE" Or UCase(strSalaryComponent) = UCase("Conveyance Allowance") Then
                                rowSalAllowances("SalComponent") = SalaryHeads.Conveyance_Allowance
                                rowSalAllowances("strSalComponent") = Microsoft.VisualBasic.Left("Conveyance Allowance", 30)
                                If blnPhysicallyHandicapped = True Then
                                    rowSalAllowances("OtherInfo") = 1
                                Else
                                    rowSalAllowances("OtherInfo") = 0
                                End If
                            Else
                                rowSalAllowances("SalComponent") = FindSalaryComponent(strSalaryComponent)
                                rowSalAllowances("strSalComponent") = Microsoft.VisualBasic.Left(strSalaryComponent, 30)
                                rowSalAllowances("OtherInfo") = intMonths
                            End If
                            dblMonthWiseAllowance = Math.Round(dblMonthWiseAllowance, 2)
                            ' Months counts from the first processed month to the last month
                            ' covered. For example, a first MonthID of 2 gives 12 - 2 = 10, or 6 -
                            ' 2 = 4 with an intMnthDiff of 5.
                            If intMnthDiff > 0 Then
                                rowSalAllowances("Months") = (intMnthDiff + 1) - IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID ASC")(0).Item("MonthID")) = True, 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID ASC")(0).Item("MonthID"))
                            Else
                                rowSalAllowances("Months") = 12 - (IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID ASC")(0).Item("MonthID")) = True, 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID ASC")(0).Item("MonthID")))
                            End If
                            rowSalAllowances("Amount") = dblMonthWiseAllowance
                            rowSalAllowances("Total") = dblAllowanceDeduction
                            rowSalAllowances("DataFlag") = 1
                            tblSalAllowances.Rows.Add(rowSalAllowances)
                            ' As in the other branch, the exempt total gets its own Other_Specify
                            ' row unless LicenseTPCRN equals the fixed value.
                            If dblExemptTotal > 0 And LicenseTPCRN <> "1523461907" Then
                                rowSalAllowances = tblSalAllowances.NewRow
                                rowSalAllowances("AssesseeNo") = lnEmployeeAssesseeNo
                                rowSalAllowances("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                                rowSalAllowances("SalComponent") = SalaryHeads.Other_Specify
                                rowSalAllowances("strSalComponent") = Microsoft.VisualBasic.Left(strSalaryComponent, 30)
                                rowSalAllowances("OtherInfo") = 0
                                dblMonthWiseAllowance = Math.Round(dblMonthWiseAllowance, 2)
                                If intMnthDiff > 0 Then
                                    rowSalAllowances("Months") = (intMnthDiff + 1) - IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID ASC")(0).Item("MonthID")) = True, 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID ASC")(0).Item("MonthID"))
                                Else
                                    rowSalAllowances("Months") = 12 - (IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID ASC")(0).Item("MonthID")) = True, 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID ASC")(0).Item("MonthID")))
                                End If
                                rowSalAllowances("Amount") = dblMonthWiseAllowance
                                rowSalAllowances("Total") = dblExemptTotal
                                rowSalAllowances("DataFlag") = 1
                                tblSalAllowances.Rows.Add(rowSalAllowances)
                            End If
                        End If
                    End If
                End If
                ' Deductions in this branch are taken only when processed months exist for the
                ' employee.
                If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString).Length > 0 Then
                    If Trim(strDeductionSection) <> "" Then
                        Select Case IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("DeductionSection")), "", dsSalaryStructure.Tables(0).Rows(i)("DeductionSection"))
                            ' A structure row with an empty DeductionSection is used only for the
                            ' "PT Deduction" column. Its processed sum goes to dblPTinPLI, which
                            ' is added to professional tax later only when month 11 is not yet
                            ' processed.
                            Case ""
                                If strDeductionSection = "PT Deduction" Then
                                    strDeductionSectionforPT = strDeductionSection
                                    ' The column name is wrapped in brackets so Compute accepts a
                                    ' name with spaces, while strDeductionSectionforPT keeps the
                                    ' plain name for Item lookups and descriptions.
                                    ' strDeductionSection is read fresh from the structure row on
                                    ' each pass, so the brackets do not pile up.
                                    strDeductionSection = "[" & strDeductionSection & "]"
                                    dblPTinPLI = dsSalaryCalculated.Tables(0).Compute("Sum(" & strDeductionSection & ")", "EmployeeID=" & lnEmployeeID.ToString)
                                End If
                            Case "80CCE", "80CCD", "80C"
                                strDeductionSectionforPT = strDeductionSection
                                strDeductionSection = "[" & strDeductionSection & "]"
                                ' The processed sum is then extended by one pay-scale amount for
                                ' each projected month, using the same revision lookup as the
                                ' allowances. For example, 6 processed months of 1500 plus 6
                                ' projected months of 2000 give 21000.
                                dblInvestment = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(" & strDeductionSection & ")", "EmployeeID=" & lnEmployeeID.ToString)) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(" & strDeductionSection & ")", "EmployeeID=" & lnEmployeeID.ToString))

                                If lnLastCalculatedMonthID <= 11 Then
                                    If intMnthDiff > 0 Then
                                        lnSpotMonth = intMnthDiff
                                    Else
                                        lnSpotMonth = 11
                                    End If
                                    For j = lnLastCalculatedMonthID To lnSpotMonth
                                        dblAllowance = 0
                                        If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC").Length > 0 Then
                                            dblInvestment = dblInvestment + IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo Desc")(0).Item(strDeductionSectionforPT)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo Desc")(0).Item(strDeductionSectionforPT))
                                        Else
                                            dblInvestment = dblInvestment + IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strDeductionSectionforPT)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strDeductionSectionforPT))
                                        End If
                                    Next
                                End If

                                If dblInvestment > 0 Then
                                    row80CCEInvestment = tbl80CCEInvestment.NewRow
                                    row80CCEInvestment("AssesseeNo") = lnEmployeeAssesseeNo
                                    row80CCEInvestment("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                                    ' The plain column name picks the investment code and the
                                    ' description, cut to 80 characters.
                                    row80CCEInvestment("Investment") = Find80CCESectionCode(strDeductionSectionforPT)
                                    row80CCEInvestment("InvestmentDesc") = Microsoft.VisualBasic.Left(strDeductionSectionforPT, 80)
                                    row80CCEInvestment("InvestmentAmt") = dblInvestment
                                    row80CCEInvestment("DataFlag") = 1
                                    dblInvestmentDeduction = dblInvestmentDeduction + dblInvestment
                                    tbl80CCEInvestment.Rows.Add(row80CCEInvestment)
                                End If
                            ' 80G uses the same processed-plus-projected sum and goes to Donation,
                            ' with equal gross and qualifying amounts.
                            Case "80G"
                                strDeductionSectionforPT = strDeductionSection
                                strDeductionSection = "[" & strDeductionSection & "]"
                                dblInvestment = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(" & strDeductionSection & ")", "EmployeeID=" & lnEmployeeID.ToString)) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(" & strDeductionSection & ")", "EmployeeID=" & lnEmployeeID.ToString))
                                If lnLastCalculatedMonthID <= 11 Then
                                    If intMnthDiff > 0 Then
                                        lnSpotMonth = intMnthDiff
                                    Else
                                        lnSpotMonth = 11
                                    End If
                                    For j = lnLastCalculatedMonthID To lnSpotMonth
                                        dblAllowance = 0
                                        If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo DESC").Length > 0 Then
                                            dblInvestment = dblInvestment + IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo Desc")(0).Item(strDeductionSectionforPT)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "' And MonthNo<=" & j.ToString, "MonthNo Desc")(0).Item(strDeductionSectionforPT))
                                        Else
                                            dblInvestment = dblInvestment + IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strDeductionSectionforPT)) = True, 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFY, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(strDeductionSectionforPT))
                                        End If
                                    Next
                                End If
                                If dblInvestment > 0 Then
                                    rowDonation = tblDonation.NewRow
                                    rowDonation("AssesseeNo") = lnEmployeeAssesseeNo
                                    rowDonation("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                                    rowDonation("Donation") = Find80GSectionCode(strDeductionSectionforPT)
                                    rowDonation("strDonation") = Microsoft.VisualBasic.Left(strDeductionSectionforPT, 30)
                                    rowDonation("DonationAmt") = dblInvestment
                                    rowDonation("DonationQulifyAmt") = dblInvestment
                                    rowDonation("DataFlag") = 1
                                    tblDonation.Rows.Add(rowDonation)
                                    dblDonationDeduction = dblDonationDeduction + dblInvestment
                                End If
                        End Select
                    End If
                End If
            Next
        End If

        ' The steps below run only with processed months: commission, provident fund, professional
        ' tax, housing-loan principal and the TDS already deducted.
        If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString).Length > 0 Then
            'Special Commission link for investment setting for the year under consideration
            dblCommission = dblCommission + IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(SpecialCommission)", "EmployeeID=" & lnEmployeeID.ToString & " And SpecialCommission >0")) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(SpecialCommission)", "EmployeeID=" & lnEmployeeID.ToString))
            ' Example: commissions of 5000 and 3000 in two months give an Amount and Total of
            ' 8000, and Months 2, the count of months with a positive commission.
            If dblCommission > 0 Then
                rowSalAllowances = tblSalAllowances.NewRow
                rowSalAllowances("AssesseeNo") = lnEmployeeAssesseeNo
                rowSalAllowances("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                rowSalAllowances("SalComponent") = SalaryHeads.Commission
                rowSalAllowances("strSalComponent") = Microsoft.VisualBasic.Left("Commission", 30)
                rowSalAllowances("Months") = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(SpecialCommission)", "EmployeeID=" & lnEmployeeID.ToString)), 0, dsSalaryCalculated.Tables(0).Compute("Count(SpecialCommission)", "EmployeeID=" & lnEmployeeID.ToString & " And SpecialCommission > 0 "))
                rowSalAllowances("Amount") = dblCommission
                rowSalAllowances("Total") = dblCommission
                rowSalAllowances("OtherInfo") = 0
                rowSalAllowances("DataFlag") = 1
                tblSalAllowances.Rows.Add(rowSalAllowances)
            End If

            'PF calculation
            dblInvestment = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(PF)", "EmployeeID=" & lnEmployeeID.ToString)) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(PF)", "EmployeeID=" & lnEmployeeID.ToString))
            ' When month 11 is not yet processed, the PF of the last processed month is repeated
            ' for the remaining months. For example, a last MonthID of 7 with PF 1800 adds (11 -
            ' 7) × 1800 = 7200, or (9 - 7) × 1800 = 3600 when intMnthDiff is 9.
            If IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID")) = True, -1, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID")) < 11 Then
                Dim strAssesseeState As String

                ' The state is read from the cboState text of the organisation form, so that form
                ' must be loaded with the deductor's state selected. The match with "MAHARASHTRA"
                ' is done in upper case.
                strAssesseeState = My.Forms.frmOrganisationIndex.cboState.Text
                If intMnthDiff > 0 Then
                    dblInvestment = dblInvestment + ((intMnthDiff - IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID")) = True, -1, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID"))) * IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PF")) = True, -1, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PF")))
                Else
                    dblInvestment = dblInvestment + ((11 - IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID")) = True, -1, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID"))) * IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PF")) = True, -1, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PF")))
                End If

                ' Remaining months of professional tax are projected only when no leaving date is
                ' set. When the state matches, month 10 is the last processed month and its PT is
                ' 300, the one remaining month counts 200. Otherwise the last month's PT is
                ' repeated; for example, a last MonthID of 6 with PT 200 gives 5 × 200 = 1000.
                If UCase(strAssesseeState) = "MAHARASHTRA" And IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID")) = True, -1, dsSalaryCalculated.Tables(0) _
                    .Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID")) = 10 And Val(IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PT")) = True, 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PT"))) = 300 Then
                    If intMnthDiff <= 0 Then
                        dblPT = ((11 - IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID")) = True, -1, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID"))) * 200)
                    End If
                Else
                    If intMnthDiff <= 0 Then
                        dblPT = ((11 - IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID")) = True, -1, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("MonthID"))) * IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PT")) = True, -1, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PT")))
                    End If
                End If

                ' When the state matches and the last processed PT is 200, 100 is added, except
                ' when intMnthDiff is above 0 but below the index GetMonthIndex(2) returns. For
                ' example, the 1000 above becomes 1100.
                If UCase(strAssesseeState) = "MAHARASHTRA" And Val(IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PT")) = True, 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString, "MonthID Desc")(0).Item("PT"))) = 200 Then 'PT Adjust ment for March
                    If intMnthDiff >= GetMonthIndex(2) Then
                        dblPT = dblPT + 100 '(Just to set figure as Credit into Mar 15)
                    ElseIf intMnthDiff > 0 Then
                        dblPT = dblPT
                    Else
                        dblPT = dblPT + 100 ''(Just to set figure as Credit into Mar 15)
                    End If
                End If

                ' dblPTinPLI is added only on this path, when month 11 is not yet processed.
                dblPT = dblPT + dblPTinPLI
            End If

            ' The processed and projected PF becomes a Recognised_Provident_Fund investment and
            ' joins the 80CCE total.
            If dblInvestment > 0 Then
                row80CCEInvestment = tbl80CCEInvestment.NewRow
                row80CCEInvestment("AssesseeNo") = lnEmployeeAssesseeNo
                row80CCEInvestment("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                row80CCEInvestment("Investment") = InvestMent80CCESections.Recognised_Provident_Fund
                row80CCEInvestment("InvestmentDesc") = Microsoft.VisualBasic.Left("Recognised Provident Fund", 80)
                row80CCEInvestment("InvestmentAmt") = dblInvestment
                row80CCEInvestment("DataFlag") = 1
                dblInvestmentDeduction = dblInvestmentDeduction + dblInvestment
                tbl80CCEInvestment.Rows.Add(row80CCEInvestment)
            End If
            ' Principal repayments of the year from the installment table become a House Loan
            ' Repayment row. dblHousingLoanPrinciple is a shared field set only on this path, and
            ' the income-head update further down reads it.
            If dtHousingLoan.Select("EmployeeID =" & lnEmployeeID.ToString).Length > 0 Then
                dblHousingLoanPrinciple = IIf(IsDBNull(dtHousingLoan.Compute("Sum(PrincipleSum)", "EmployeeID=" & lnEmployeeID.ToString)), 0, dtHousingLoan.Compute("Sum(PrincipleSum)", "EmployeeID=" & lnEmployeeID.ToString))
            Else
                dblHousingLoanPrinciple = 0
            End If

            If dblHousingLoanPrinciple > 0 Then
                row80CCEInvestment = tbl80CCEInvestment.NewRow
                row80CCEInvestment("AssesseeNo") = lnEmployeeAssesseeNo
                row80CCEInvestment("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                row80CCEInvestment("Investment") = InvestMent80CCESections.House_Loan_Repayment_HBA
                row80CCEInvestment("InvestmentDesc") = Microsoft.VisualBasic.Left("House Loan Repayment (HBA)", 80)
                row80CCEInvestment("InvestmentAmt") = dblHousingLoanPrinciple
                row80CCEInvestment("DataFlag") = 1
                dblInvestmentDeduction = dblInvestmentDeduction + dblHousingLoanPrinciple
                tbl80CCEInvestment.Rows.Add(row80CCEInvestment)
            End If
            ' The processed PT is added to the projection, and dblTDS becomes the sum of TDS
            ' already deducted in processed months. Both stay 0 when the employee has no processed
            ' month.
            dblPT = dblPT + IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(PT)", "EmployeeID=" & lnEmployeeID.ToString)) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(PT)", "EmployeeID=" & lnEmployeeID.ToString))
            dblTDS = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(TDS)", "EmployeeID=" & lnEmployeeID.ToString)) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(TDS)", "EmployeeID=" & lnEmployeeID.ToString))
        End If

        ' lnSalDays and lnLoanDays hold the second revision's rent months and monthly rent when
        ' there are exactly two revisions.
        Dim lnSalDays, lnLoanDays As Long
        lnSalDays = 0
        lnLoanDays = 0
        ' The current-year revisions are fetched again in MonthNo order, because rowsPayscale may
        ' have been set to a different selection above.
        rowsPayscale = dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFY, 4) & "'  ", "MonthNo ASC")

        dblRentPaid1 = 0
        ' Rent data is gathered only when some HRA was found. The HRA total is turned into a
        ' monthly figure; for example, 60000 over 12 months becomes 5000.00.
        If dblHRA > 0 Then
            dblHRA = dblHRA / lnTotalHRAMonths
            dblHRA = Math.Round(dblHRA, 2)

            ' lnHRAMonthDiff records how many revisions exist, and it picks the layout of the
            ' SalDetail rent fields below.
            lnHRAMonthDiff = rowsPayscale.Length
            If rowsPayscale.Length = 1 Then ''Just to check if the salary account needs to linked for more than a month and loan at single rate
                ' With one revision, the rent span runs from its MonthNo to the year end, or to
                ' intMnthDiff + 1. For example, a MonthNo of 3 with no leaving date gives 9
                ' months, and dblRentPaidMonthly takes that revision's monthly rent.
                For i As Integer = 0 To rowsPayscale.Length - 1
                    If True = IIf(IsDBNull(rowsPayscale(i)("RentedHouse")) = True, False, rowsPayscale(i)("RentedHouse")) Then
                        If intMnthDiff > 0 Then
                            lnTotalMonths = (intMnthDiff + 1 - rowsPayscale(i)("MonthNo"))
                        Else
                            lnTotalMonths = (12 - rowsPayscale(i)("MonthNo"))
                        End If
                        dblRentPaidMonthly = IIf(IsDBNull(rowsPayscale(i)("RentPaidPerMonth")) = True, 0, rowsPayscale(i)("RentPaidPerMonth"))
                    End If
                Next
            ElseIf rowsPayscale.Length = 2 Then
                ' With two revisions, the first span and rent fill RentPaid1 and RentPaidM1. The
                ' second revision, when it is marked rented, fills RentPaid2 and RentPaidM2
                ' through lnLoanDays and lnSalDays.
                For i As Integer = 0 To rowsPayscale.Length - 1
                    If True = IIf(IsDBNull(rowsPayscale(i)("RentedHouse")) = True, False, rowsPayscale(i)("RentedHouse")) Then
                        If i = 0 Then
                            lnTotalMonths = rowsPayscale(i + 1)("MonthNo") - rowsPayscale(i)("MonthNo")
                            dblRentPaidMonthly = IIf(IsDBNull(rowsPayscale(i)("RentPaidPerMonth")) = True, 0, rowsPayscale(i)("RentPaidPerMonth"))
                        Else
                            If intMnthDiff > 0 Then
                                lnSalDays = intMnthDiff + 1 - rowsPayscale(i)("MonthNo")
                            Else
                                lnSalDays = 12 - rowsPayscale(i)("MonthNo")
                            End If
                            lnLoanDays = IIf(IsDBNull(rowsPayscale(i)("RentPaidPerMonth")) = True, 0, rowsPayscale(i)("RentPaidPerMonth"))
                        End If
                    End If
                Next

            Else
                ' With three or more revisions, rent and months of the rented spans are summed so
                ' that an average monthly rent can be stored. For example, MonthNo 0, 4 and 8 at
                ' 8000, 9000 and 10000 give 108000 over 12 months, stored as 9000.
                For i As Integer = 0 To rowsPayscale.Length - 1
                    If True = IIf(IsDBNull(rowsPayscale(i)("RentedHouse")) = True, False, rowsPayscale(i)("RentedHouse")) Then
                        If i + 1 < rowsPayscale.Length Then
                            lnTotalMonths = rowsPayscale(i + 1)("MonthNo") - rowsPayscale(i)("MonthNo")
                        Else
                            If intMnthDiff > 0 Then
                                lnTotalMonths = intMnthDiff + 1 - rowsPayscale(i)("MonthNo")
                            Else
                                lnTotalMonths = 12 - rowsPayscale(i)("MonthNo")
                            End If
                        End If
                        dblRentPaid1 = dblRentPaid1 + (lnTotalMonths * IIf(IsDBNull(rowsPayscale(i)("RentPaidPerMonth")) = True, 0, rowsPayscale(i)("RentPaidPerMonth")))
                        dblRentPaidMonthly = dblRentPaidMonthly + lnTotalMonths
                    End If
                Next

            End If
        End If

        ' Each completed run adds one SalDetail row, and the table was emptied for the assessee
        ' and year earlier.
        rowSalaryDetail = tblSalaryDetail.NewRow
        rowSalaryDetail("AssesseeNo") = lnEmployeeAssesseeNo
        rowSalaryDetail("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)

        ' Professional tax is stored as 0 when intIsOptForNewTaxSlabUnderSec115BAC is 1, and
        ' capped at 2500 when the organisation state matches (2700 becomes 2500). Otherwise it is
        ' stored as computed.
        If intIsOptForNewTaxSlabUnderSec115BAC = 1 Then
            rowSalaryDetail("ProfTax") = 0
        Else
            If UCase(My.Forms.frmOrganisationIndex.cboState.Text) = "MAHARASHTRA" Then
                rowSalaryDetail("ProfTax") = IIf(dblPT > 2500, 2500, dblPT)
            Else
                rowSalaryDetail("ProfTax") = dblPT
            End If
        End If

        rowSalaryDetail("SalTDS") = dblTDS
        rowSalaryDetail("SalFromForm16") = 0
        ' Only the first HRA slot is used: the average monthly HRA goes into HRA1 with its month
        ' count in HRAM1, and the second slot is set to 0.
        rowSalaryDetail("HRA1") = dblHRA
        rowSalaryDetail("HRAM1") = lnTotalHRAMonths
        rowSalaryDetail("HRA2") = 0
        rowSalaryDetail("HRAM2") = 0

        ' When no HRA was found, lnHRAMonthDiff stays 0. The last layout is then used with a rent
        ' total of 0, so RentedHouse becomes 0.
        If lnHRAMonthDiff = 1 Then
            rowSalaryDetail("RentedHouse") = IIf(dblRentPaidMonthly > 0, 1, 0)
            If dblRentPaidMonthly > 0 Then
                rowSalaryDetail("RentPaid1") = Math.Round(dblRentPaidMonthly)
            Else
                rowSalaryDetail("RentPaid1") = 0
            End If
            rowSalaryDetail("RentPaidM1") = lnTotalMonths
        ElseIf lnHRAMonthDiff = 2 Then
            rowSalaryDetail("RentedHouse") = IIf(dblRentPaidMonthly > 0, 1, 0)
            If dblRentPaidMonthly > 0 Then
                rowSalaryDetail("RentPaid1") = Math.Round(dblRentPaidMonthly)
            Else
                rowSalaryDetail("RentPaid1") = 0
            End If
            rowSalaryDetail("RentPaidM1") = lnTotalMonths
            ' The second rent slot is filled only when the second revision had a positive monthly
            ' rent.
            If lnLoanDays > 0 Then
                rowSalaryDetail("RentPaid2") = Math.Round(lnLoanDays)
                rowSalaryDetail("RentPaidM2") = lnSalDays
            End If

        Else
            rowSalaryDetail("RentedHouse") = IIf(dblRentPaid1 > 0, 1, 0)
            If dblRentPaid1 > 0 Then
                ' The average is rounded to a whole amount; 108000 over 12 months stores 9000 with
                ' RentPaidM1 of 12.
                rowSalaryDetail("RentPaid1") = Math.Round(dblRentPaid1 / dblRentPaidMonthly)
            Else
                rowSalaryDetail("RentPaid1") = 0
            End If
            rowSalaryDetail("RentPaidM1") = dblRentPaidMonthly
        End If
        tblSalaryDetail.Rows.Add(rowSalaryDetail)

        'Housing Loan Rows Incorporation
        If dtHousingLoan.Select("EmployeeID =" & lnEmployeeID.ToString).Length > 0 Then
            ' Interest is summed from the Inerest column of the installment table, spelt as it
            ' stands there.
            dblHousingLoanInterest = IIf(IsDBNull(dtHousingLoan.Compute("Sum(Inerest)", "EmployeeID=" & lnEmployeeID.ToString)), 0, dtHousingLoan.Compute("Sum(Inerest)", "EmployeeID=" & lnEmployeeID.ToString))
        Else
            dblHousingLoanInterest = 0
        End If

        If dblHousingLoanInterest > 0 Then
            ' A HouseProperty row with zero amounts is added only when the assessee has none for
            ' the year, so the interest has a property to attach to.
            If tblHouseProperty.Rows.Count = 0 Then
                rowHouseProperty = tblHouseProperty.NewRow
                rowHouseProperty("AssesseeNo") = lnEmployeeAssesseeNo
                rowHouseProperty("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)

                rowHouseProperty("NoProperty") = 1
                rowHouseProperty("NoUnits") = 0
                rowHouseProperty("UnrealisedRent") = 0
                rowHouseProperty("ArrearsRent") = 0
                rowHouseProperty("HPShareFromAOP") = 0
                rowHouseProperty("HPShareFromAOPDesc") = ""
                rowHouseProperty("HPTDS") = 0
                tblHouseProperty.Rows.Add(rowHouseProperty)
            End If
            ' A new HPStandard row carries the interest with blank descriptive fields. An existing
            ' row gets its Interest overwritten by an Update that runs at once, while the new row
            ' is written through the adapter at the end.
            If tblHPStandard.Rows.Count = 0 Then
                rowHPStandard = tblHPStandard.NewRow
                rowHPStandard("AssesseeNo") = lnEmployeeAssesseeNo
                rowHPStandard("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                rowHPStandard("PropertyType") = 0
                rowHPStandard("strPropertyType") = ""
                rowHPStandard("Address") = ""
                rowHPStandard("City") = ""
                rowHPStandard("PercentLetOut") = "%"
                rowHPStandard("PercentSO") = "%"
                rowHPStandard("PercentBuss") = "%"
                rowHPStandard("ResonableRent") = 0
                rowHPStandard("Rent") = 0
                rowHPStandard("MunicipalTax") = 0
                rowHPStandard("NetAnnualValue") = 0
                rowHPStandard("OtherDeduction") = 0
                rowHPStandard("OtherDeductionAmount") = 0
                rowHPStandard("State") = ""
                rowHPStandard("PIN") = ""
                rowHPStandard("TenantName") = ""
                rowHPStandard("TenantPAN") = ""
                rowHPStandard("IntRate") = ""
                rowHPStandard("PreConstInt") = 0
                rowHPStandard("CapBorrowedDuring") = 1
                rowHPStandard("Interest") = dblHousingLoanInterest
                tblHPStandard.Rows.Add(rowHPStandard)
            Else
                Dim sqlCmd As New SqlCommand
                StrSql = "Update [HPStandard] Set Interest = " & dblHousingLoanInterest.ToString & " Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
                CheckDatabaseConnection()
                sqlCmd = New SqlCommand(StrSql, cnTpForms)
                sqlCmd.ExecuteNonQuery()
            End If
        End If


        'LIC Links here
        intLICCount = 0
        ' LICInvestmentTable and intLICCount are shared fields. The array takes indexes 0 to 100,
        ' so at most 101 policies fit; one more raises an error that ends the run through the
        ' handler.
        ReDim LICInvestmentTable(100)
        ' Only policies with both dates and a non-blank InstalmentDues are read, so the date
        ' fields below can be copied without NULL checks.
        StrSql = "Select LICPolicy,StartingDate,EndingDate,InstalmentDues,Premium From [Employee LIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & lnEmployeeID.ToString & _
        " And StartingDate Is Not Null And EndingDate Is Not Null And InstalmentDues Is Not Null And InstalmentDues <> ' '"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows = True Then
            Do While sqlReaderTPForms.Read = True
                intMonth = 0
                LICInvestmentTable(intLICCount).LIC = IIf(IsDBNull(sqlReaderTPForms(0)) = True, "", sqlReaderTPForms(0))
                LICInvestmentTable(intLICCount).StartingDate = sqlReaderTPForms(1)
                LICInvestmentTable(intLICCount).EndingDate = sqlReaderTPForms(2)
                LICInvestmentTable(intLICCount).IntstallmentDues = sqlReaderTPForms(3)
                LICInvestmentTable(intLICCount).Preium = IIf(IsDBNull(sqlReaderTPForms(4)) = True, 0, sqlReaderTPForms(4))
                ' FindPremiumMonths is given the financial year from the form's cboFinancialYear
                ' text rather than strFY, so both must name the same year.
                intMonth = FindPremiumMonths(LICInvestmentTable(intLICCount).StartingDate, LICInvestmentTable(intLICCount).EndingDate, Me.cboFinancialYear.Text, LICInvestmentTable(intLICCount).IntstallmentDues)
                ' The yearly premium depends on the mode: Monthly multiplies the months by the
                ' premium, Quarterly multiplies them by a third of it, and Annually takes the
                ' premium once. For example, a quarterly premium of 3000 over 12 months gives 12 ×
                ' 1000 = 12000. The mode names are compared case-sensitively.
                Select Case LICInvestmentTable(intLICCount).IntstallmentDues
                    Case Is = "Monthly"
                        lnPremium = Val(intMonth * Val(LICInvestmentTable(intLICCount).Preium))
                    Case Is = "Quarterly"
                        lnPremium = Val(intMonth * Val(LICInvestmentTable(intLICCount).Preium / 3))
                    Case Is = "Annually"
                        lnPremium = Val(LICInvestmentTable(intLICCount).Preium)
                End Select
                LICInvestmentTable(intLICCount).Preium = Val(lnPremium)
                intLICCount = intLICCount + 1
            Loop
            ' The array is trimmed to the policies read. The loop then adds one Life Insurance
            ' Premia row per policy, and each premium joins the 80CCE total.
            ReDim Preserve LICInvestmentTable(intLICCount - 1)

            For intLICCount = 0 To LICInvestmentTable.Length - 1
                row80CCEInvestment = tbl80CCEInvestment.NewRow
                row80CCEInvestment("AssesseeNo") = lnEmployeeAssesseeNo
                row80CCEInvestment("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                row80CCEInvestment("Investment") = InvestMent80CCESections.Life_Insurance_Premia
                row80CCEInvestment("InvestmentDesc") = Microsoft.VisualBasic.Left("Life Insurance Premia", 80)
                row80CCEInvestment("InvestmentAmt") = Val(LICInvestmentTable(intLICCount).Preium)
                row80CCEInvestment("DataFlag") = 1
                dblInvestmentDeduction = dblInvestmentDeduction + Val(LICInvestmentTable(intLICCount).Preium)
                tbl80CCEInvestment.Rows.Add(row80CCEInvestment)
            Next

        End If
        ' The reader is closed on both paths, because an open SqlDataReader keeps cnTpForms busy
        ' for the commands that follow.
        sqlReaderTPForms.Close()
        sqlCmdTPForms = Nothing
        StrSql = Nothing

        ' dsEmployeeDeclaration is loaded once, for the deductor and the starting year of strFY,
        ' and kept for later calls; a later call for another year reuses what was loaded first.
        If dsEmployeeDeclaration.Tables.Count = 0 Then
            Dim adEmployeeDeclaration As New SqlClient.SqlDataAdapter
            StrSql = "Select * From [Employee Declaration] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & Microsoft.VisualBasic.Left(strFY, 4) & "'"
            CheckDatabaseConnection()
            adEmployeeDeclaration = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adEmployeeDeclaration.Fill(dsEmployeeDeclaration, "EmployeeDeclaration")
        End If
        'Employee Declaration Links
        If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString).Length > 0 Then
            ' Each declared amount above 0 adds one row, taken from the first matching declaration
            ' row. The 80CCE amount goes to Investment80CCE with code 25 and the description
            ' Others, and it joins the 80CCE total.
            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0").Length > 0 Then
                'Rebate u/s 8cce
                row80CCEInvestment = tbl80CCEInvestment.NewRow
                row80CCEInvestment("AssesseeNo") = lnEmployeeAssesseeNo
                row80CCEInvestment("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                row80CCEInvestment("Investment") = 25
                row80CCEInvestment("InvestmentDesc") = Microsoft.VisualBasic.Left("Others", 80)
                row80CCEInvestment("InvestmentAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0")(0).Item("Int80CCE")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0")(0).Item("Int80CCE"))
                row80CCEInvestment("DataFlag") = 1
                dblInvestmentDeduction = dblInvestmentDeduction + IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0")(0).Item("Int80CCE")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0")(0).Item("Int80CCE"))
                tbl80CCEInvestment.Rows.Add(row80CCEInvestment)
            End If
            ' 80D, 80DD, 80DDB, 80E and 80GG go straight to Deduction, with equal gross and
            ' deductible amounts. Each description is cut to 30 characters, so "Maintenance &
            ' Treatment of Handicapped Dependant" is stored as its first 30.
            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0").Length > 0 Then
                'Rebate u/s 80D
                rowSalDeductions = tblSalDeductions.NewRow
                rowSalDeductions("AssesseeNo") = lnEmployeeAssesseeNo
                rowSalDeductions("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                rowSalDeductions("Deduction") = DedSections.SEC_80D
                rowSalDeductions("strDeduction") = Microsoft.VisualBasic.Left("Mediclaim Insurance Premium", 30)
                rowSalDeductions("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0")(0).Item("Int80D")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0")(0).Item("Int80D"))
                rowSalDeductions("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0")(0).Item("Int80D")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0")(0).Item("Int80D"))
                rowSalDeductions("DataFlag") = 1
                tblSalDeductions.Rows.Add(rowSalDeductions)
            End If
            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0").Length > 0 Then
                'Rebate u/s 80DD
                rowSalDeductions = tblSalDeductions.NewRow
                rowSalDeductions("AssesseeNo") = lnEmployeeAssesseeNo
                rowSalDeductions("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                rowSalDeductions("Deduction") = DedSections.SEC_80DD
                rowSalDeductions("strDeduction") = Microsoft.VisualBasic.Left("Maintenance & Treatment of Handicapped Dependant", 30)
                rowSalDeductions("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0")(0).Item("Int80DD")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0")(0).Item("Int80DD"))
                rowSalDeductions("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0")(0).Item("Int80DD")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0")(0).Item("Int80DD"))
                rowSalDeductions("DataFlag") = 1
                tblSalDeductions.Rows.Add(rowSalDeductions)
            End If
            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0").Length > 0 Then
                'Rebate u/s 80DDB
                rowSalDeductions = tblSalDeductions.NewRow
                rowSalDeductions("AssesseeNo") = lnEmployeeAssesseeNo
                rowSalDeductions("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                rowSalDeductions("Deduction") = DedSections.SEC_80DDB
                rowSalDeductions("strDeduction") = Microsoft.VisualBasic.Left("Medical Treatment of Specified Disease", 30)
                rowSalDeductions("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0")(0).Item("Int80DDB")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0")(0).Item("Int80DDB"))
                rowSalDeductions("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0")(0).Item("Int80DDB")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0")(0).Item("Int80DDB"))
                rowSalDeductions("DataFlag") = 1
                tblSalDeductions.Rows.Add(rowSalDeductions)
            End If
            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0").Length > 0 Then
                'Rebate u/s 80E
                rowSalDeductions = tblSalDeductions.NewRow
                rowSalDeductions("AssesseeNo") = lnEmployeeAssesseeNo
                rowSalDeductions("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                rowSalDeductions("Deduction") = DedSections.SEC_80E
                rowSalDeductions("strDeduction") = Microsoft.VisualBasic.Left("Repayment of Loan for Higher Education", 30)
                rowSalDeductions("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0")(0).Item("Int80E")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0")(0).Item("Int80E"))
                rowSalDeductions("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0")(0).Item("Int80E")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0")(0).Item("Int80E"))
                rowSalDeductions("DataFlag") = 1
                tblSalDeductions.Rows.Add(rowSalDeductions)
            End If
            ' Declared 80G goes to Donation with code 12, and it adds to the donation total that
            ' becomes the SEC_80G row.
            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0").Length > 0 Then
                'Rebate u/s 80G
                rowDonation = tblDonation.NewRow
                rowDonation("AssesseeNo") = lnEmployeeAssesseeNo
                rowDonation("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                rowDonation("Donation") = 12
                rowDonation("strDonation") = Microsoft.VisualBasic.Left("Donations deductible 100% of Qualifying amount", 30)
                rowDonation("DonationAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0).Item("Int80G")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0).Item("Int80G"))
                rowDonation("DonationQulifyAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0).Item("Int80G")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0).Item("Int80G"))
                rowDonation("DataFlag") = 1
                tblDonation.Rows.Add(rowDonation)
                dblDonationDeduction = dblDonationDeduction + IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0).Item("Int80G")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0).Item("Int80G"))
            End If

            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0").Length > 0 Then
                'Rebate u/s 80GG
                rowSalDeductions = tblSalDeductions.NewRow
                rowSalDeductions("AssesseeNo") = lnEmployeeAssesseeNo
                rowSalDeductions("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
                rowSalDeductions("Deduction") = DedSections.SEC_80GG
                rowSalDeductions("strDeduction") = Microsoft.VisualBasic.Left("Rent Paid for Residential Accomodation", 30)
                rowSalDeductions("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0")(0).Item("Int80GG")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0")(0).Item("Int80GG"))
                rowSalDeductions("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0")(0).Item("Int80GG")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0")(0).Item("Int80GG"))
                rowSalDeductions("DataFlag") = 1
                tblSalDeductions.Rows.Add(rowSalDeductions)
            End If

            'Income from other sources
            StrSql = ""
            ' For each description that has a positive income, the assessee's OthIncome rows for
            ' the year are deleted once, and then one row is inserted per entry with source code
            ' 36. The descriptions, cut to 50 characters, go in as parameters, while the amounts
            ' are written into the text.
            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc1 <> '' And OtherIncome1 >0").Length > 0 Then
                strOtherDesc1 = Microsoft.VisualBasic.Left(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc1<>'' And OtherIncome1>0")(0).Item("OtherDesc1"), 50)
                StrSql = "Delete From OthIncome Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
                StrSql = StrSql + vbCrLf + "Insert Into OthIncome (AssesseeNo,AY,MinorNo,OthIncomeSource,strOthIncomeSource,OthIncome,OthIncExpenses,OthIncExpensesDesc,OthIncTaxable,OthIncTDS,OthIncOthInfo)" & _
            " Values (" & lnEmployeeAssesseeNo.ToString & ",'" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "',0,36, @OtherDesc1, " & _
            dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc1<>'' And OtherIncome1>0")(0).Item("OtherIncome1").ToString & ",0,'',0,0,'')"
            End If
            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc2 <> '' And OtherIncome2 >0").Length > 0 Then
                strOtherDesc2 = Microsoft.VisualBasic.Left(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc2<>'' And OtherIncome2>0")(0).Item("OtherDesc2"), 50)
                If StrSql = "" Then
                    StrSql = "Delete From OthIncome Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
                    StrSql = StrSql + vbCrLf + "Insert Into OthIncome (AssesseeNo,AY,MinorNo,OthIncomeSource,strOthIncomeSource,OthIncome,OthIncExpenses,OthIncExpensesDesc,OthIncTaxable,OthIncTDS,OthIncOthInfo)" & _
                " Values (" & lnEmployeeAssesseeNo.ToString & ",'" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "',0,36, @OtherDesc2, " & _
                dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc2<>'' And OtherIncome2>0")(0).Item("OtherIncome2").ToString & ",0,'',0,0,'')"
                Else
                    StrSql = StrSql + vbCrLf + "Insert Into OthIncome (AssesseeNo,AY,MinorNo,OthIncomeSource,strOthIncomeSource,OthIncome,OthIncExpenses,OthIncExpensesDesc,OthIncTaxable,OthIncTDS,OthIncOthInfo)" & _
                 " Values (" & lnEmployeeAssesseeNo.ToString & ",'" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "',0,36, @OtherDesc2, " & _
                 dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc2<>'' And OtherIncome2>0")(0).Item("OtherIncome2").ToString & ",0,'',0,0,'')"
                End If

            End If

            ' The batch runs as one command, and both description parameters are bound every time.
            If Trim(StrSql) <> "" Then
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.Parameters.AddWithValue("@OtherDesc1", strOtherDesc1)
                sqlCmdTPForms.Parameters.AddWithValue("@OtherDesc2", strOtherDesc2)
                sqlCmdTPForms.ExecuteNonQuery()

                StrSql = "Select Heads From [IncomeHeads] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                ' When IncomeHeads has no row, a NULL Heads or a Heads of 1, it is replaced with a
                ' single row whose Heads is 17. ExecuteScalar runs again for each test.
                If IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar) = True, 1, sqlCmdTPForms.ExecuteScalar) = 1 Or sqlCmdTPForms.ExecuteScalar Is Nothing Then
                    sqlCmdTPForms = Nothing
                    'I18SQL = Checking If records Exists in Income Heads table for incorporation Of option heads
                    StrSql = "Delete From [IncomeHeads] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
                    StrSql = StrSql & vbCrLf & "Insert Into [IncomeHeads] (AssesseeNo,AY,Heads) Values (" & _
                    lnEmployeeAssesseeNo.ToString & ",'" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "',17)"
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.ExecuteNonQuery()
                End If
            End If
        End If
        'Employee Declaration Links ends here


        'Check whether the Links for Employee Investment is recorded or not if not inset into Investment80CCE table
        If dblInvestmentDeduction > 0 Then
            rowSalDeductions = tblSalDeductions.NewRow
            rowSalDeductions("AssesseeNo") = lnEmployeeAssesseeNo
            rowSalDeductions("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
            rowSalDeductions("Deduction") = DedSections.SEC_80CCE
            rowSalDeductions("strDeduction") = Microsoft.VisualBasic.Left("Investments & Deposits", 30)
            rowSalDeductions("DedGrossAmt") = dblInvestmentDeduction
            rowSalDeductions("DeductibleAmt") = dblInvestmentDeduction
            rowSalDeductions("DataFlag") = 1
            tblSalDeductions.Rows.Add(rowSalDeductions)
        End If
        If dblDonationDeduction > 0 Then
            rowSalDeductions = tblSalDeductions.NewRow
            rowSalDeductions("AssesseeNo") = lnEmployeeAssesseeNo
            rowSalDeductions("AY") = Microsoft.VisualBasic.Left(strAssesseeMentYear, 4)
            rowSalDeductions("Deduction") = DedSections.SEC_80G
            rowSalDeductions("strDeduction") = Microsoft.VisualBasic.Left("Donation", 30)
            rowSalDeductions("DedGrossAmt") = dblDonationDeduction
            rowSalDeductions("DeductibleAmt") = dblDonationDeduction
            rowSalDeductions("DataFlag") = 1
            tblSalDeductions.Rows.Add(rowSalDeductions)
        End If


        ' Heads is treated as bit flags and changed with Or, so other bits stay. Housing-loan
        ' interest or principal sets the bit for 2; for example, 17 Or 2 gives 19. The Update
        ' changes nothing when no IncomeHeads row exists.
        If dblHousingLoanInterest > 0 Or dblHousingLoanPrinciple > 0 Then
            Dim sqlCmd As New SqlCommand
            Dim sqlReader As SqlDataReader
            Dim yIncomeHead As Byte
            StrSql = "Select Heads from IncomeHeads Where AssesseeNo=" & lnAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
            CheckDatabaseConnection()
            sqlCmd = New SqlCommand(StrSql, cnTpForms)
            sqlCmd.CommandTimeout = 0
            sqlReader = sqlCmd.ExecuteReader
            If sqlReader.Read Then
                yIncomeHead = IIf(IsDBNull(sqlReader("Heads")) = True, 0, sqlReader("Heads"))
            Else
                yIncomeHead = 0
            End If
            sqlReader.Close()
            yIncomeHead = yIncomeHead Or 2
            StrSql = "Update IncomeHeads Set Heads=" & yIncomeHead.ToString & " Where AssesseeNo=" & lnAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
        End If

        'Check whether the Links for Salary Detail is recorded or not
        If tblSalAllowances.Rows.Count > 0 Then
            Dim sqlCmd As New SqlCommand
            Dim sqlReader As SqlDataReader
            Dim yIncomeHead As Byte
            StrSql = "Select Heads from IncomeHeads Where AssesseeNo=" & lnAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
            CheckDatabaseConnection()
            sqlCmd = New SqlCommand(StrSql, cnTpForms)
            sqlCmd.CommandTimeout = 0
            sqlReader = sqlCmd.ExecuteReader
            If sqlReader.Read Then
                yIncomeHead = IIf(IsDBNull(sqlReader("Heads")) = True, 0, sqlReader("Heads"))
            Else
                yIncomeHead = 0
            End If
            sqlReader.Close()
            yIncomeHead = yIncomeHead Or 1
            StrSql = "Update IncomeHeads Set Heads=" & yIncomeHead.ToString & " Where AssesseeNo=" & lnAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAssesseeMentYear, 4) & "'"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
        End If

        ' The SqlCommandBuilder derives an Insert from each adapter's Select, and Update sends the
        ' rows added in this run. SalAllowances, Investment80CCE, Donation, Deduction and
        ' SalDetail are written in that order, so a failure part way leaves the earlier ones
        ' saved.
        sqlQBuilder = New SqlCommandBuilder(adSalAllowances)
        adSalAllowances.Update(dsTaxpro, "SalAllowances")

        sqlQBuilder = New SqlCommandBuilder(ad80CCEInvestment)
        ad80CCEInvestment.Update(dsTaxpro, "Investment80CCE")

        sqlQBuilder = New SqlCommandBuilder(adDonation)
        adDonation.Update(dsTaxpro, "Donation")

        sqlQBuilder = New SqlCommandBuilder(adSalDeductions)
        adSalDeductions.Update(dsTaxpro, "SalDeductions")

        sqlQBuilder = New SqlCommandBuilder(adSalaryDetail)
        adSalaryDetail.Update(dsTaxpro, "SalaryDetail")

        ' AcceptChanges marks the rows as unchanged once they are stored.
        dsTaxpro.AcceptChanges()

        ' The house property tables are written last, from their own datasets; only rows added in
        ' this run need inserting, because the interest of an existing row was already updated
        ' directly.
        sqlQBuilder = New SqlCommandBuilder(adHouseProperty)
        adHouseProperty.Update(dsHouseProperty, "HouseProperty")
        dsHouseProperty.AcceptChanges()

        sqlQBuilder = New SqlCommandBuilder(adHP)
        adHP.Update(dsHP, "HPStandard")
        dsHP.AcceptChanges()

        ' The flag is set only after every write has succeeded; the error path jumps past it.
        blnTDSComputaedproperly = True

Exit_Handler:
        ' Both the normal exit and the error exit clean up here: the shared command and SQL text
        ' are cleared, and the shared reader is closed if it is set.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        Exit Sub

Err_Handler:
        ' The error is logged with the method name, and execution resumes at the cleanup, so the
        ' caller gets no exception. Rows deleted earlier stay deleted, and tables saved before the
        ' failure stay saved.
        Errors.LogError(Err.Description, "LinkInfoForTDSComputationOnGrossSalary", True)
        Resume Exit_Handler
    End Sub

End Class
