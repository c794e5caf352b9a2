' Computes one employee's annual tax deducted at source for the selected assessment year and
' writes some of the figures back to that employee's row in the TDS grid. CalculateTax finds the
' year's slab and surcharge row in the tax-rate sheet by its "year-year" label and adjusts the
' exemption and slab limits for gender and senior-citizen flags. It then builds gross salary and
' deductions from the salary-structure components, priced from the employee's pay-scale rows.
' Taxable income loses other deductions, the standard deduction and 2500, is taxed across three
' slabs, cut by a rebate, raised by a surcharge with marginal relief and then by cess. The rounded
' total is returned, and the gross salary, the standard deduction, the 2500 and a surcharge marker
' are left on the grid row.
Option Explicit On

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    ''****************************************************************************************************************************
    ''Procedure Name   :   CalculateTax
    ''Parameters            :   Pay Scale dataset , gender , Senior citizen Flag 
    ''Output                  :   Total Tax
    ''Intent                   :   Implements TDS Calculation Logic for provided variables
    ''****************************************************************************************************************************
    Private Function CalculateTax(ByVal PayScale As DataRow, ByVal strGender As String, ByVal SeniorCitizen As Boolean, ByVal intSpreadRow As Integer, ByVal VerySeniorCitizen As Boolean) As Double
        ' Errors are not suppressed here, so a bad cell value, a missing column or an employee
        ' with no pay-scale rows raises an error to the caller instead of producing a tax figure.
        On Error GoTo 0
        'Tax Calculation
        Dim NetIncome As Double = 0
        Dim lngEmployeeExemption, lngMiddleSlabLimit, lngHigherRateTaxStlimit, lngSurchargeLimit, lngSurchargeUpperLimit As Long
        Dim dblSurcharge, dblTaxRate1, dblTaxRate2, dblTaxRate3, dblTaxRate4, dblMarginalRelief, dblEducationCess As Double
        ' Upper end of the income band in which marginal relief applies for the 2014 to 2017
        ' surcharge cases; it depends on the senior-citizen flag.
        Dim surchargelimit2 As Double
        Dim TaxCalculated, ReducedTax, strSalaryDetails, strDeductionDetails As String

        Dim ES, ED As Double 'Total of salary components and total of deduction components
        'search for the entry in the tax rate sheet
        Dim sheetCol As Integer
        ' sheetCol starts at 0, so the comparison is False and sheetRow starts at 0.
        Dim sheetRow As Integer = CInt(sheetCol = -1)
        ' The search text is the assessment year followed by the next year, e.g. "2019" gives
        ' "2019-2020", so the year must parse with CDbl. The matched cell comes back in sheetRow
        ' and sheetCol, and a -1 in either is treated as not found. In that case no rates are
        ' loaded, so tax, surcharge and cess all stay 0 and the function returns 0.
        sprTaxRate.Search(0, TPFormMain.strAssessementYear & "-" & (CDbl(TPFormMain.strAssessementYear) + 1).ToString, False, True, False, False, True, False, False, 0, 0, sheetRow, sheetCol)
        Dim LessThanOrEqualLE As Boolean
        'if found
        If sheetRow <> -1 And sheetCol <> -1 Then
            sprTaxRate_Sheet1.ActiveRowIndex = sheetRow
            ' Column layout of the rate row: 1 is where the top rate starts, 2 is the top rate, 3
            ' is the middle slab limit, 4 is the middle rate, 5 is the exemption and 6 is the
            ' lowest rate. The rates are multiplied straight into income later, so the sheet must
            ' hold them as fractions, not percentages.
            lngHigherRateTaxStlimit = CType(sprTaxRate_Sheet1.Cells(sheetRow, 1).Value, Long)
            dblTaxRate1 = Convert.ToDouble(sprTaxRate_Sheet1.Cells(sheetRow, 2).Text)
            lngMiddleSlabLimit = CType(sprTaxRate_Sheet1.Cells(sheetRow, 3).Value, Long)
            dblTaxRate2 = Convert.ToDouble(sprTaxRate_Sheet1.Cells(sheetRow, 4).Text)
            lngEmployeeExemption = CType(sprTaxRate_Sheet1.Cells(sheetRow, 5).Value, Long)
            dblTaxRate3 = Convert.ToDouble(sprTaxRate_Sheet1.Cells(sheetRow, 6).Text)
            'Exemption limit for women under 60 years of age
            If Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2015" And UCase(Microsoft.VisualBasic.Left(strGender, 1)) = "F" Then
                ' The year tests compare four-character strings and run newest first, so the first
                ' match wins. For example, "2012" fails "2015" and "2013", then matches "2010" and
                ' gives 190000. Gender matches on a first letter of F or f, and years before 2006
                ' keep the sheet value.
                lngEmployeeExemption = 250000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2013" And UCase(Microsoft.VisualBasic.Left(strGender, 1)) = "F" Then
                lngEmployeeExemption = 200000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2010" And UCase(Microsoft.VisualBasic.Left(strGender, 1)) = "F" Then
                lngEmployeeExemption = 190000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2009" And UCase(Microsoft.VisualBasic.Left(strGender, 1)) = "F" Then
                lngEmployeeExemption = 180000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2008" And UCase(Microsoft.VisualBasic.Left(strGender, 1)) = "F" Then
                lngEmployeeExemption = 145000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2006" And UCase(Microsoft.VisualBasic.Left(strGender, 1)) = "F" Then
                lngEmployeeExemption = 135000
            End If
            'Senior citizen exemption
            If Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2015" And SeniorCitizen Then
                ' These checks run after the gender block, so a senior woman ends up with the
                ' senior figures; in 2016, for example, she gets 300000 rather than 250000.
                lngEmployeeExemption = 300000
                lngMiddleSlabLimit = 500000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2012" And SeniorCitizen Then
                lngEmployeeExemption = 250000
                lngMiddleSlabLimit = 500000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2011" And SeniorCitizen Then
                lngEmployeeExemption = 240000
                lngMiddleSlabLimit = 500000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2010" And SeniorCitizen Then
                lngEmployeeExemption = 240000
                lngMiddleSlabLimit = 300000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2009" And SeniorCitizen Then
                lngEmployeeExemption = 225000
                lngMiddleSlabLimit = 300000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2008" And SeniorCitizen Then
                lngEmployeeExemption = 195000
                ' When the middle limit equals the exemption, the lowest-rate band is empty, and
                ' income above the exemption goes straight to the middle rate.
                lngMiddleSlabLimit = 195000
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2006" And SeniorCitizen Then
                lngEmployeeExemption = 185000
                lngMiddleSlabLimit = 185000
            End If

            ' The very-senior flag only counts together with the senior flag and from 2015 on. The
            ' exemption and middle limit are both set to 500000 here, so the lowest-rate band is
            ' empty.
            If SeniorCitizen = True And VerySeniorCitizen = True Then
                If Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2015" Then
                    lngEmployeeExemption = 500000
                    lngMiddleSlabLimit = 500000
                End If
            End If
            'Income above which surcharge is charged
            lngSurchargeLimit = CType(sprTaxRate_Sheet1.Cells(sheetRow, 15).Value, Long)
            'Surcharge rate
            TaxCalculated = sprTaxRate_Sheet1.Cells(sheetRow, 16).Text
            lngSurchargeUpperLimit = CType(sprTaxRate_Sheet1.Cells(sheetRow, 17).Value, Long)
            ' The text in columns 16 and 18 is read through Val as a surcharge percentage, so a
            ' blank or non-numeric cell gives a rate of 0.
            ReducedTax = sprTaxRate_Sheet1.Cells(sheetRow, 18).Text
            ' Percentage surcharge rates used through Val for the two highest income bands from
            ' 2020 on.
            Dim Rate250k = "25"
            Dim Rate500k = "37"
            ' intPrevMonth is reset to 12 before each component is weighted.
            Dim intPrevMonth As Integer = 12, intMonthNo As Integer 'Variable to store previous Month No

            ' The flag is set when the AY of the employee's first pay-scale row is earlier than
            ' the year picked in the financial-year box. When it is set, each component is the
            ' latest pay scale times 12; otherwise the pay-scale months are weighted as below.
            If dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString)(0)("AY") < Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) Then LessThanOrEqualLE = True
            ' This is the last row index of the salary-structure table. The loop reuses sheetRow
            ' as its index; the rate row has already been fully read by this point.
            Dim NoOfMonths As Integer = dsSalaryStructure.Tables(0).Rows.Count - 1
            ''--------annual total of salary and deduction components-------------------  
            For sheetRow = 0 To NoOfMonths
                ' A null component name becomes an empty string, and a blank name skips that side
                ' (salary or deduction) for this structure row.
                strSalaryDetails = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(sheetRow)("SalaryDetails")), "", dsSalaryStructure.Tables(0).Rows(sheetRow)("SalaryDetails"))
                strDeductionDetails = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(sheetRow)("DeductionDetails")), "", dsSalaryStructure.Tables(0).Rows(sheetRow)("DeductionDetails"))
                Dim decComponentAmount As Double
                If Not (Trim(strSalaryDetails) = "") Then
                    decComponentAmount = 0
                    If LessThanOrEqualLE = True Then
                        ' The pay-scale rows are sorted with the highest MonthNo first, so row 0
                        ' is the latest scale; a null amount counts as 0.
                        decComponentAmount = 12 * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(0).Item(strSalaryDetails)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(0).Item(strSalaryDetails))
                    Else
                        intPrevMonth = 12
                        ' Each pay-scale row's amount is multiplied by the gap between its MonthNo
                        ' and the previous row's MonthNo, starting from 12. For example, amount
                        ' 30000 at month 7 and 25000 at month 1 give (12-7)*30000 + (7-1)*25000 =
                        ' 300000.
                        For iRows As Integer = 0 To dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC").Length - 1
                            intMonthNo = dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(iRows).Item("MonthNO")
                            decComponentAmount = decComponentAmount + ((intPrevMonth - intMonthNo) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(iRows).Item(strSalaryDetails)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(iRows).Item(strSalaryDetails)))
                            intPrevMonth = intMonthNo
                        Next
                    End If
                    ' Each component is rounded to a whole amount before it is added, so ES and ED
                    ' are sums of rounded values.
                    ES = ES + Math.Round(decComponentAmount)
                End If
                ' Deduction components are priced exactly as the salary components above and added
                ' into ED.
                If Not (Trim(strDeductionDetails) = "") Then
                    decComponentAmount = 0
                    If LessThanOrEqualLE = True Then
                        decComponentAmount = 12 * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(0).Item(strDeductionDetails)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(0).Item(strDeductionDetails))
                    Else
                        intPrevMonth = 12
                        For iRows As Integer = 0 To dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC").Length - 1
                            intMonthNo = dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(iRows).Item("MonthNO")
                            decComponentAmount = decComponentAmount + ((intPrevMonth - intMonthNo) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(iRows).Item(strDeductionDetails)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString, "MonthNo DESC")(iRows).Item(strDeductionDetails)))
                            intPrevMonth = intMonthNo
                        Next
                    End If
                    ED = ED + Math.Round(decComponentAmount)
                End If
            Next

            ' Gross minus deductions is clamped at 0. Then the employee's other deductions, summed
            ' with Compute, are taken off and the result is clamped at 0 again. Compute returns
            ' DBNull when the employee has no rows, and that is treated as 0.
            NetIncome = IIf((ES - ED) < 0, 0, (ES - ED))
            'Other deductions of the employee
            NetIncome = IIf((NetIncome - IIf(IsDBNull(dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString)), 0, dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString))) < 0, 0, NetIncome - IIf(IsDBNull(dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString)), 0, dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString)))

            'Standard deduction
            Dim dblStandardDeduction As Double = 0
            If Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2020" Then
                ' The standard deduction is capped at the income itself; for example, an income of
                ' 30000 gives a deduction of 30000 and leaves 0. Years before 2019 get no standard
                ' deduction.
                dblStandardDeduction = Val(IIf(NetIncome < 50000, NetIncome, 50000))
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2019" Then
                dblStandardDeduction = Val(IIf(NetIncome < 40000, NetIncome, 40000))
            End If
            NetIncome = NetIncome - dblStandardDeduction
            ' This subtraction has no clamp, so income can drop below 0; then none of the slab
            ' branches match and the slab tax stays 0.
            NetIncome = NetIncome - 2500
            ' Save stores both as the computation took them: the standard deduction (the gross salary cell's tag)
            ' and the 2500 of professional tax under section 16(iii).
            sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 12).Tag = dblStandardDeduction
            sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 17).Text = 2500

            'Tax by slabs
            If NetIncome > lngHigherRateTaxStlimit Then
                ' A worked example, with sheet values of exemption 250000, middle limit 500000,
                ' top start 1000000 and rates 0.05, 0.2 and 0.3, for an income of 1200000:
                ' 200000*0.3 + 500000*0.2 + 250000*0.05 = 172500.
                dblTaxRate4 = ((NetIncome - lngHigherRateTaxStlimit) * dblTaxRate1) + ((lngHigherRateTaxStlimit - lngMiddleSlabLimit) * dblTaxRate2) + ((lngMiddleSlabLimit - lngEmployeeExemption) * dblTaxRate3)
            ElseIf NetIncome > lngMiddleSlabLimit Then
                dblTaxRate4 = ((NetIncome - lngMiddleSlabLimit) * dblTaxRate2) + ((lngMiddleSlabLimit - lngEmployeeExemption) * dblTaxRate3)
            ElseIf NetIncome > lngEmployeeExemption Then
                ' Income at or below the exemption matches no branch, so the slab tax stays 0.
                dblTaxRate4 = (NetIncome - lngEmployeeExemption) * dblTaxRate3
            End If
            'Rebate for lower incomes
            If Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2020" And NetIncome <= 500000 Then
                ' The rebate is the smaller of the tax and the cap, so tax never goes below 0. For
                ' example, a tax of 10000 with a cap of 12500 becomes 0.
                Dim dblVal As Double = IIf(dblTaxRate4 > 12500, 12500, dblTaxRate4)
                dblTaxRate4 -= dblVal
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2018" And NetIncome <= 350000 Then
                Dim dblVal As Double = IIf(dblTaxRate4 > 2500, 2500, dblTaxRate4)
                dblTaxRate4 -= dblVal
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2017" And NetIncome <= 500000 Then
                Dim dblVal As Double = IIf(dblTaxRate4 > 5000, 5000, dblTaxRate4)
                dblTaxRate4 -= dblVal
            ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2014" And NetIncome <= 500000 Then
                Dim dblVal As Double = IIf(dblTaxRate4 > 2000, 2000, dblTaxRate4)
                dblTaxRate4 -= dblVal
            End If
            'Surcharge with marginal relief
            If NetIncome >= 1000000 Then
                If NetIncome > lngSurchargeLimit Then
                    ' The default surcharge is the sheet's column-16 percentage of the tax. The
                    ' year cases below may replace it. If no case changes it, as for years before
                    ' 2002 or incomes up to 5000000 from 2018 on, this figure stands.
                    dblSurcharge = dblTaxRate4 * Val(TaxCalculated) / 100
                    ' The cases run in order and the first match wins; for example, "2017" fails
                    ' ">= 2020" and ">= 2018" and lands in ">= 2016".
                    Select Case Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4)
                        Case Is >= "2020"
                            If NetIncome > 50000000 Then
                                dblSurcharge = dblTaxRate4 * Val(Rate500k) / 100
                                ' In each band, the surcharge is replaced by the relief figure
                                ' whenever the relief is smaller. For example, with an income of
                                ' 10100000, a tax of 3030000 and a 15 percent rate in the 10000000
                                ' band, the surcharge of 454500 is compared with a relief of
                                ' 300000 + (100000 - 30000) = 370000, so 370000 is used.
                                dblMarginalRelief = 3750000 + (NetIncome - 50000000 - (dblTaxRate4 - 15000000))
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            ElseIf NetIncome > 20000000 Then
                                dblSurcharge = dblTaxRate4 * Val(Rate250k) / 100
                                dblMarginalRelief = 900000 + (NetIncome - 20000000 - (dblTaxRate4 - 6000000))
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            ElseIf NetIncome > 10000000 Then
                                dblSurcharge = dblTaxRate4 * Val(ReducedTax) / 100
                                dblMarginalRelief = 300000 + (NetIncome - 10000000 - (dblTaxRate4 - 3000000))
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            ElseIf NetIncome > 5000000 Then
                                dblSurcharge = dblTaxRate4 * Val(TaxCalculated) / 100
                                ' Here the relief is 70 percent of the income above 5000000. For
                                ' example, an income of 5010000 gives a relief of 7000.
                                dblMarginalRelief = NetIncome - 5000000 - (NetIncome - 5000000) * 0.3
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            End If
                        Case Is >= "2018"
                            If NetIncome > 10000000 Then
                                dblSurcharge = dblTaxRate4 * Val(ReducedTax) / 100
                                dblMarginalRelief = 300000 + (NetIncome - 10000000 - (dblTaxRate4 - 3000000))
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            ElseIf NetIncome > 5000000 Then
                                dblSurcharge = dblTaxRate4 * Val(TaxCalculated) / 100
                                dblMarginalRelief = NetIncome - 5000000 - (NetIncome - 5000000) * 0.3
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            End If
                        Case Is >= "2016"
                            ' In the 2014 to 2017 cases, income below 10000000 pays no surcharge,
                            ' even when the sheet's own limit is lower.
                            If NetIncome >= 10000000 Then
                                dblSurcharge = dblTaxRate4 * Val(TaxCalculated) / 100
                                If SeniorCitizen Then
                                    surchargelimit2 = 10509640
                                Else
                                    surchargelimit2 = 10510550
                                End If
                                ' Relief only applies from 10000010 up to the band limit for this
                                ' flag; above that, the full percentage surcharge stays.
                                If NetIncome >= 10000010 And NetIncome <= surchargelimit2 Then
                                    dblMarginalRelief = (NetIncome - 10000000) * 0.7
                                    If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                                End If
                            Else
                                dblSurcharge = 0
                            End If
                        Case Is = "2015"
                            If NetIncome >= 10000000 Then
                                dblSurcharge = dblTaxRate4 * Val(TaxCalculated) / 100
                                If SeniorCitizen Then
                                    surchargelimit2 = 10420890
                                Else
                                    surchargelimit2 = 10421640
                                End If
                                If NetIncome >= 10000010 And NetIncome <= surchargelimit2 Then
                                    dblMarginalRelief = (NetIncome - 10000000) * 0.7
                                    If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                                End If
                            Else
                                dblSurcharge = 0
                            End If
                        Case Is = "2014"
                            If NetIncome >= 10000000 Then
                                dblSurcharge = dblTaxRate4 * Val(TaxCalculated) / 100
                                If SeniorCitizen Then
                                    surchargelimit2 = 10421640
                                Else
                                    surchargelimit2 = 10422380
                                End If
                                If NetIncome >= 10000010 And NetIncome <= surchargelimit2 Then
                                    dblMarginalRelief = (NetIncome - 10000000) * 0.7
                                    If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                                End If
                            Else
                                dblSurcharge = 0
                            End If
                        Case Is >= "2010"
                            ' The 2010 to 2013 assessment years pay no surcharge.
                            dblSurcharge = 0
                        Case Is >= "2006"
                            ' For 2006 to 2009, the sheet surcharge is only replaced inside this
                            ' narrow band, and only when the relief is smaller.
                            If NetIncome >= 1000010 And NetIncome <= 1037310 Then
                                dblMarginalRelief = (NetIncome - 1000000) * 0.7
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            End If
                        Case "2004", "2005"
                            If NetIncome >= 850010 And NetIncome <= 884170 Then
                                dblMarginalRelief = (NetIncome - 850000) * 0.7
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            End If
                        Case "2003"
                            ' For 2002 and 2003, the relief uses 80 percent of the income above
                            ' 60000 instead of 70 percent.
                            If NetIncome >= 60010 And NetIncome <= 60060 Then
                                dblMarginalRelief = (NetIncome - 60000) * 0.8
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            End If
                        Case "2002"
                            If NetIncome >= 60010 And NetIncome <= 60020 Then
                                dblMarginalRelief = (NetIncome - 60000) * 0.8
                                If dblMarginalRelief < dblSurcharge Then dblSurcharge = dblMarginalRelief
                            End If
                    End Select

                Else
                    ' Income of at least 1000000 that does not exceed the sheet's surcharge limit
                    ' pays no surcharge. Below 1000000 this block is skipped and the surcharge
                    ' keeps its default of 0.
                    dblSurcharge = 0
                End If
            End If
        End If
        'Education cess
        If Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2019" Then
            ' Cess is charged on tax plus surcharge: 4 percent from 2019 and 3 percent before. For
            ' example, 172500 with no surcharge gives 6900, for a total of 179400.
            dblEducationCess = (dblTaxRate4 + dblSurcharge) * 0.04
        Else
            dblEducationCess = (dblTaxRate4 + dblSurcharge) * 0.03
        End If
        CalculateTax = dblTaxRate4 + dblSurcharge + dblEducationCess
        ' Math.Round with no mode rounds halves to the even whole number, so 179400.5 becomes
        ' 179400.
        CalculateTax = Math.Round(CalculateTax)
        ' This is written even when no rate row was found, in which case ES is still 0.
        sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 12).Text = ES ' the gross salary, which Save stores
        'Mark employees who pay surcharge
        If dblSurcharge > 0 Then
            ' The marker is only set here, never cleared, so a value left on the cell from earlier
            ' stays when this computation finds no surcharge.
            sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 3).Tag = 1
        End If
    End Function

End Class
