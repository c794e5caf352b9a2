' Works out one employee's annual tax for the payroll TDS entry grid. It finds the assessment
' year's slab row in frmTDSComputation's tax-rate grid and adjusts the slabs for gender and age.
' It then builds taxable income from dsSalaryStructure, dsPAYScale and dsOtherDeduction, applies
' standard deduction, slab rates, rebate, surcharge with relief bands, and cess. Callers must
' first set strAssessementYear and cboFinancialYear and load those datasets and the tax-rate grid.
' It reads the employee ID from column 0 of the given sprEmployeeTDSSheet row and, when surcharge
' applies, marks column 3 of that row.
Partial Public Class frmTDSEntryForPayrollOnly
    Inherits System.Windows.Forms.Form

#Region "Function: CalculateTax"
    ''' <summary>
    ''' Returns the rounded annual tax for the employee in sprEmployeeTDSSheet row intSpreadRow.
    ''' Only the first letter of strGender is tested, case-insensitively. The employee ID from that
    ''' row goes unquoted into every DataTable filter, so it must be numeric text for the filters to
    ''' parse.
    ''' </summary>
    Private Function CalculateTax(ByVal PayScale As DataRow, ByVal strGender As String, ByVal SeniorCitizen As Boolean, ByVal intSpreadRow As Integer, ByVal VerySeniorCitizen As Boolean) As Double
        Dim intLowerSlab As Long
        Dim intHigherSlab As Long
        Dim dblLowerRate As Double
        Dim dblHigherRate As Double
        Dim intFirstStageHigherSlab As Long
        Dim intSecondStageHigherSlab As Long
        Dim intSurcharge As Long
        Dim dblSecondStageRate As Double
        Dim dblSalary As Double
        Dim dblDeduction As Double
        ' Holds each salary or deduction component's annual amount inside the loop, then is reused
        ' as the taxable income from the clamping step onward.
        Dim dblTDS As Double
        ' Slab tax on the taxable income; it stays 0 when income does not exceed the lower slab or
        ' when no rate row is found.
        Dim dblTDS1 As Double
        Dim strSalary As String
        Dim strDeduction As String
        Dim strSection As String
        Dim strSurchargeRange As String
        Dim strSurcharge1 As String
        Dim strSurchargeRange1 As String
        Dim strSurchargeRange2 As String
        Dim dblSurchargeRate As Double
        Dim dblSurchargeRate1 As Double
        Dim dblEduCess As Double
        Dim intRow As Integer
        Dim intCol As Integer
        Dim intPreviousMonthNo As Integer
        Dim intMonthNo As Integer
        Dim dblSurchargeOnRebate As Double
        ' Set when the employee's pay-scale AY is earlier than the selected financial year;
        ' components are then annualised from the latest month alone.
        Dim bln18ARe As Boolean

        intRow = intCol = -1

        ' Looks for the year label in column 0, built as the assessment year, a dash and the next
        ' year; "2019" gives "2019-2020" because + binds tighter than &. The found cell comes back
        ' through intRow and intCol.
        frmTDSComputation.sprTaxRate.Search(0, strAssessementYear & "-" & CDbl(strAssessementYear) + 1, False, True, False, False, True, False, False, 0, 0, intRow, intCol)
        ' If no row is found, the whole slab and surcharge block is skipped, and the function
        ' returns 0 because tax, surcharge and cess all stay zero.
        If intRow <> -1 And intCol <> -1 Then
            frmTDSComputation.sprTaxRate_Sheet1.ActiveRowIndex = intRow
            intHigherSlab = frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 1).Value
            ' The rate cells are multiplied directly into the tax, so the grid must hold fractions
            ' such as 0.1 rather than percentages.
            dblHigherRate = System.Convert.ToDouble(frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 2).Text)
            intFirstStageHigherSlab = frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 3).Value
            dblSecondStageRate = System.Convert.ToDouble(frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 4).Text)
            intLowerSlab = frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 5).Value
            dblLowerRate = System.Convert.ToDouble(frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 6).Text)

            ' The years are compared as four-character strings, which orders correctly only for
            ' four-digit years. Newest years are tested first, so the first matching branch sets
            ' the lower slab.
            If Strings.Left(strAssessementYear, 4) >= "2015" And UCase(Strings.Left(strGender, 1)) = "F" Then
                intLowerSlab = 250000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2013" And UCase(Strings.Left(strGender, 1)) = "F" Then
                intLowerSlab = 200000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2010" And UCase(Strings.Left(strGender, 1)) = "F" Then
                intLowerSlab = 190000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2009" And UCase(Strings.Left(strGender, 1)) = "F" Then
                intLowerSlab = 180000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2008" And UCase(Strings.Left(strGender, 1)) = "F" Then
                intLowerSlab = 145000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2006" And UCase(Strings.Left(strGender, 1)) = "F" Then
                intLowerSlab = 135000
            End If

            ' This runs after the gender block, so for a senior the values here replace any
            ' gender-based lower slab. It also moves the first-stage upper bound.
            If Strings.Left(strAssessementYear, 4) >= "2015" And SeniorCitizen = True Then
                intLowerSlab = 300000
                intFirstStageHigherSlab = 500000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2012" And SeniorCitizen = True Then
                intLowerSlab = 250000
                intFirstStageHigherSlab = 500000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2011" And SeniorCitizen = True Then
                intLowerSlab = 240000
                intFirstStageHigherSlab = 500000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2009" And SeniorCitizen = True Then
                intLowerSlab = 225000
                intFirstStageHigherSlab = 300000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2008" And SeniorCitizen = True Then
                intLowerSlab = 195000
                intFirstStageHigherSlab = 195000
            ElseIf Strings.Left(strAssessementYear, 4) >= "2006" And SeniorCitizen = True Then
                intLowerSlab = 185000
                intFirstStageHigherSlab = 185000
            End If

            ' Checked last, so it overrides both earlier blocks for years from 2015.
            If VerySeniorCitizen = True And Strings.Left(strAssessementYear, 4) >= "2015" Then
                intLowerSlab = 500000
                intFirstStageHigherSlab = 500000
            End If

            ' These cells are read before the loop below, because that loop reuses intRow as its
            ' counter and would lose the rate-row index.
            intSecondStageHigherSlab = frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 15).Value
            strSurchargeRange = frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 16).Text
            intSurcharge = frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 17).Value
            strSurcharge1 = frmTDSComputation.sprTaxRate_Sheet1.Cells(intRow, 18).Text

            ' Stored as text and later passed through Val and divided by 100, so they act as
            ' surcharge percentages for the two highest income bands.
            strSurchargeRange1 = 25
            strSurchargeRange2 = 37

            intPreviousMonthNo = 12

            ' Uses the first pay-scale row returned for the employee. An employee with no
            ' pay-scale rows makes the index (0) throw.
            If dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "")(0).Item("AY") < Strings.Left(cboFinancialYear.Text, 4) Then
                bln18ARe = True
            End If

            ' Each structure row may name a salary column, a deduction column, or both; those
            ' names pick columns of dsPAYScale.
            For intRow = 0 To dsSalaryStructure.Tables(0).Rows.Count - 1
                strSalary = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(intRow).Item("SalaryDetails")), "", dsSalaryStructure.Tables(0).Rows(intRow).Item("SalaryDetails"))
                strDeduction = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(intRow).Item("DeductionDetails")), "", dsSalaryStructure.Tables(0).Rows(intRow).Item("DeductionDetails"))
                strSection = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(intRow).Item("DeductionSection")), "", dsSalaryStructure.Tables(0).Rows(intRow).Item("DeductionSection"))
                Dim dblMonthDeduction As Double
                If Trim(strSalary) <> "" Then
                    dblTDS = 0
                    If bln18ARe = True Then
                        ' Annualises from the latest row only; for example, 15000 in that column
                        ' gives 180000.
                        dblTDS = 12 * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC")(0).Item(strSalary)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC")(0).Item(strSalary))
                    Else
                        intPreviousMonthNo = 12
                        ' Rows are ordered by MonthNo descending, and each amount counts for the
                        ' months between its MonthNo and the previous MonthNo, starting at 12.
                        ' With 10000 at month 7 and 8000 at month 3, the total is 5×10000 + 4×8000
                        ' = 82000. Months below the lowest MonthNo add nothing.
                        For intMonthRow = 0 To dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC").Length - 1
                            intMonthNo = dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC")(intMonthRow).Item("MonthNO")
                            dblTDS = dblTDS + (intPreviousMonthNo - intMonthNo) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC")(intMonthRow).Item(strSalary)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC")(intMonthRow).Item(strSalary))
                            intPreviousMonthNo = intMonthNo
                        Next
                    End If
                    ' Each component is rounded before it is added, so the total is a sum of
                    ' rounded figures.
                    dblSalary = dblSalary + Math.Round(dblTDS)
                End If
                If Trim(strDeduction) <> "" Then
                    dblTDS = 0
                    ' A deduction with no section counts as zero even when its column holds a
                    ' value.
                    If strSection = "" Then
                        dblMonthDeduction = 0
                    Else
                        ' Unlike salary, the deduction takes its monthly value from the latest row
                        ' only and applies it to every month span.
                        dblMonthDeduction = Val(IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC")(0).Item(strDeduction)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC")(0).Item(strDeduction)))
                    End If
                    If bln18ARe = True Then
                        dblTDS = 12 * dblMonthDeduction
                    Else
                        intPreviousMonthNo = 12
                        For intMonthRow = 0 To dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC").Length - 1
                            intMonthNo = dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "", "MonthNo DESC")(intMonthRow).Item("MonthNO")
                            ' The spans add up to 12 minus the lowest MonthNo, so 2000 a month
                            ' with a lowest MonthNo of 3 gives 18000.
                            dblTDS = dblTDS + ((intPreviousMonthNo - intMonthNo) * dblMonthDeduction)
                            intPreviousMonthNo = intMonthNo
                        Next
                    End If
                    dblDeduction = dblDeduction + Math.Round(dblTDS)
                End If
            Next
            'Changed for I.T. Exemption
            dblDeduction = dblDeduction + 2500
            ' Clamps at zero, so deductions larger than salary do not produce negative income.
            dblTDS = IIf(dblSalary - dblDeduction < 0, 0, dblSalary - dblDeduction)
            ' Subtracts the employee's summed DeductibleAmount from dsOtherDeduction. Compute
            ' returns DBNull when the employee has no rows, which is treated as 0, and the result
            ' is again clamped at zero.
            dblTDS = IIf((dblTDS - IIf(IsDBNull(dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "")), 0, dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & ""))) < 0, 0, dblTDS - IIf(IsDBNull(dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "")), 0, dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "")))
            'Now For Standard Deduction For 2018-2019
            If cboFinancialYear.Text >= "2019-2020" Then
                ' The standard deduction is the lesser of the income and the cap, so income never
                ' goes below zero. The financial-year text is compared as a string.
                dblTDS = dblTDS - Val(IIf(dblTDS < 50000, dblTDS, 50000))
            ElseIf cboFinancialYear.Text >= "2018-2019" Then
                dblTDS = dblTDS - Val(IIf(dblTDS < 40000, dblTDS, 40000))
            End If

            ' Tax is taken band by band above each bound. With hypothetical bounds
            ' 250000/500000/1000000 and rates 0.05/0.2/0.3, income of 1200000 gives 200000×0.3 +
            ' 500000×0.2 + 250000×0.05 = 172500.
            If dblTDS > intHigherSlab Then
                dblTDS1 = ((dblTDS - intHigherSlab) * dblHigherRate) + ((intHigherSlab - intFirstStageHigherSlab) * dblSecondStageRate) + ((intFirstStageHigherSlab - intLowerSlab) * dblLowerRate)
            ElseIf dblTDS > intFirstStageHigherSlab Then
                dblTDS1 = ((dblTDS - intFirstStageHigherSlab) * dblSecondStageRate) + ((intFirstStageHigherSlab - intLowerSlab) * dblLowerRate)
            ElseIf dblTDS > intLowerSlab Then
                dblTDS1 = (dblTDS - intLowerSlab) * dblLowerRate
            End If
            'Changed for 87A Rebate
            If Strings.Left(strAssessementYear, 4) >= "2020" And dblTDS <= 500000 Then
                Dim intSixainteenRebate As Double
                ' The rebate is the lesser of the tax and the cap, so tax can reach zero but never
                ' go negative. Tax of 12500 on income of 500000 becomes 0. The first branch whose
                ' year and income limit both match decides the cap.
                intSixainteenRebate = IIf(dblTDS1 > 12500, 12500, dblTDS1)
                dblTDS1 = dblTDS1 - intSixainteenRebate
            ElseIf Strings.Left(strAssessementYear, 4) >= "2018" And dblTDS <= 350000 Then
                Dim intSixainteenRebate As Double
                ' Same cap-or-tax rule as above, with a smaller cap and a lower income limit.
                intSixainteenRebate = IIf(dblTDS1 > 2500, 2500, dblTDS1)
                dblTDS1 = dblTDS1 - intSixainteenRebate
            ElseIf Strings.Left(strAssessementYear, 4) >= "2017" And dblTDS <= 500000 Then
                Dim intSixainteenRebate As Double
                ' Same rule; years 2017 and later reach this branch when the earlier branches'
                ' income limits fail.
                intSixainteenRebate = IIf(dblTDS1 > 5000, 5000, dblTDS1)
                dblTDS1 = dblTDS1 - intSixainteenRebate
            ElseIf Strings.Left(strAssessementYear, 4) >= "2014" And dblTDS <= 500000 Then
                Dim intSixainteenRebate As Double
                ' Same rule, for years from 2014 when no later branch matched.
                intSixainteenRebate = IIf(dblTDS1 > 2000, 2000, dblTDS1)
                dblTDS1 = dblTDS1 - intSixainteenRebate
            End If
            ' Reset before the year cases, which set it only in the 2014–2017 branches.
            dblSurchargeOnRebate = 0
            ' Surcharge is considered only from 1,000,000 of taxable income. Below that,
            ' dblSurchargeRate keeps its initial 0.
            If dblTDS >= 1000000 Then
                If dblTDS > intSecondStageHigherSlab Then
                    ' The default surcharge is the grid's percentage of the slab tax; the year
                    ' cases below may replace it or lower it.
                    dblSurchargeRate = dblTDS1 * Val(strSurchargeRange) / 100
                    Select Case Strings.Left(strAssessementYear, 4)
                        Case Is >= "2020"
                            If dblTDS > 50000000 Then
                                dblSurchargeRate = dblTDS1 * Val(strSurchargeRange2) / 100
                                ' The relief amount limits how far the surcharge can rise past the
                                ' band start. With income of 50,100,000 and tax of 15,030,000 it
                                ' is 3,750,000 + (100,000 − 30,000) = 3,820,000, which is below
                                ' 37% of the tax (5,561,100), so it is used.
                                dblSurchargeRate1 = 3750000 + (dblTDS - 50000000 - (dblTDS1 - 15000000))
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            ElseIf dblTDS > 20000000 Then
                                dblSurchargeRate = dblTDS1 * Val(strSurchargeRange1) / 100
                                ' Same min-of-two rule for the next band down, using the 25
                                ' percent value and the 20,000,000 and 6,000,000 bases.
                                dblSurchargeRate1 = 900000 + (dblTDS - 20000000 - (dblTDS1 - 6000000))
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            ElseIf dblTDS > 10000000 Then
                                dblSurchargeRate = dblTDS1 * Val(strSurcharge1) / 100
                                ' Same rule, with the grid's second surcharge percentage and the
                                ' 10,000,000 and 3,000,000 bases.
                                dblSurchargeRate1 = 300000 + (dblTDS - 10000000 - (dblTDS1 - 3000000))
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            ElseIf dblTDS > 5000000 Then
                                dblSurchargeRate = dblTDS1 * Val(strSurchargeRange) / 100
                                ' Relief here is 70% of the income above 5,000,000; income of
                                ' 5,100,000 limits the surcharge to 70,000.
                                dblSurchargeRate1 = dblTDS - 5000000 - ((dblTDS - 5000000) * 0.3)
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            End If
                        ' Covers years 2018 and 2019. Income of 5,000,000 or less clears the
                        ' surcharge instead of keeping the default.
                        Case Is >= "2018"
                            If dblTDS > 10000000 Then
                                dblSurchargeRate = dblTDS1 * Val(strSurcharge1) / 100
                                dblSurchargeRate1 = 300000 + (dblTDS - 10000000 - (dblTDS1 - 3000000))
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            ElseIf dblTDS > 5000000 Then
                                dblSurchargeRate = dblTDS1 * Val(strSurchargeRange) / 100
                                dblSurchargeRate1 = dblTDS - 5000000 - ((dblTDS - 5000000) * 0.3)
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            Else
                                dblSurchargeRate = 0
                            End If
                        ' Covers years 2016 and 2017. Relief applies only between 10,000,010 and
                        ' an upper income limit that differs for seniors, and is 70% of the excess
                        ' over 10,000,000 when that is smaller.
                        Case Is >= "2016"
                            If dblTDS >= 10000000 Then
                                dblSurchargeRate = dblTDS1 * Val(strSurchargeRange) / 100
                                If SeniorCitizen = True Then
                                    dblSurchargeOnRebate = 10509638
                                Else
                                    dblSurchargeOnRebate = 10510549
                                End If
                                If dblTDS >= 10000010 And dblTDS <= dblSurchargeOnRebate Then
                                    dblSurchargeRate1 = (dblTDS - 10000000) * 0.7
                                    If dblSurchargeRate1 < dblSurchargeRate Then
                                        dblSurchargeRate = dblSurchargeRate1
                                    End If
                                End If
                            Else
                                dblSurchargeRate = 0
                            End If
                        ' Matches the exact year text, unlike the range cases. Otherwise it is the
                        ' same relief band as above, with its own limits.
                        Case "2015"
                            If dblTDS >= 10000000 Then
                                dblSurchargeRate = dblTDS1 * Val(strSurchargeRange) / 100
                                If SeniorCitizen = True Then
                                    dblSurchargeOnRebate = 10420890
                                Else
                                    dblSurchargeOnRebate = 10421636
                                End If
                                If dblTDS >= 10000010 And dblTDS <= dblSurchargeOnRebate Then
                                    dblSurchargeRate1 = (dblTDS - 10000000) * 0.7
                                    If dblSurchargeRate1 < dblSurchargeRate Then
                                        dblSurchargeRate = dblSurchargeRate1
                                    End If
                                End If
                            Else
                                dblSurchargeRate = 0
                            End If
                        ' Same pattern for exactly 2014.
                        Case "2014"
                            If dblTDS >= 10000000 Then
                                dblSurchargeRate = dblTDS1 * Val(strSurchargeRange) / 100
                                If SeniorCitizen = True Then
                                    dblSurchargeOnRebate = 10421636
                                Else
                                    dblSurchargeOnRebate = 10422381
                                End If
                                If dblTDS >= 10000010 And dblTDS <= dblSurchargeOnRebate Then
                                    dblSurchargeRate1 = (dblTDS - 10000000) * 0.7
                                    If dblSurchargeRate1 < dblSurchargeRate Then
                                        dblSurchargeRate = dblSurchargeRate1
                                    End If
                                End If
                            Else
                                dblSurchargeRate = 0
                            End If
                        ' Years 2010 to 2013 charge no surcharge.
                        Case Is >= "2010"
                            dblSurchargeRate = 0
                        ' Years 2006 to 2009 keep the default percentage, lowered to 70% of the
                        ' excess over 1,000,000 inside the stated income band.
                        Case Is >= "2006"
                            If dblTDS >= 1000010 And dblTDS <= 1037310 Then
                                dblSurchargeRate1 = (dblTDS - 1000000) * 0.7
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            End If
                        ' Same min-of-two relief for 2004 and 2005, based on 850,000.
                        Case "2004", "2005"
                            If dblTDS >= 850010 And dblTDS <= 884170 Then
                                dblSurchargeRate1 = (dblTDS - 850000) * 0.7
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            End If
                        ' Relief here uses 80% of the excess over 60,000 inside a narrow band.
                        Case "2003"
                            If dblTDS >= 60010 And dblTDS <= 60060 Then
                                dblSurchargeRate1 = (dblTDS - 60000) * 0.8
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            End If
                        Case "2002"
                            If dblTDS >= 60010 And dblTDS <= 60020 Then
                                dblSurchargeRate1 = (dblTDS - 60000) * 0.8
                                If dblSurchargeRate1 < dblSurchargeRate Then
                                    dblSurchargeRate = dblSurchargeRate1
                                End If
                            End If
                    End Select
                Else
                    ' Income at or below the second-stage bound carries no surcharge.
                    dblSurchargeRate = 0
                End If
            End If
        End If
        ' Cess is charged on tax plus surcharge: 4% from the 2018-2019 financial-year text onward,
        ' 3% before. This is decided by string comparison.
        If cboFinancialYear.Text >= "2018-2019" Then
            dblEduCess = (dblTDS1 + dblSurchargeRate) * 0.04
        Else
            dblEduCess = (dblTDS1 + dblSurchargeRate) * 0.03
        End If
        Dim dblTDS_Tax As Double
        ' Slab tax after rebate, plus surcharge, plus cess, rounded to two decimals.
        dblTDS_Tax = dblTDS1 + dblSurchargeRate + dblEduCess
        dblTDS_Tax = Math.Round(dblTDS_Tax, 2)
        If dblSurchargeRate > 0 Then
            ' Flags the employee's grid row when a surcharge was charged. A row with no surcharge
            ' keeps whatever tag it already had.
            sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 3).Tag = 1
        End If
        ' Returning 0 is possible when no rate row is found, when income is within the lower slab,
        ' or when the rebate removes all tax.
        CalculateTax = dblTDS_Tax
    End Function
#End Region

End Class
