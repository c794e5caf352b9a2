' Turns one employee's monthly payroll results into the return tables for one assessment year:
' salary allowances, investments, donations, other deductions, salary detail and house-property
' interest. Each target table first has its computed rows (DataFlag=1) deleted. It is then
' reloaded empty through its own SqlDataAdapter, so new DataRows can be built in memory and
' inserted at the end by SqlCommandBuilder-generated commands. Input comes from the form-level
' datasets dsSalaryCalculated (read as one row per paid month), dsSalaryStructure and
' dsEmployeeDeclaration, plus housing-loan and LIC rows queried here. Investment and donation
' totals gather across all sources and become one summary deduction row each, and the outcome is
' reported through blnTDSComputaedproperly.
Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lnEmployeeID filters the payroll, loan, LIC and declaration data, while lnEmployeeAssesseeNo
    ''' keys every row written. strFY must hold the start year in its first four characters and the
    ''' end year at characters six to nine. Only the first four characters of strAssessementYear are
    ''' stored as AY. blnPhysicallyHandicapped affects only the transport allowance row, and
    ''' intIsOptForNewTaxSlabUnderSec115BAC = 1 zeroes professional tax.
    ''' </summary>
    Public Sub LinkInfoForTDSComputation(ByVal lnEmployeeID As Long, ByVal lnEmployeeAssesseeNo As Long, ByVal strFY As String, ByVal strAssessementYear As String, ByVal blnPhysicallyHandicapped As Boolean, ByVal intIsOptForNewTaxSlabUnderSec115BAC As Integer)
        Try
            ' These adapters are kept as locals because each one is reused at the end, with a
            ' command builder, to write its table's added rows back; the SELECT each is built with
            ' decides the generated INSERT.
            Dim rsSalAllow As New SqlClient.SqlDataAdapter
            Dim rsSalDed As New SqlClient.SqlDataAdapter
            Dim rsInvestment80CCE As New SqlClient.SqlDataAdapter
            Dim rsDonation As New SqlClient.SqlDataAdapter
            Dim rsSaldetail As New SqlClient.SqlDataAdapter
            Dim rsEmployeeAsLoaneeRepayment As New SqlClient.SqlDataAdapter
            Dim rsEnding As New SqlClient.SqlDataAdapter

            ' The table names given to Fill here ("SalAllowances", "Investment80CCE", "Donation",
            ' "SalDeductions", "SalaryDetail") must match the names passed to Update at the end,
            ' or the write-back fails.
            Dim dsTDSComputation As New DataSet
            Dim SalAllowancesTable As New DataTable
            Dim SalDeductionTable As New DataTable
            Dim Investment80CCETable As New DataTable
            Dim DonationTable As New DataTable
            Dim SaldetailTable As New DataTable
            Dim HousePropertyTable As New DataTable
            Dim EmployeeInfoTable As New DataTable
            Dim rsTDSForm16 As New SqlClient.SqlDataAdapter
            Dim SalAllowancesRow As DataRow, SaldeductionRow As DataRow
            Dim Investment80CCERow As DataRow, DonationRow As DataRow
            Dim SaldetailRow As DataRow, TDSForm16Row As DataRow, OtherIncomeRow As DataRow
            Dim dblSalaryComponentAmount As Double, dblSalaryComponentAmountFBP As Double
            Dim strSalaryHead As String, strDeductionHead As String, strSalaryComponent As String
            Dim strDeductionComponent As String
            Dim i, j As Integer
            Dim dblAnnualAmount As Double
            Dim intMinorCount As Integer
            Dim dblTotalAmount As Double, dblSalaryExemptAmount As Double, dblTotalSalaryExempt As Double
            Dim HousingLoanTable As New DataTable
            Dim dsHousingLoan As New DataSet
            Dim rsHouseProp As New SqlClient.SqlDataAdapter
            Dim dsHouseProp As New DataSet
            Dim rsHPStandard As New SqlClient.SqlDataAdapter
            Dim dsHPStandard As New DataSet
            Dim dblInvestment80CCE As Double, dblTotalDonation As Double
            Dim dtMonthOfLeaving As String
            Dim intMonthIndexEmp As Integer, intSerialNo As Int16
            Dim dblPT, dblTDS As Double, intHRAMonth As Integer, dblHRAAmt As Double
            Dim intMonthInsurance As Integer, dblLICPremia As Double
            Dim rsEmployeeInfo As New SqlClient.SqlDataAdapter
            Dim dblEmployeeProvidFund As Double

            ' Fetches the deductor's housing-loan instalments for the twelve months of the year:
            ' APR to DEC labelled with the start year from strFY and JAN to MAR with the end year.
            ' If strFY is shorter than nine characters, Substring throws and the Catch records
            ' failure. Rows for every employee come back and are filtered by EmployeeID later.
            StrSql = "Select * From [Employee Loan Intstallment details] Where DeductorAssesseeNo =" & intDeductorAssesseeNo.ToString & " And LoanID='Housing Loan' And InstallmentDues IN ( 'APR-" & strFY.Substring(0, 4).ToString & "', 'MAY-" & strFY.Substring(0, 4).ToString & "', 'JUN-" & strFY.Substring(0, 4).ToString & "', 'JUL-" & strFY.Substring(0, 4).ToString & "', 'AUG-" & strFY.Substring(0, 4).ToString & "', 'SEP-" & strFY.Substring(0, 4).ToString & "', 'OCT-" & strFY.Substring(0, 4).ToString & "', 'NOV-" & strFY.Substring(0, 4).ToString & "', 'DEC-" & strFY.Substring(0, 4).ToString & "', 'JAN-" & strFY.Substring(5, 4).ToString & "', 'FEB-" & strFY.Substring(5, 4).ToString & "', 'MAR-" & strFY.Substring(5, 4).ToString & "')"
            CheckDatabaseConnection()
            Dim rsHousingLoan As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            rsHousingLoan.Fill(dsHousingLoan, "HousingLoan")
            HousingLoanTable = dsHousingLoan.Tables("HousingLoan")

            ' House property rows are only read, not deleted, so a placeholder row is added
            ' further down only when this select returns none.
            StrSql = "Select * From [HouseProperty] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "'"
            CheckDatabaseConnection()
            rsHouseProp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            rsHouseProp.Fill(dsHouseProp, "HouseProperty")
            HousePropertyTable = dsHouseProp.Tables("HouseProperty")

            ' The HPStandard rows decide a later branch: with none, a new row carrying the loan
            ' interest is appended; otherwise the Interest column of the existing rows is updated
            ' in place.
            StrSql = "Select * From [HPStandard] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "'"
            CheckDatabaseConnection()
            rsHPStandard = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            rsHPStandard.Fill(dsHPStandard, "HPStandard")
            Dim HPStandardTable As DataTable = dsHPStandard.Tables("HPStandard")
            'Delete the Allowances
            StrSql = "Delete From SalAllowances Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' And DataFlag=1"
            ' Removing the rows marked DataFlag=1 first lets the computation be rerun without
            ' doubling earlier results; rows with any other DataFlag remain untouched.
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' A CommandTimeout of 0 lets the delete run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()

            ' After the delete this select returns no rows. It gives the table the database schema
            ' for NewRow, and it gives rsSalAllow the SelectCommand from which the command builder
            ' derives its INSERT.
            StrSql = "Select * From SalAllowances Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' And DataFlag=1 "
            CheckDatabaseConnection()
            rsSalAllow = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            rsSalAllow.Fill(dsTDSComputation, "SalAllowances")
            SalAllowancesTable = dsTDSComputation.Tables("SalAllowances")


            'Delete the Investment
            StrSql = "Delete From [Investment80CCE] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' And DataFlag=1"
            ' Same delete-then-reload pattern as the allowances; investment rows from payroll, PF,
            ' housing principal, LIC and declarations all collect in this table.
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()

            StrSql = "Select * From [Investment80CCE] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' And DataFlag=1"
            CheckDatabaseConnection()
            rsInvestment80CCE = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            rsInvestment80CCE.Fill(dsTDSComputation, "Investment80CCE")
            Investment80CCETable = dsTDSComputation.Tables("Investment80CCE")

            'Clear the donation
            StrSql = "Delete From [Donation] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' And DataFlag=1"
            ' Donation rows come from 80G payroll heads and the declared 80G amount, and both also
            ' feed dblTotalDonation.
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()

            StrSql = "Select * From [Donation] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' And DataFlag=1"
            CheckDatabaseConnection()
            rsDonation = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            rsDonation.Fill(dsTDSComputation, "Donation")
            DonationTable = dsTDSComputation.Tables("Donation")

            'Delete the Deduction
            StrSql = "Delete From [Deduction] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' And DataFlag=1"
            ' The Deduction table receives the per-section declaration rows and the two summary
            ' rows built near the end.
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()

            StrSql = "Select * From [Deduction] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' And DataFlag=1"
            CheckDatabaseConnection()
            rsSalDed = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            ' The table is stored under "SalDeductions", not "Deduction", and that is the name the
            ' later Update uses.
            rsSalDed.Fill(dsTDSComputation, "SalDeductions")
            SalDeductionTable = dsTDSComputation.Tables("SalDeductions")


            ' This delete has no DataFlag filter, so every salary-detail row for the assessee and
            ' year is removed and exactly one is rebuilt below. It runs without a connection check
            ' and relies on the previous one.
            StrSql = "Delete From SalDetail Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' "
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()

            ' Returns an empty table with the SalDetail schema, into which the single computed row
            ' is added later.
            StrSql = "Select * From SalDetail Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "' "
            rsSaldetail = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            rsSaldetail.Fill(dsTDSComputation, "SalaryDetail")
            SaldetailTable = dsTDSComputation.Tables("SalaryDetail")

            'Fill the Data Table
            StrSql = "Select EmployeeId, NoOfChild From EmployeeInfo Where DeductorId=" & intDeductorId.ToString
            CheckDatabaseConnection()
            rsEmployeeInfo = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            rsEmployeeInfo.Fill(dsTDSComputation, "EmployeeInfo")
            EmployeeInfoTable = dsTDSComputation.Tables("EmployeeInfo")


            ' LeavingDate is read as text through ExecuteScalar; a DBNull result becomes an empty
            ' string on the next line.
            StrSql = "Select LeavingDate from EmployeeInfo Where EmployeeID=" & lnEmployeeID.ToString
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            Dim objMonthOfLeaving As Object = sqlCmdTPForms.ExecuteScalar
            dtMonthOfLeaving = IIf(IsDBNull(objMonthOfLeaving) = True, "", objMonthOfLeaving)
            ' A leaving month is taken only when the leaving date text contains either year of
            ' strFY. Characters four and five are read as the month number, so text shaped like
            ' "xx-07-yyyy" gives 7, which GetMonthIndex then converts.
            If String.IsNullOrEmpty(dtMonthOfLeaving) = False And (dtMonthOfLeaving.Contains(strFY.Substring(0, 4)) Or dtMonthOfLeaving.Contains(strFY.Substring(5))) Then
                intMonthIndexEmp = Convert.ToInt32(dtMonthOfLeaving.Trim.Substring(3, 2))
                intMonthIndexEmp = GetMonthIndex(intMonthIndexEmp)
            End If
            'No Need to Insert Seperate Mpnths
            If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length = 0 Then
                blnTDSComputaedproperly = False
                Exit Sub
            End If

            ' Each structure row may name a salary head, a deduction head, or both; the two parts
            ' are handled independently within the same pass.
            For i = 0 To dsSalaryStructure.Tables(0).Rows.Count - 1
                strSalaryHead = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("SalaryDetails")) = True, "", dsSalaryStructure.Tables(0).Rows(i)("SalaryDetails"))
                strDeductionHead = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("DeductionDetails")) = True, "", dsSalaryStructure.Tables(0).Rows(i)("DeductionDetails"))
                If Trim(strSalaryHead) <> "" Then
                    ' HRA gets no allowance row; its yearly sum and month count are kept and
                    ' written into SalDetail as a monthly average further down.
                    If UCase(strSalaryHead) = "HRA" Then
                        If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length > 0 Then
                            dblHRAAmt = dsSalaryCalculated.Tables(0).Compute("Sum(HRA)", "EmployeeID=" & lnEmployeeID.ToString & "")
                            intHRAMonth = dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length
                        End If
                    Else
                        If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length > 0 Then
                            ' Both accumulators reset for each head, so one head's exemption or
                            ' annual total never carries into the next head's row.
                            dblTotalSalaryExempt = 0
                            dblAnnualAmount = 0

                            SalAllowancesRow = SalAllowancesTable.NewRow
                            ' One pass per payroll month; the same Select is re-run each time and
                            ' returns the same rows in the same order.
                            For j = 0 To dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length - 1
                                ' The head name doubles as a column name in dsSalaryCalculated, so
                                ' every salary head in the structure must exist as a column there
                                ' or the indexer throws.
                                dblSalaryComponentAmount = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "")(j)(strSalaryHead)), 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "")(j)(strSalaryHead))
                                'Deduct the FBP
                                If dsSalaryStructure.Tables(0).Select("SalaryDetails='" & strSalaryHead & "' And FBPApplicable=1").Length > 0 And blnFBPActivated = True Then
                                    dblSalaryComponentAmount = dblSalaryComponentAmount - IIf(IsDBNull(dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "")(j)(strSalaryHead & " FBP")), 0, dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "")(j)(strSalaryHead & " FBP"))
                                    dblSalaryComponentAmount = IIf(dblSalaryComponentAmount <= 0, 0, dblSalaryComponentAmount)
                                End If
                                dblSalaryExemptAmount = 0
                                ' A null ExemptStatus becomes -1, which matches neither named
                                ' status and falls to Case Else.
                                Select Case IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus")) = True, -1, dsSalaryStructure.Tables(0).Rows(i)("ExemptStatus"))
                                    Case SalaryExemptStatus.Exempt_on_Rate
                                        ' A positive percentage takes precedence over a fixed
                                        ' ExemptIncome. For example, 10000 at 40 percent makes
                                        ' 4000 exempt for the month and leaves 6000 taxable.
                                        If IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage")) > 0 Then
                                            dblSalaryExemptAmount = dblSalaryComponentAmount * (dsSalaryStructure.Tables(0).Rows(i)("ExemptIncomePercentage") / 100)
                                            dblTotalSalaryExempt = dblTotalSalaryExempt + dblSalaryExemptAmount
                                        ElseIf IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) = True, 0, dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")) > 0 Then
                                            ' The fixed amount is applied once per payroll month,
                                            ' so 1600 over twelve months adds 19200 to the exempt
                                            ' total even when a month's pay is smaller.
                                            dblSalaryExemptAmount = dsSalaryStructure.Tables(0).Rows(i)("ExemptIncome")
                                            dblTotalSalaryExempt = dblTotalSalaryExempt + dblSalaryExemptAmount
                                        End If
                                    ' Wholly exempt heads subtract nothing here; only OtherInfo is
                                    ' set to zero.
                                    Case SalaryExemptStatus.Wholly_Exempt
                                        intMinorCount = 0
                                    ' The Exempt_on_Rate branch leaves intMinorCount alone, so
                                    ' that head's OtherInfo holds whatever the previous head set.
                                    Case Else
                                        If Trim(UCase(strSalaryHead)) = UCase("Conveyance Allowance") Then
                                            intMinorCount = 0
                                        ElseIf Trim(UCase(strSalaryHead)) = UCase("Children Education Allowance") Then
                                            If EmployeeInfoTable.Select("EmployeeID=" & lnEmployeeID.ToString & "").Length > 0 Then
                                                ' Val turns a null or non-numeric NoOfChild into 0.
                                                intMinorCount = Val(EmployeeInfoTable.Select("EmployeeID=" & lnEmployeeID.ToString & "")(0)("NoOfChild"))
                                            Else
                                                intMinorCount = 0
                                            End If
                                        Else
                                            intMinorCount = 1
                                        End If
                                End Select

                                ' The taxable part after exemption is clamped at zero before it is
                                ' added to the annual amount.
                                dblSalaryComponentAmount = IIf(dblSalaryComponentAmount - dblSalaryExemptAmount < 0, 0, dblSalaryComponentAmount - dblSalaryExemptAmount)
                                dblAnnualAmount = dblAnnualAmount + dblSalaryComponentAmount
                            Next j
                            SalAllowancesRow("AssesseeNo") = lnEmployeeAssesseeNo
                            SalAllowancesRow("AY") = Strings.Left(strAssessementYear, 4)
                            ' Transport Allowance is stored under the Conveyance Allowance
                            ' component. OtherInfo then flags physical handicap (1 or 0) instead
                            ' of a minor count.
                            If UCase(strSalaryHead) = "TRANSPORT ALLOWANCE" Then
                                SalAllowancesRow("SalComponent") = SalaryHeads.Conveyance_Allowance
                                SalAllowancesRow("strSalComponent") = Strings.Left("Conveyance Allowance", 30)
                                If blnPhysicallyHandicapped = True Then
                                    SalAllowancesRow("OtherInfo") = 1
                                Else
                                    SalAllowancesRow("OtherInfo") = 0
                                End If
                            Else
                                ' FindSalaryComponent maps the head name to a component code, and
                                ' the stored name is cut to 30 characters to fit the column.
                                SalAllowancesRow("SalComponent") = FindSalaryComponent(strSalaryHead)
                                SalAllowancesRow("strSalComponent") = Strings.Left(strSalaryHead, 30)
                                SalAllowancesRow("OtherInfo") = intMinorCount
                            End If
                            dblSalaryComponentAmountFBP = Math.Round(dblSalaryComponentAmountFBP, 2)
                            ' Months is the number of payroll rows for the employee, not the
                            ' number of months with a non-zero amount.
                            SalAllowancesRow("Months") = dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length
                            If Trim(UCase(strSalaryHead)) = UCase("Children Education Allowance") Then
                                ' For Children Education Allowance the Amount is the rounded
                                ' monthly average: 24000 over 12 months gives 2000. Math.Round
                                ' rounds halves to even.
                                SalAllowancesRow("Amount") = Math.Round(dblAnnualAmount / dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length)
                            Else
                                SalAllowancesRow("Amount") = dblSalaryComponentAmountFBP
                            End If
                            ' Total carries the annual taxable amount after exemptions, summed
                            ' over every month.
                            SalAllowancesRow("Total") = dblAnnualAmount
                            SalAllowancesRow("DataFlag") = 1
                            SalAllowancesTable.Rows.Add(SalAllowancesRow)

                            ' When any exemption was found, a second row records it under
                            ' Other_Specify with the same head name and the exempt sum as Total.
                            ' It is skipped when LicenseTPCRN equals the fixed value compared
                            ' here.
                            If dblTotalSalaryExempt > 0 And LicenseTPCRN <> "1523461907" Then
                                SalAllowancesRow = SalAllowancesTable.NewRow
                                SalAllowancesRow("AssesseeNo") = lnEmployeeAssesseeNo
                                SalAllowancesRow("AY") = Strings.Left(strAssessementYear, 4)
                                SalAllowancesRow("SalComponent") = SalaryHeads.Other_Specify
                                SalAllowancesRow("strSalComponent") = Strings.Left(strSalaryHead, 30)
                                SalAllowancesRow("OtherInfo") = 0
                                dblSalaryComponentAmountFBP = Math.Round(dblSalaryComponentAmountFBP, 2)
                                SalAllowancesRow("Months") = dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length
                                SalAllowancesRow("Amount") = dblSalaryComponentAmountFBP
                                SalAllowancesRow("Total") = dblTotalSalaryExempt
                                SalAllowancesRow("DataFlag") = 1
                                SalAllowancesTable.Rows.Add(SalAllowancesRow)
                            End If
                        End If
                    End If
                End If
                ' Deduction heads are read only when payroll rows exist, which always holds here
                ' because of the earlier exit.
                If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length > 0 Then
                    If Trim(strDeductionHead) <> "" Then
                        ' DeductionSection picks the destination table; sections other than the
                        ' ones listed produce no row.
                        Select Case IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i)("DeductionSection")) = True, "", dsSalaryStructure.Tables(0).Rows(i)("DeductionSection"))
                            Case "80CCE", "80CCD", "80C"
                                strDeductionComponent = strDeductionHead
                                ' Wrapping the name in brackets lets DataTable.Compute accept
                                ' column names that contain spaces. strDeductionComponent keeps
                                ' the plain name for the code lookup and the description.
                                strDeductionHead = "[" & strDeductionHead & "]"
                                ' The column is summed over all months; Compute yields DBNull when
                                ' no value is present, and that becomes 0. A zero or negative sum
                                ' adds no row.
                                dblInvestment80CCE = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(" & strDeductionHead & ")", "EmployeeID=" & lnEmployeeID.ToString & "")) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(" & strDeductionHead & ")", "EmployeeID=" & lnEmployeeID.ToString & ""))
                                If dblInvestment80CCE > 0 Then
                                    Investment80CCERow = Investment80CCETable.NewRow
                                    Investment80CCERow("AssesseeNo") = lnEmployeeAssesseeNo
                                    Investment80CCERow("AY") = Strings.Left(strAssessementYear, 4)
                                    Investment80CCERow("Investment") = Find80CCESectionCode(strDeductionComponent)
                                    Investment80CCERow("InvestmentDesc") = Strings.Left(strDeductionComponent, 80)
                                    Investment80CCERow("InvestmentAmt") = dblInvestment80CCE
                                    Investment80CCERow("DataFlag") = 1
                                    ' Each payroll investment also feeds dblTotalAmount, which
                                    ' later becomes the single summary 80CCE deduction row.
                                    dblTotalAmount = dblTotalAmount + dblInvestment80CCE
                                    Investment80CCETable.Rows.Add(Investment80CCERow)
                                End If
                            Case "80G"
                                strDeductionComponent = strDeductionHead
                                strDeductionHead = "[" & strDeductionHead & "]"
                                ' 80G heads follow the same sum, but go to the donation table with
                                ' the qualifying amount equal to the full amount.
                                dblInvestment80CCE = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(" & strDeductionHead & ")", "EmployeeID=" & lnEmployeeID.ToString & "")) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(" & strDeductionHead & ")", "EmployeeID=" & lnEmployeeID.ToString & ""))
                                If dblInvestment80CCE > 0 Then
                                    DonationRow = DonationTable.NewRow
                                    DonationRow("AssesseeNo") = lnEmployeeAssesseeNo
                                    DonationRow("AY") = Strings.Left(strAssessementYear, 4)
                                    DonationRow("Donation") = Find80GSectionCode(strDeductionComponent)
                                    DonationRow("strDonation") = Strings.Left(strDeductionComponent, 30)
                                    DonationRow("DonationAmt") = dblInvestment80CCE
                                    DonationRow("DonationQulifyAmt") = dblInvestment80CCE
                                    DonationRow("DataFlag") = 1
                                    DonationTable.Rows.Add(DonationRow)
                                    ' The running donation total later produces the summary 80G
                                    ' deduction row.
                                    dblTotalDonation = dblTotalDonation + dblInvestment80CCE
                                End If
                        End Select
                    End If
                End If
            Next i
            'Insert for other Components
            If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length > 0 Then
                ' Commission comes from SpecialCommission, and Months counts only months with a
                ' positive value. For example, 5000 paid in three months gives an Amount and Total
                ' of 15000 and Months of 3.
                dblSalaryComponentAmount = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(SpecialCommission)", "EmployeeID=" & lnEmployeeID.ToString & " And SpecialCommission >0")) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(SpecialCommission)", "EmployeeID=" & lnEmployeeID.ToString & ""))
                If dblSalaryComponentAmount > 0 Then
                    SalAllowancesRow = SalAllowancesTable.NewRow
                    SalAllowancesRow("AssesseeNo") = lnEmployeeAssesseeNo
                    SalAllowancesRow("AY") = Strings.Left(strAssessementYear, 4)
                    SalAllowancesRow("SalComponent") = SalaryHeads.Commission
                    SalAllowancesRow("strSalComponent") = Strings.Left("Commission", 30)
                    SalAllowancesRow("Months") = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(SpecialCommission)", "EmployeeID=" & lnEmployeeID.ToString & "")) = True, 0, dsSalaryCalculated.Tables(0).Compute("Count(SpecialCommission)", "EmployeeID=" & lnEmployeeID.ToString & " And SpecialCommission > 0 "))
                    SalAllowancesRow("Amount") = dblSalaryComponentAmount
                    SalAllowancesRow("Total") = dblSalaryComponentAmount
                    SalAllowancesRow("OtherInfo") = 0
                    SalAllowancesRow("DataFlag") = 1
                    SalAllowancesTable.Rows.Add(SalAllowancesRow)
                End If
                ' The employee PF summed over the year becomes a Recognised Provident Fund
                ' investment and is added to the 80CCE total.
                dblEmployeeProvidFund = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(PF)", "EmployeeID=" & lnEmployeeID.ToString & "")) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(PF)", "EmployeeID=" & lnEmployeeID.ToString & ""))
                If dblEmployeeProvidFund > 0 Then
                    Investment80CCERow = Investment80CCETable.NewRow
                    Investment80CCERow("AssesseeNo") = lnEmployeeAssesseeNo
                    Investment80CCERow("AY") = Strings.Left(strAssessementYear, 4)
                    Investment80CCERow("Investment") = InvestMent80CCESections.Recognised_Provident_Fund
                    Investment80CCERow("InvestmentDesc") = Strings.Left("Recognised Provident Fund", 80)
                    Investment80CCERow("InvestmentAmt") = dblEmployeeProvidFund
                    Investment80CCERow("DataFlag") = 1
                    Investment80CCETable.Rows.Add(Investment80CCERow)
                    dblTotalAmount = dblTotalAmount + dblEmployeeProvidFund
                End If
                ' Principal repaid in this year's instalments. dblHousingLoanPrinciple is declared
                ' outside this method, so the Else reset stops a previous employee's value from
                ' carrying over into this row and into the income-head step at the end.
                If HousingLoanTable.Select("EmployeeID =" & lnEmployeeID.ToString).Length > 0 Then
                    dblHousingLoanPrinciple = IIf(IsDBNull(HousingLoanTable.Compute("Sum(PrincipleSum)", "EmployeeID=" & lnEmployeeID.ToString & "")) = True, 0, HousingLoanTable.Compute("Sum(PrincipleSum)", "EmployeeID=" & lnEmployeeID.ToString & ""))
                Else
                    dblHousingLoanPrinciple = 0
                End If

                ' A positive principal becomes a House Loan Repayment investment row and raises
                ' the 80CCE total.
                If dblHousingLoanPrinciple > 0 Then
                    Investment80CCERow = Investment80CCETable.NewRow
                    Investment80CCERow("AssesseeNo") = lnEmployeeAssesseeNo
                    Investment80CCERow("AY") = Strings.Left(strAssessementYear, 4)
                    Investment80CCERow("Investment") = InvestMent80CCESections.House_Loan_Repayment_HBA
                    Investment80CCERow("InvestmentDesc") = Strings.Left("House Loan Repayment (HBA)", 80)
                    Investment80CCERow("InvestmentAmt") = dblHousingLoanPrinciple
                    Investment80CCERow("DataFlag") = 1
                    dblTotalAmount = dblTotalAmount + dblHousingLoanPrinciple
                    Investment80CCETable.Rows.Add(Investment80CCERow)
                End If

                ' Under the new slab option, professional tax is written as zero whatever payroll
                ' deducted.
                If intIsOptForNewTaxSlabUnderSec115BAC = 1 Then
                    dblPT = 0
                Else
                    dblPT = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(PT)", "EmployeeID=" & lnEmployeeID.ToString & "")) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(PT)", "EmployeeID=" & lnEmployeeID.ToString & ""))
                End If

                ' TDS is the sum deducted over all payroll months and goes to SalTDS.
                dblTDS = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(TDS)", "EmployeeID=" & lnEmployeeID.ToString & "")) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(TDS)", "EmployeeID=" & lnEmployeeID.ToString & ""))
                ' HRA is stored as a monthly average: 60000 over 12 months gives 5000. When no HRA
                ' head exists, both values stay zero and no division happens.
                If dblHRAAmt > 0 Then
                    dblHRAAmt = Math.Round(dblHRAAmt / intHRAMonth, 2)
                End If
                ' Exactly one SalDetail row is built per run; only the first HRA slot is used and
                ' the second is zeroed.
                TDSForm16Row = SaldetailTable.NewRow
                TDSForm16Row("AssesseeNo") = lnEmployeeAssesseeNo
                TDSForm16Row("AY") = Strings.Left(strAssessementYear, 4)
                TDSForm16Row("ProfTax") = dblPT
                TDSForm16Row("SalTDS") = dblTDS
                TDSForm16Row("SalFromForm16") = 0
                TDSForm16Row("HRA1") = dblHRAAmt
                TDSForm16Row("HRAM1") = intHRAMonth
                TDSForm16Row("HRA2") = 0
                TDSForm16Row("HRAM2") = 0
                ' When rent was recorded, the monthly average over all payroll months is stored:
                ' 96000 over 12 gives 8000 with RentPaidM1 = 12. With no rent, only RentedHouse =
                ' 0 is set.
                If IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Sum(RentPaid)", "EmployeeID=" & lnEmployeeID.ToString & "")) = True, 0, dsSalaryCalculated.Tables(0).Compute("Sum(RentPaid)", "EmployeeID=" & lnEmployeeID.ToString & "")) > 0 Then
                    TDSForm16Row("RentedHouse") = 1
                    TDSForm16Row("RentPaid1") = Math.Round(dsSalaryCalculated.Tables(0).Compute("Sum(RentPaid)", "EmployeeID=" & lnEmployeeID.ToString & "") / dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length)
                    TDSForm16Row("RentPaidM1") = dsSalaryCalculated.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & "").Length
                Else
                    TDSForm16Row("RentedHouse") = 0
                End If
                SaldetailTable.Rows.Add(TDSForm16Row)

                'Add the Housing Loan
                If HousingLoanTable.Select("EmployeeID =" & lnEmployeeID.ToString).Length > 0 Then
                    ' The interest column is read under the name "Inerest" exactly as it appears
                    ' here. dblHousingLoanInterest is also declared outside this method and is
                    ' reset when there are no instalments.
                    dblHousingLoanInterest = IIf(IsDBNull(HousingLoanTable.Compute("Sum(Inerest)", "EmployeeID=" & lnEmployeeID.ToString & "")) = True, 0, HousingLoanTable.Compute("Sum(Inerest)", "EmployeeID=" & lnEmployeeID.ToString & ""))
                Else
                    dblHousingLoanInterest = 0
                End If

                If dblHousingLoanInterest > 0 Then
                    ' A house-property header row claiming one property is added only when none
                    ' exists for this assessee and year, so rerunning never adds a second one.
                    If HousePropertyTable.Rows.Count = 0 Then
                        OtherIncomeRow = HousePropertyTable.NewRow
                        OtherIncomeRow("AssesseeNo") = lnEmployeeAssesseeNo
                        OtherIncomeRow("AY") = Strings.Left(strAssessementYear, 4)
                        OtherIncomeRow("NoProperty") = 1
                        OtherIncomeRow("NoUnits") = 0
                        OtherIncomeRow("UnrealisedRent") = 0
                        OtherIncomeRow("ArrearsRent") = 0
                        OtherIncomeRow("HPShareFromAOP") = 0
                        OtherIncomeRow("HPShareFromAOPDesc") = ""
                        OtherIncomeRow("HPTDS") = 0
                        HousePropertyTable.Rows.Add(OtherIncomeRow)
                    End If
                    ' With no HPStandard row, a new one is filled with zeros, empty strings and
                    ' "%" for the three percentage fields, plus the loan interest.
                    If HPStandardTable.Rows.Count = 0 Then
                        Dim HPStandardRow As DataRow
                        HPStandardRow = HPStandardTable.NewRow
                        HPStandardRow("AssesseeNo") = lnEmployeeAssesseeNo
                        HPStandardRow("AY") = Strings.Left(strAssessementYear, 4)

                        HPStandardRow("PropertyType") = 0
                        HPStandardRow("strPropertyType") = ""
                        HPStandardRow("Address") = ""
                        HPStandardRow("City") = ""
                        HPStandardRow("PercentLetOut") = "%"
                        HPStandardRow("PercentSO") = "%"
                        HPStandardRow("PercentBuss") = "%"
                        HPStandardRow("ResonableRent") = 0
                        HPStandardRow("Rent") = 0
                        HPStandardRow("MunicipalTax") = 0
                        HPStandardRow("NetAnnualValue") = 0
                        HPStandardRow("OtherDeduction") = 0
                        HPStandardRow("OtherDeductionAmount") = 0
                        HPStandardRow("State") = ""
                        HPStandardRow("PIN") = ""
                        HPStandardRow("TenantName") = ""
                        HPStandardRow("TenantPAN") = ""
                        HPStandardRow("IntRate") = ""
                        HPStandardRow("PreConstInt") = 0
                        HPStandardRow("CapBorrowedDuring") = 1
                        HPStandardRow("Interest") = dblHousingLoanInterest
                        HPStandardTable.Rows.Add(HPStandardRow)
                    Else
                        ' When HPStandard rows already exist, their Interest is overwritten at
                        ' once by SQL for every row of this assessee and year, outside the adapter
                        ' update at the end.
                        Dim sqlCmdHPStandard As New SqlClient.SqlCommand
                        StrSql = "Update [HPStandard] Set Interest = " & dblHousingLoanInterest.ToString & " Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "'"
                        CheckDatabaseConnection()
                        sqlCmdHPStandard = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdHPStandard.ExecuteNonQuery()
                    End If
                End If
            End If
            'Check and Insert for the LIC
            intLICCount = 0
            ' ReDim gives indices 0 to 100, so up to 101 policies fit; one more raises an index
            ' error that the Catch records as failure.
            ReDim LICInvestmentTable(100)
            ' Only policies with a start date, end date and a non-blank instalment frequency are
            ' considered.
            StrSql = "Select LICPolicy,StartingDate,EndingDate,InstalmentDues,Premium From [Employee LIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & lnEmployeeID.ToString & " And StartingDate Is Not Null And EndingDate Is Not Null And InstalmentDues Is Not Null And InstalmentDues <> ' '"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read = True
                    intMonth = 0
                    LICInvestmentTable(intLICCount).LIC = IIf(IsDBNull(sqlReaderTPForms(0)) = True, "", sqlReaderTPForms(0))
                    LICInvestmentTable(intLICCount).StartingDate = sqlReaderTPForms(1)
                    LICInvestmentTable(intLICCount).EndingDate = sqlReaderTPForms(2)
                    LICInvestmentTable(intLICCount).IntstallmentDues = sqlReaderTPForms(3)
                    LICInvestmentTable(intLICCount).Preium = IIf(IsDBNull(sqlReaderTPForms(4)) = True, 0, sqlReaderTPForms(4))
                    ' FindPremiumMonths receives cboFinancialYear.Text rather than strFY, so the
                    ' combo must show the same year that is being computed.
                    intMonth = FindPremiumMonths(LICInvestmentTable(intLICCount).StartingDate, LICInvestmentTable(intLICCount).EndingDate, cboFinancialYear.Text, LICInvestmentTable(intLICCount).IntstallmentDues)
                    ' Monthly premiums are multiplied by the covered months. Quarterly ones use a
                    ' third of the premium per month, so nine months at 3000 gives 9000. Annual
                    ' premiums count once regardless of months, and any other frequency keeps
                    ' lnPremium's previous value.
                    Select Case LICInvestmentTable(intLICCount).IntstallmentDues
                        Case "Monthly"
                            lnPremium = Val(intMonth * Val(LICInvestmentTable(intLICCount).Preium))
                        Case "Quarterly"
                            lnPremium = Val(intMonth * Val(LICInvestmentTable(intLICCount).Preium / 3))
                        Case "Annually"
                            lnPremium = Val(LICInvestmentTable(intLICCount).Preium)
                    End Select
                    ' The stored premium is replaced by the amount that falls in this financial
                    ' year.
                    LICInvestmentTable(intLICCount).Preium = Val(lnPremium)
                    intLICCount = intLICCount + 1
                End While
                ' The array is trimmed to the policies read; at least one was read, because
                ' HasRows was true.
                ReDim Preserve LICInvestmentTable(intLICCount - 1)
                i = 0
                intLICCount = 0
                ' Each policy becomes its own Life Insurance Premia investment row, and each
                ' amount is added to the 80CCE total.
                While intLICCount <= LICInvestmentTable.Length - 1
                    Investment80CCERow = Investment80CCETable.NewRow
                    Investment80CCERow("AssesseeNo") = lnEmployeeAssesseeNo
                    Investment80CCERow("AY") = Strings.Left(strAssessementYear, 4)
                    Investment80CCERow("Investment") = InvestMent80CCESections.Life_Insurance_Premia
                    Investment80CCERow("InvestmentDesc") = Strings.Left("Life Insurance Premia", 80)
                    Investment80CCERow("InvestmentAmt") = Val(LICInvestmentTable(intLICCount).Preium)
                    Investment80CCERow("DataFlag") = 1
                    dblTotalAmount = dblTotalAmount + Val(LICInvestmentTable(intLICCount).Preium)
                    Investment80CCETable.Rows.Add(Investment80CCERow)
                    intLICCount = intLICCount + 1
                End While
            End If
            ' The reader is closed before the next commands because an open DataReader blocks
            ' other commands on the same connection.
            sqlReaderTPForms.Close()
            sqlCmdTPForms = Nothing
            StrSql = Nothing

            'Insert the Employee Declaration
            If dsEmployeeDeclaration.Tables.Count = 0 Then
                Dim rsEmployeeDeclaration As New SqlClient.SqlDataAdapter
                StrSql = "Select * From [Employee Declaration] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & Strings.Left(strFY, 4) & "'"
                CheckDatabaseConnection()
                rsEmployeeDeclaration = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                rsEmployeeDeclaration.Fill(dsEmployeeDeclaration, "EmployeeDeclaration")
            End If
            ' Each declared field below reads only the first matching declaration row for the
            ' employee.
            If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString).Length > 0 Then
                'First 80CCE
                If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0").Length > 0 Then
                    Investment80CCERow = Investment80CCETable.NewRow
                    Investment80CCERow("AssesseeNo") = lnEmployeeAssesseeNo
                    Investment80CCERow("AY") = Strings.Left(strAssessementYear, 4)
                    ' A positive Int80CCE is stored under investment code 25 as "Others" and
                    ' raises the 80CCE total.
                    Investment80CCERow("Investment") = 25
                    Investment80CCERow("InvestmentDesc") = Strings.Left("Others", 80)
                    Investment80CCERow("InvestmentAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0")(0)("Int80CCE")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0")(0)("Int80CCE"))
                    Investment80CCERow("DataFlag") = 1
                    dblTotalAmount = dblTotalAmount + IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0")(0)("Int80CCE")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80CCE >0")(0)("Int80CCE"))
                    Investment80CCETable.Rows.Add(Investment80CCERow)
                End If
                'Other Deductions
                If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0").Length > 0 Then
                    ' For each declared section the gross and deductible amounts are both set to
                    ' the declared figure; no limits are applied in this method.
                    SaldeductionRow = SalDeductionTable.NewRow
                    SaldeductionRow("AssesseeNo") = lnEmployeeAssesseeNo
                    SaldeductionRow("AY") = Strings.Left(strAssessementYear, 4)
                    SaldeductionRow("Deduction") = DedSections.SEC_80D
                    SaldeductionRow("strDeduction") = Strings.Left("Mediclaim Insurance Premium", 30)
                    SaldeductionRow("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0")(0)("Int80D")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0")(0)("Int80D"))
                    SaldeductionRow("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0")(0)("Int80D")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80D>0")(0)("Int80D"))
                    SaldeductionRow("DataFlag") = 1
                    SalDeductionTable.Rows.Add(SaldeductionRow)
                End If
                If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0").Length > 0 Then
                    SaldeductionRow = SalDeductionTable.NewRow
                    SaldeductionRow("AssesseeNo") = lnEmployeeAssesseeNo
                    SaldeductionRow("AY") = Strings.Left(strAssessementYear, 4)
                    SaldeductionRow("Deduction") = DedSections.SEC_80DD
                    SaldeductionRow("strDeduction") = Strings.Left("Maintenance & Treatment of Handicapped Dependant", 30)
                    SaldeductionRow("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0")(0)("Int80DD")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0")(0)("Int80DD"))
                    SaldeductionRow("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0")(0)("Int80DD")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DD>0")(0)("Int80DD"))
                    SaldeductionRow("DataFlag") = 1
                    SalDeductionTable.Rows.Add(SaldeductionRow)
                End If
                If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0").Length > 0 Then
                    SaldeductionRow = SalDeductionTable.NewRow
                    SaldeductionRow("AssesseeNo") = lnEmployeeAssesseeNo
                    SaldeductionRow("AY") = Strings.Left(strAssessementYear, 4)
                    SaldeductionRow("Deduction") = DedSections.SEC_80DDB
                    SaldeductionRow("strDeduction") = Strings.Left("Medical Treatment of Specified Disease", 30)
                    SaldeductionRow("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0")(0)("Int80DDB")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0")(0)("Int80DDB"))
                    SaldeductionRow("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0")(0)("Int80DDB")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80DDB>0")(0)("Int80DDB"))
                    SaldeductionRow("DataFlag") = 1
                    SalDeductionTable.Rows.Add(SaldeductionRow)
                End If
                If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0").Length > 0 Then
                    SaldeductionRow = SalDeductionTable.NewRow
                    SaldeductionRow("AssesseeNo") = lnEmployeeAssesseeNo
                    SaldeductionRow("AY") = Strings.Left(strAssessementYear, 4)
                    SaldeductionRow("Deduction") = DedSections.SEC_80E
                    SaldeductionRow("strDeduction") = Strings.Left("Repayment of Loan for Higher Education", 30)
                    SaldeductionRow("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0")(0)("Int80E")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0")(0)("Int80E"))
                    SaldeductionRow("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0")(0)("Int80E")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80E>0")(0)("Int80E"))
                    SaldeductionRow("DataFlag") = 1
                    SalDeductionTable.Rows.Add(SaldeductionRow)
                End If
                'Finally 80G
                If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0").Length > 0 Then
                    ' A positive Int80G becomes a donation under code 12 with the qualifying
                    ' amount equal to the declared amount, and it joins the donation total.
                    DonationRow = DonationTable.NewRow
                    DonationRow("AssesseeNo") = lnEmployeeAssesseeNo
                    DonationRow("AY") = Strings.Left(strAssessementYear, 4)
                    DonationRow("Donation") = 12
                    DonationRow("strDonation") = Strings.Left("Donations deductible 100% of Qualifying amount", 30)
                    DonationRow("DonationAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0)("Int80G")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0)("Int80G"))
                    DonationRow("DonationQulifyAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0)("Int80G")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0)("Int80G"))
                    DonationRow("DataFlag") = 1
                    DonationTable.Rows.Add(DonationRow)
                    dblTotalDonation = dblTotalDonation + IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0)("Int80G")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80G>0")(0)("Int80G"))
                End If
                If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0").Length > 0 Then
                    SaldeductionRow = SalDeductionTable.NewRow
                    SaldeductionRow("AssesseeNo") = lnEmployeeAssesseeNo
                    SaldeductionRow("AY") = Strings.Left(strAssessementYear, 4)
                    SaldeductionRow("Deduction") = DedSections.SEC_80GG
                    SaldeductionRow("strDeduction") = Strings.Left("Rent Paid for Residential Accomodation", 30)
                    SaldeductionRow("DedGrossAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0")(0)("Int80GG")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0")(0)("Int80GG"))
                    SaldeductionRow("DeductibleAmt") = IIf(IsDBNull(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0")(0)("Int80GG")) = True, 0, dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And Int80GG>0")(0)("Int80GG"))
                    SaldeductionRow("DataFlag") = 1
                    SalDeductionTable.Rows.Add(SaldeductionRow)
                End If

                'Insert for Other Income
                StrSql = ""
                ' A declared income counts only when both its description and a positive amount
                ' are present. The batch first deletes the year's OthIncome rows and then inserts
                ' one row per income under source 36.
                If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc1 <> '' And OtherIncome1 >0").Length > 0 Then
                    StrSql = "Delete From OthIncome Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "'"
                    StrSql = StrSql & vbCrLf & "Insert Into OthIncome (AssesseeNo,AY,MinorNo,OthIncomeSource,strOthIncomeSource,OthIncome,OthIncExpenses,OthIncExpensesDesc,OthIncTaxable,OthIncTDS,OthIncOthInfo) Values (" & lnEmployeeAssesseeNo.ToString & ",'" & Strings.Left(strAssessementYear, 4) & "',0,36, @OtherDesc1, " & dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc1<>'' And OtherIncome1>0")(0)("OtherIncome1").ToString & ",0,'',0,0,'')"
                End If
                If dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc2 <> '' And OtherIncome2 >0").Length > 0 Then
                    ' Whichever income is queued first starts the batch with the delete, so the
                    ' delete appears once even when both incomes are present.
                    If StrSql = "" Then
                        StrSql = "Delete From OthIncome Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "'"
                        StrSql = StrSql & vbCrLf & "Insert Into OthIncome (AssesseeNo,AY,MinorNo,OthIncomeSource,strOthIncomeSource,OthIncome,OthIncExpenses,OthIncExpensesDesc,OthIncTaxable,OthIncTDS,OthIncOthInfo) Values (" & lnEmployeeAssesseeNo.ToString & ",'" & Strings.Left(strAssessementYear, 4) & "',0,36, @OtherDesc2, " & dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc2<>'' And OtherIncome2>0")(0)("OtherIncome2").ToString & ",0,'',0,0,'')"
                    Else
                        StrSql = StrSql & vbCrLf & "Insert Into OthIncome (AssesseeNo,AY,MinorNo,OthIncomeSource,strOthIncomeSource,OthIncome,OthIncExpenses,OthIncExpensesDesc,OthIncTaxable,OthIncTDS,OthIncOthInfo) Values (" & lnEmployeeAssesseeNo.ToString & ",'" & Strings.Left(strAssessementYear, 4) & "',0,36, @OtherDesc2, " & dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc2<>'' And OtherIncome2>0")(0)("OtherIncome2").ToString & ",0,'',0,0,'')"
                    End If
                End If
                If Trim(StrSql) <> "" Then
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    ' The descriptions are bound as parameters, cut to 50 characters; the amounts
                    ' are written into the text.
                    If StrSql.Contains("@OtherDesc1") Then
                        sqlCmdTPForms.Parameters.AddWithValue("@OtherDesc1", Strings.Left(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc1<>'' And OtherIncome1>0")(0)("OtherDesc1"), 50))
                    End If
                    If StrSql.Contains("@OtherDesc2") Then
                        sqlCmdTPForms.Parameters.AddWithValue("@OtherDesc2", Strings.Left(dsEmployeeDeclaration.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And OtherDesc2<>'' And OtherIncome2>0")(0)("OtherDesc2"), 50))
                    End If
                    sqlCmdTPForms.ExecuteNonQuery()
                    ' After other income is written, IncomeHeads is checked. A missing row, a
                    ' null, or a value of exactly 1 is replaced by a fresh row with Heads = 17;
                    ' any other value is kept.
                    StrSql = "Select Heads From [IncomeHeads] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "'"
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    ' ExecuteScalar runs up to three times here. A missing row returns Nothing,
                    ' which compares as zero against 1, so the Is Nothing test is what catches it.
                    If IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar) = True, 1, sqlCmdTPForms.ExecuteScalar) = 1 Or sqlCmdTPForms.ExecuteScalar Is Nothing Then
                        sqlCmdTPForms = Nothing
                        StrSql = "Delete From [IncomeHeads] Where AssesseeNo=" & lnEmployeeAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "'"
                        StrSql = StrSql & vbCrLf & "Insert Into [IncomeHeads] (AssesseeNo,AY,Heads) Values (" & lnEmployeeAssesseeNo.ToString & ",'" & Strings.Left(strAssessementYear, 4) & "',17)"
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.ExecuteNonQuery()
                    End If
                End If
            End If
            ' The summary 80CCE deduction equals every investment row combined: for example, 50000
            ' PF plus 20000 LIC gives 70000 gross and deductible.
            If dblTotalAmount > 0 Then
                SaldeductionRow = SalDeductionTable.NewRow
                SaldeductionRow("AssesseeNo") = lnEmployeeAssesseeNo
                SaldeductionRow("AY") = Strings.Left(strAssessementYear, 4)
                SaldeductionRow("Deduction") = DedSections.SEC_80CCE
                SaldeductionRow("strDeduction") = Strings.Left("Investments & Deposits", 30)
                SaldeductionRow("DedGrossAmt") = dblTotalAmount
                SaldeductionRow("DeductibleAmt") = dblTotalAmount
                SaldeductionRow("DataFlag") = 1
                SalDeductionTable.Rows.Add(SaldeductionRow)
            End If

            ' The summary 80G row carries the combined payroll and declared donations as both
            ' gross and deductible amount.
            If dblTotalDonation > 0 Then
                SaldeductionRow = SalDeductionTable.NewRow
                SaldeductionRow("AssesseeNo") = lnEmployeeAssesseeNo
                SaldeductionRow("AY") = Strings.Left(strAssessementYear, 4)
                SaldeductionRow("Deduction") = DedSections.SEC_80G
                SaldeductionRow("strDeduction") = Strings.Left("Donation", 30)
                SaldeductionRow("DedGrossAmt") = dblTotalDonation
                SaldeductionRow("DeductibleAmt") = dblTotalDonation
                SaldeductionRow("DataFlag") = 1
                SalDeductionTable.Rows.Add(SaldeductionRow)
            End If
            'Insert the House Property Income in IncomeHead
            If dblHousingLoanInterest > 0 Or dblHousingLoanPrinciple > 0 Then
                Dim sqlCmdIncomeHead As New SqlClient.SqlCommand
                Dim intIncomeHead As Byte
                StrSql = "Select Heads from IncomeHeads Where AssesseeNo=" & lnAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "'"
                CheckDatabaseConnection()
                sqlCmdIncomeHead = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdIncomeHead.CommandTimeout = 0
                Dim rsinComeHead As SqlClient.SqlDataReader
                rsinComeHead = sqlCmdIncomeHead.ExecuteReader
                If rsinComeHead.Read = True Then
                    ' A missing row or a null Heads starts from 0, and the reader is closed before
                    ' the update command runs.
                    intIncomeHead = IIf(IsDBNull(rsinComeHead("Heads")) = True, 0, rsinComeHead("Heads"))
                Else
                    intIncomeHead = 0
                End If
                rsinComeHead.Close()
                ' OR-ing with 2 keeps the other bits: 17 becomes 19 and 19 stays 19. When no row
                ' exists, the UPDATE below changes nothing.
                intIncomeHead = intIncomeHead Or 2 '2st Bit For House Property
                StrSql = "Update IncomeHeads Set Heads=" & intIncomeHead.ToString & " Where AssesseeNo=" & lnAssesseeNo.ToString & " And AY='" & Strings.Left(strAssessementYear, 4) & "'"
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If

            ' The command builder derives INSERT, UPDATE and DELETE from each adapter's SELECT.
            ' Every row in these tables is newly added, so each Update here only inserts.
            sqlQBuilder = New SqlClient.SqlCommandBuilder(rsSalAllow)
            rsSalAllow.Update(dsTDSComputation, "SalAllowances")

            sqlQBuilder = New SqlClient.SqlCommandBuilder(rsInvestment80CCE)
            rsInvestment80CCE.Update(dsTDSComputation, "Investment80CCE")

            sqlQBuilder = New SqlClient.SqlCommandBuilder(rsDonation)
            rsDonation.Update(dsTDSComputation, "Donation")

            sqlQBuilder = New SqlClient.SqlCommandBuilder(rsSalDed)
            rsSalDed.Update(dsTDSComputation, "SalDeductions")

            sqlQBuilder = New SqlClient.SqlCommandBuilder(rsSaldetail)
            rsSaldetail.Update(dsTDSComputation, "SalaryDetail")

            ' The house-property tables live in their own datasets, so each Update names the
            ' dataset its rows were added to.
            sqlQBuilder = New SqlClient.SqlCommandBuilder(rsHouseProp)
            rsHouseProp.Update(dsHouseProp, "HouseProperty")

            sqlQBuilder = New SqlClient.SqlCommandBuilder(rsHPStandard)
            rsHPStandard.Update(dsHPStandard, "HPStandard")

            ' Success is reported only after every adapter has written back; a failure in any
            ' later table leaves the earlier inserts in place.
            blnTDSComputaedproperly = True
        Catch ex As Exception
            ' Any exception clears the flag and is logged. Deletes, updates and inserts already
            ' executed are not rolled back, because no transaction spans them.
            blnTDSComputaedproperly = False
            LogError(ex.Message, "LinkInfoForTDSComputation", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closing the shared reader again is allowed after the normal close above, since
            ' DataReader.Close on a closed reader does nothing.
            sqlReaderTPForms.Close()
        End Try

    End Sub


End Class
