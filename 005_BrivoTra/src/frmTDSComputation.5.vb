Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Calculate Result as per new regime"

#Region "Calculate Tax of Assessee in Individual or HUF as per Tax Rate of New Regime under Section 115BAC"

    Private Function CalculateTaxUnderSec115BAC(ByVal PayScale As DataRow, ByVal strGender As String, ByVal SeniorCitizen As Boolean, intSpreadRow As Integer, ByVal VerySeniorCitizen As Boolean) As Double
        ' Works out yearly tax for the employee on spreadsheet row intSpreadRow. The employee ID
        ' comes from column 8 of that row. strGender, SeniorCitizen and VerySeniorCitizen are
        ' accepted but never read, so every assessee gets the same slabs.
        On Error GoTo 0

        Dim count As Integer
        Dim ActualEarning, ActualDeduction As Double
        Dim Earning, Deduction, TaxAmt, Surcharge, Cess As Double
        Dim Slab_1, Slab_2, Slab_3, Slab_4, Slab_5, Slab_6, Surcharge_Slab As Long
        Dim Slab_1_Rate, Slab_2_Rate, Slab_3_Rate, Slab_4_Rate, Slab_5_Rate, Slab_6_Rate, Surcharge_2 As Double
        Dim intMonthNo As Integer
        Dim AmtEarning, AmtDeduction As Double
        Dim ProRataMonthNo As Integer
        Dim i As Integer

        Dim spreadValueForcheckMSATaxUsuallyColOrCollectAdvTax As Boolean = False

        ' The year is compared as a string, so this relies on strAssessementYear starting with a
        ' four-digit year.
        Dim segYear As String = Strings.Left(BrivoTra.TPFormMain.strAssessementYear, 4)

        'Total income of an assessee who is a 
        'Resident Individual of New Tax Scheme means New Tax Regime
        'An individual or HUF can opt for the new tax regime if his/ her income includes only income from salary and interest from securities.
        '========================================================================================================================================================================================================


        'Rate of Tax Calculation as per New Tax Regime:

        'From Assessment Year 2024 onwards

        'Total Income                                   Rate of Taxation
        'Upto Rs. 3 Lakhs                                   No Tax
        'Rs. 3 Lakhs to Rs. 6 Lakhs                         5%
        'Rs. 6 Lakhs to Rs. 9 Lakhs                         10%
        'Rs. 9 Lakhs to Rs. 12 Lakhs                        15%
        'Rs. 12 Lakhs to Rs. 15 Lakhs                       20%
        'Above 15 Lakhs                                 30%

        'Default tax regime shifted to new tax regime from AY 2024-25
        If segYear >= "2024" Then
            ' Each Slab_N_Rate is charged on income between Slab_N and the next slab. For example,
            ' 0.05 applies from 3 to 6 lakhs. Income up to Slab_1 is untaxed.
            Slab_1 = 300000     '"upto 3 lakhs"                              '"nil"
            Slab_1_Rate = 0.05
            Slab_2 = 600000 '"3 lakhs to 6 lakhs"              '"5%"
            Slab_2_Rate = 0.1
            Slab_3 = 900000     '"6 lakhs to 9 lakhs"  '"10%"
            Slab_3_Rate = 0.15
            Slab_4 = 1200000     '"9 lakhs to 12 lakhs" ' "15%"
            Slab_4_Rate = 0.2
            Slab_5 = 1500000     '"12 lakhs to 15 lakhs" '"20%"
            Slab_5_Rate = 0.3
            ' Slab_6 equals Slab_5 here, so the (Slab_6 - Slab_5) term adds nothing and income
            ' above 15 lakhs is taxed at Slab_6_Rate.
            Slab_6 = 1500000 '"Above 15 lakhs"                 '"30%"
            Slab_6_Rate = 0.3
        Else
            Slab_1 = 250000     '"upto 2.5 lakhs"                              '"nil"
            Slab_1_Rate = 0.05
            Slab_2 = 500000 '"2.5 lakhs to 5 lakhs"              '"5%"
            Slab_2_Rate = 0.1
            Slab_3 = 750000     '"5 lakhs to 7.5 lakhs"  '"10%"
            Slab_3_Rate = 0.15
            Slab_4 = 1000000     '"7.5 lakhs to 10 lakhs" ' "15%"
            Slab_4_Rate = 0.2
            Slab_5 = 1250000    '"10 lakhs to 12.5 lakhs" '"20%"
            Slab_5_Rate = 0.25
            Slab_6 = 1500000 '"Above 12.5 lakhs"                 '"30%"
            Slab_6_Rate = 0.3
        End If

        'surcharge for all assessment year is same at 10% for Individual and HUF, Firms, etc. having total income above Rs. 5000000 and upto Rs. 10000000
        Surcharge_Slab = 5000000

        '==================================================================================================================================================================================================================================
        Dim tempSurcharge50LakhIndividualHUF As String = CType(10, String)
        ' Surcharge percentages are kept as strings and turned into numbers with Val at each use.
        Dim tempSurcharge1CroreIndividualHUF As String = CType(15, String)
        Dim tempSurcharge2CroreIndividualHUF As String = CType(25, String)
        Dim tempSurcharge50CroreIndividualHUF As String = CType(37, String)

        intMonthNo = 12

        ' A pay-scale AY earlier than the selected financial year is treated as arrears. The
        ' latest month's amounts are then taken as the rate for all 12 months.
        If dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "")(0)("AY") < Strings.Left(cboFinancialYear.Text, 4) Then
            'assumption of 12 months for arrears
            spreadValueForcheckMSATaxUsuallyColOrCollectAdvTax = True
        End If

        'Calculating earning and deduction for salary structure
        For count = 0 To dsSalaryStructure.Tables(0).Rows.Count - 1

            'variable declaration of strEarningItem is used for Earning item from Pay structure
            Dim strEarningItem As String = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(count).Item("SalaryDetails")), "", dsSalaryStructure.Tables(0).Rows(count).Item("SalaryDetails"))

            'variable declaration of strDeductionItem is used for deduction item from Pay structure
            Dim strDeductionItem As String = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(count).Item("DeductionDetails")), "", dsSalaryStructure.Tables(0).Rows(count).Item("DeductionDetails"))

            If Trim(strEarningItem) <> "" Then
                AmtEarning = 0
                If spreadValueForcheckMSATaxUsuallyColOrCollectAdvTax = True Then
                    AmtEarning = 12 * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(0)(strEarningItem)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(0)(strEarningItem))



                Else
                    intMonthNo = 12
                    ' Rows are read newest first. Each row's amount covers the months from its
                    ' MonthNo up to the previous row's MonthNo, starting from 12. For example,
                    ' rows at months 9 and 3 give 3 months at the first amount plus 6 months at
                    ' the second. Months before the oldest row are not counted.
                    For i = 0 To dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC").Length - 1


                        ProRataMonthNo = CType(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(i)("MonthNO"), Integer)

                        AmtEarning += (intMonthNo - ProRataMonthNo) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(i)(strEarningItem)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(i)(strEarningItem))

                        intMonthNo = CType(ProRataMonthNo, Integer)
                    Next
                End If


                ' Each item is rounded on its own before being totalled.
                ActualEarning += System.Math.Round(AmtEarning)
            End If

            If Trim(strDeductionItem) <> "" Then
                AmtDeduction = 0
                If spreadValueForcheckMSATaxUsuallyColOrCollectAdvTax = True Then
                    AmtDeduction = 12 * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(0)(strDeductionItem)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(0)(strDeductionItem))

                Else

                    intMonthNo = 12
                    For i = 0 To dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC").Length - 1
                        ProRataMonthNo = CType(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(i)("MonthNO"), Integer)

                        AmtDeduction += (intMonthNo - ProRataMonthNo) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(i)(strDeductionItem)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "", "MonthNo DESC")(i)(strDeductionItem))

                        intMonthNo = CType(ProRataMonthNo, Integer)
                    Next
                End If

                ActualDeduction += System.Math.Round(AmtDeduction)
            End If

        Next


        ' Net salary never goes below zero.
        Earning = IIf((ActualEarning - ActualDeduction) < 0, 0, (ActualEarning - ActualDeduction))

        ' Other deductions are subtracted and the result is floored at zero. Compute returns
        ' DBNull when the employee has no rows, which is read as 0.
        Deduction = IIf(((Earning - IIf(IsDBNull(dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "")), 0, dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & ""))) < 0), 0, (Earning - IIf(IsDBNull(dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & "")), 0, dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 8).Text.ToString & ""))))

        Dim dblStandardDeduction As Double = 0
        If Strings.Left(BrivoTra.TPFormMain.strAssessementYear, 4) >= "2024" Then

            ' Standard deduction of up to 50000, never taking income below zero.
            dblStandardDeduction = Val(IIf(Deduction < 50000, Deduction, 50000))
            Deduction -= dblStandardDeduction

        End If

        ' Deduction holds taxable income from here on. For example, 1000000 under the 2024 slabs
        ' gives 100000*0.15 + 300000*0.1 + 300000*0.05 = 60000.
        If Deduction > Slab_6 Then
            TaxAmt = (((Deduction - Slab_6) * Slab_6_Rate) + ((Slab_6 - Slab_5) * Slab_5_Rate) + ((Slab_5 - Slab_4) * Slab_4_Rate) + ((Slab_4 - Slab_3) * Slab_3_Rate) + ((Slab_3 - Slab_2) * Slab_2_Rate) + ((Slab_2 - Slab_1) * Slab_1_Rate))

        ElseIf Deduction > Slab_5 Then
            TaxAmt = (((Deduction - Slab_5) * Slab_5_Rate) + ((Slab_5 - Slab_4) * Slab_4_Rate) + ((Slab_4 - Slab_3) * Slab_3_Rate) + ((Slab_3 - Slab_2) * Slab_2_Rate) + ((Slab_2 - Slab_1) * Slab_1_Rate))

        ElseIf Deduction > Slab_4 Then
            TaxAmt = (((Deduction - Slab_4) * Slab_4_Rate) + ((Slab_4 - Slab_3) * Slab_3_Rate) + ((Slab_3 - Slab_2) * Slab_2_Rate) + ((Slab_2 - Slab_1) * Slab_1_Rate))

        ElseIf Deduction > Slab_3 Then
            TaxAmt = (((Deduction - Slab_3) * Slab_3_Rate) + ((Slab_3 - Slab_2) * Slab_2_Rate) + ((Slab_2 - Slab_1) * Slab_1_Rate))

        ElseIf Deduction > Slab_2 Then
            TaxAmt = ((Deduction - Slab_2) * Slab_2_Rate) + ((Slab_2 - Slab_1) * Slab_1_Rate)

        ElseIf Deduction > Slab_1 Then
            TaxAmt = (Deduction - Slab_1) * Slab_1_Rate

        End If

        'calculate rebate
        Dim Rebate_87A As Double = 0

        ' The rebate is applied before surcharge, so surcharge is charged on the tax left after
        ' the rebate.
        If Strings.Left(BrivoTra.TPFormMain.strAssessementYear, 4) >= "2024" And Deduction <= 700000 Then

            'assessee who is resident of India will get a rebate of income tax
            '100% of the amount of income tax OR Rs 25,000 whichever is less.

            Rebate_87A = IIf(TaxAmt > 25000, 25000, TaxAmt)
        ElseIf Strings.Left(BrivoTra.TPFormMain.strAssessementYear, 4) >= "2024" And Deduction > 700000 Then

            'marginal relief: tax payable is limited to the income above Rs. 7 lakhs

            If Math.Round(Deduction) - 700000 < Math.Round(TaxAmt) Then Rebate_87A = Math.Round(TaxAmt) - (Math.Round(Deduction) - 700000)

        ElseIf Strings.Left(BrivoTra.TPFormMain.strAssessementYear, 4) >= "2021" And Deduction <= 500000 Then

            ' From 2021 to 2023, income up to 5 lakhs gets a rebate of up to 12500.
            Rebate_87A = IIf(TaxAmt > 12500, 12500, TaxAmt)
        End If


        TaxAmt -= Rebate_87A

        ' Below 10 lakhs Surcharge stays 0, so cess is charged on tax alone.
        If Deduction >= 1000000 Then

            If Deduction > Surcharge_Slab Then

                Surcharge = TaxAmt * Val(tempSurcharge50LakhIndividualHUF) / 100
                ' From 2024 this branch is tested first, so income above 5 crore also takes the
                ' 25% rate.
                If Deduction > 20000000 And Strings.Left(BrivoTra.TPFormMain.strAssessementYear, 4) >= "2024" Then
                    Surcharge = TaxAmt * Val(tempSurcharge2CroreIndividualHUF) / 100
                    '900000 + (FinalDeduction - 20000000 - (TaxAmt - 6000000))
                    Surcharge_2 = 900000 + (Deduction - 20000000 - (TaxAmt - 6000000))
                    If Surcharge_2 < Surcharge Then Surcharge = Surcharge_2
                ElseIf Deduction > 50000000 And Strings.Left(BrivoTra.TPFormMain.strAssessementYear, 4) >= "2020" Then

                    Surcharge = TaxAmt * Val(tempSurcharge50CroreIndividualHUF) / 100

                    ' 3750000 is the surcharge at exactly 5 crore and 15000000 the tax there.
                    Surcharge_2 = 3750000 + (Deduction - 50000000 - (TaxAmt - 15000000))
                    If Surcharge_2 < Surcharge Then Surcharge = Surcharge_2

                ElseIf Deduction > 20000000 And Strings.Left(BrivoTra.TPFormMain.strAssessementYear, 4) >= "2020" Then

                    Surcharge = TaxAmt * Val(tempSurcharge2CroreIndividualHUF) / 100

                    '900000 + (FinalDeduction - 20000000 - (TaxAmt - 6000000))
                    Surcharge_2 = 900000 + (Deduction - 20000000 - (TaxAmt - 6000000))
                    If Surcharge_2 < Surcharge Then Surcharge = Surcharge_2


                ElseIf Deduction > 10000000 Then

                    'Calculate Surcharge on Tax on total income between Rs. 1 Crore to Rs. 2 Crore - 15%
                    Surcharge = TaxAmt * Val(tempSurcharge1CroreIndividualHUF) / 100

                    'For Total income slightly more than Rs. 1 Crore
                    'Calculate difference between total income and Rs. 1 crore
                    'Find out amount of tax which is slighly over Rs. 1 crore and calculate 15% surcharge on the tax amount

                    '3 lakh + (Total income - 1 crore - (TaxAmt - 30 lakh))

                    Surcharge_2 = 300000 + (Deduction - 10000000 - (TaxAmt - 3000000))


                    If Surcharge_2 < Surcharge Then Surcharge = Surcharge_2

                ElseIf Deduction > 5000000 Then

                    'Calculate Surcharge on Tax - 10%
                    Surcharge = TaxAmt * Val(tempSurcharge50LakhIndividualHUF) / 100

                    'For Total income slightly more than Rs. 50 lakhs
                    'Calculate difference between total income and Rs. 50 lakh
                    'Find out amount of tax which is slighly over Rs. 50 lakh and calculate 10% surcharge on the tax amount

                    Surcharge_2 = Deduction - 5000000 - (Deduction - 5000000) * 0.3

                    If Surcharge_2 < Surcharge Then Surcharge = Surcharge_2

                End If
            Else

                Surcharge = 0

            End If
        End If

        ' A 4% cess is charged on tax plus surcharge.
        Cess = (TaxAmt + Surcharge) * 0.04

        CalculateTaxUnderSec115BAC = TaxAmt + Surcharge + Cess
        CalculateTaxUnderSec115BAC = System.Math.Round(CalculateTaxUnderSec115BAC)
        sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 12).Text = ActualEarning ' the gross salary, which Save stores
        ' Save stores the standard deduction as taken here (the gross salary cell's tag), and no professional tax
        ' under section 16(iii), which these slabs do not take off.
        sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 12).Tag = dblStandardDeduction
        sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 17).Text = 0

        If Surcharge > 0 Then

            ' Tag 1 on column 3 marks the row as surcharged. The tag is never cleared here, so a
            ' mark set by an earlier run stays.
            sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 3).Tag = 1

        End If

    End Function
#End Region
#End Region

End Class
