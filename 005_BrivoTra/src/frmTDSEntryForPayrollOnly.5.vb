' Estimates an employee's annual income tax under the section 115BAC slab rates, and loads the
' filter lists and year-scoped datasets that the TDS sheet uses. Choosing a financial year refills
' the pay-scale, salary-structure, TDS-deducted, monthly-salary and other-deduction datasets, then
' reloads the employee grid; the branch, class and department combos re-run that same reload.
' CalculateTaxUnderSec115BAC reads those shared datasets for the employee whose ID is in column 0
' of a given grid row, so the year handler must have filled them first. A form-load flag stops the
' filter combos from each starting a reload while the form is being set up.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class frmTDSEntryForPayrollOnly
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the estimated yearly tax, surcharge and cess for the employee on grid row
    ''' intSpreadRow, rounded to two decimals. It annualises each salary component from the
    ''' pay-scale rows, subtracts other deductions (and, from AY 2024, a standard deduction),
    ''' applies the slabs, the 87A rebate, a capped surcharge and cess, and marks the row when a
    ''' surcharge applies.
    ''' </summary>
    Private Function CalculateTaxUnderSec115BAC(ByVal PayScale As DataRow, ByVal strGender As String, ByVal SeniorCitizen As Boolean, ByVal intSpreadRow As Integer, ByVal VerySeniorCitizen As Boolean) As Double
        ' With Resume Next, a failing statement such as a lookup for an employee with no pay-scale
        ' row is skipped and the variables it would have set keep their earlier values, often
        ' zero.
        On Error Resume Next
        Dim i As Integer, intMonthNo As Integer
        Dim flgOldEmployee As Boolean
        ' Slab upper bounds: income up to AGIRange1 is untaxed, and each AGITaxRateN applies to
        ' the band ending at AGIRangeN, with AGITaxRate6 applying above AGIRange6.
        Dim AGIRange1 As Long, AGIRange2 As Long, AGIRange3 As Long, AGIRange4 As Long, AGIRange5 As Long, AGIRange6 As Long
        Dim AGITaxRate1 As Double, AGITaxRate2 As Double, AGITaxRate3 As Double, AGITaxRate4 As Double
        Dim AGITaxRate5 As Double, AGITaxRate6 As Double
        Dim estimatedSalary As Double, estimatedExemptSec10 As Double 'estimated HRA income if rent paid to individual etc

        'straight line Method

        Dim TotalTax As Double, TotalSurcharge As Double, TotalEducationCess As Double
        Dim TotalDeductionAmount As Double, TotalEmployeePayafterBasicExemption As Double
        Dim dblMonthlyTax As Double, dblRebate87A As Double 'sec87A
        Dim dblTDSDeducted As Double

        Dim ApplicableSurcharge As Double
        ' These hold surcharge percentages as text, and Val converts them when the surcharge is
        ' computed.
        Dim FirstSurchargeICICLimit As String, SecondSurchargeICICLimit As String
        Dim ThirdSurchargeICICLimit As String, ThirdSecondSurchargeICICLimit As String

        ' Four-character string comparison, which orders four-digit years correctly. From AY 2024
        ' AGIRange5 equals AGIRange6, so the fifth band is empty and everything above 1,500,000 is
        ' taxed at 30%.
        If Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2024" Then
            AGIRange1 = 300000
            AGITaxRate1 = 0.05
            AGIRange2 = 600000
            AGITaxRate2 = 0.1
            AGIRange3 = 900000
            AGITaxRate3 = 0.15
            AGIRange4 = 1200000
            AGITaxRate4 = 0.2
            AGIRange5 = 1500000
            AGITaxRate5 = 0.3
            AGIRange6 = 1500000
            AGITaxRate6 = 0.3
        Else
            AGIRange1 = 250000
            AGITaxRate1 = 0.05
            AGIRange2 = 500000
            AGITaxRate2 = 0.1
            AGIRange3 = 750000
            AGITaxRate3 = 0.15
            AGIRange4 = 1000000
            AGITaxRate4 = 0.2
            AGIRange5 = 1250000
            AGITaxRate5 = 0.25
            AGIRange6 = 1500000
            AGITaxRate6 = 0.3
        End If


        FirstSurchargeICICLimit = 10
        SecondSurchargeICICLimit = 15
        ThirdSurchargeICICLimit = 25
        ThirdSecondSurchargeICICLimit = 37

        Dim intEstimatatedMonths As Integer
        intEstimatatedMonths = 12
        ' Reads the first matching pay-scale row, which is the latest month because the year
        ' handler fills the table ordered by EmployeeID and MonthNo DESC. A pay scale from an
        ' earlier year than the selected one marks the employee as carried over.
        If dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString)(0).Item("AY") < Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) Then flgOldEmployee = True

        With dsSalaryStructure.Tables(0)
            For i = 0 To .Rows.Count - 1


                Dim ComponentType As String
                Dim DeductionDetails As String



                ' Empty component names are skipped below. The name is also used as the pay-scale
                ' column to read, so every structure row must match a column in dsPAYScale.
                ComponentType = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i).Item("SalaryDetails")), "", dsSalaryStructure.Tables(0).Rows(i).Item("SalaryDetails"))
                DeductionDetails = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i).Item("DeductionDetails")), "", dsSalaryStructure.Tables(0).Rows(i).Item("DeductionDetails"))
                Dim DeductionSection As String = IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(i).Item("DeductionSection")), "", dsSalaryStructure.Tables(0).Rows(i).Item("DeductionSection"))


                If Trim(ComponentType) <> "" Then

                    dblMonthlyTax = 0
                    ' A carried-over employee's latest monthly amount is multiplied by 12 for the
                    ' whole year.
                    If flgOldEmployee = True Then
                        dblMonthlyTax = 12 * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString, "MonthNo DESC")(0).Item(ComponentType)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString, "MonthNo DESC")(0).Item(ComponentType))
                    Else
                        ' Otherwise each pay-scale row counts from its MonthNo up to the next
                        ' later row, or up to 12 for the latest. Example: rows at MonthNo 7 paying
                        ' 50000 and MonthNo 1 paying 40000 give (12-7)*50000 + (7-1)*40000 =
                        ' 490000. Months before the earliest MonthNo add nothing.
                        intMonthNo = 12
                        For k As Integer = 0 To dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString, "MonthNo DESC").Length - 1


                            Dim intTempNo As Integer = dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString, "MonthNo DESC")(k).Item("MonthNO")
                            dblMonthlyTax += (intMonthNo - intTempNo) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString, "MonthNo DESC")(k).Item(ComponentType)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString, "MonthNo DESC")(k).Item(ComponentType))

                            intMonthNo = intTempNo
                        Next
                    End If

                    ' Each component's yearly figure is rounded to whole units before it is added
                    ' to the total.
                    TotalDeductionAmount += System.Math.Round(dblMonthlyTax)
                End If
            Next
        End With

        ' Clamps the annual total at zero after the exempt estimate is subtracted.
        estimatedSalary = IIf(TotalDeductionAmount - estimatedExemptSec10 < 0, 0, TotalDeductionAmount - estimatedExemptSec10)
        ' Subtracts the sum of DeductibleAmount for this employee from the other-deduction table,
        ' clamping again at zero. A DBNull sum, as when the employee has no rows, counts as 0.
        estimatedSalary = IIf(estimatedSalary - IIf(IsDBNull(dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "")), 0, dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "")) < 0, 0, estimatedSalary - IIf(IsDBNull(dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "")), 0, dsOtherDeduction.Tables(0).Compute("Sum(DeductibleAmount)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 0).Text.ToString & "")))

        If Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2024" Then
            ' From AY 2024 a 50000 standard deduction is taken, capped at the salary itself so the
            ' result never goes below zero.
            estimatedSalary -= Val(IIf(estimatedSalary < 50000, estimatedSalary, 50000))
        End If

        ' Progressive slabs: the branch taken is the highest band the income exceeds, and every
        ' lower band adds its full width times its rate. Example for AY 2024 at 950000: 50000*0.15
        ' + 300000*0.10 + 300000*0.05 = 52500. Income at or below AGIRange1 leaves TotalTax at 0.
        If estimatedSalary > AGIRange6 Then
            TotalTax = (estimatedSalary - AGIRange6) * AGITaxRate6 + (AGIRange6 - AGIRange5) * AGITaxRate5 + (AGIRange5 - AGIRange4) * AGITaxRate4 + (AGIRange4 - AGIRange3) * AGITaxRate3 + (AGIRange3 - AGIRange2) * AGITaxRate2 + (AGIRange2 - AGIRange1) * AGITaxRate1
        ElseIf estimatedSalary > AGIRange5 Then
            TotalTax = (estimatedSalary - AGIRange5) * AGITaxRate5 + (AGIRange5 - AGIRange4) * AGITaxRate4 + (AGIRange4 - AGIRange3) * AGITaxRate3 + (AGIRange3 - AGIRange2) * AGITaxRate2 + (AGIRange2 - AGIRange1) * AGITaxRate1
        ElseIf estimatedSalary > AGIRange4 Then
            TotalTax = (estimatedSalary - AGIRange4) * AGITaxRate4 + (AGIRange4 - AGIRange3) * AGITaxRate3 + (AGIRange3 - AGIRange2) * AGITaxRate2 + (AGIRange2 - AGIRange1) * AGITaxRate1
        ElseIf estimatedSalary > AGIRange3 Then
            TotalTax = (estimatedSalary - AGIRange3) * AGITaxRate3 + (AGIRange3 - AGIRange2) * AGITaxRate2 + (AGIRange2 - AGIRange1) * AGITaxRate1
        ElseIf estimatedSalary > AGIRange2 Then
            TotalTax = (estimatedSalary - AGIRange2) * AGITaxRate2 + (AGIRange2 - AGIRange1) * AGITaxRate1
        ElseIf estimatedSalary > AGIRange1 Then
            TotalTax = (estimatedSalary - AGIRange1) * AGITaxRate1
        End If

        dblRebate87A = 0
        'sec87A rebate
        If Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2024" And estimatedSalary <= 700000 Then
            dblRebate87A = IIf(TotalTax > 25000, 25000, TotalTax)
        ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2024" And estimatedSalary > 700000 Then
            If Math.Round(estimatedSalary, 0) - 700000 < Math.Round(TotalTax, 0) Then
                dblRebate87A = Math.Round(TotalTax, 0) - (Math.Round(estimatedSalary, 0) - 700000)
            End If
        ElseIf Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2021" And estimatedSalary <= 500000 Then
            dblRebate87A = IIf(TotalTax > 12500, 12500, TotalTax)
        End If
        TotalTax = TotalTax - dblRebate87A

        ' The branches are tested in order, so for AY 2024 and later every income above 20000000
        ' takes the 25% branch and never reaches the 37% one. Each branch caps the percentage
        ' surcharge at the marginal amount: the fixed figure plus the income above the threshold,
        ' less the tax above the tax at that threshold.
        If estimatedSalary > 20000000 And Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2024" Then
            TotalSurcharge = TotalTax * Val(ThirdSurchargeICICLimit) / 100
            ApplicableSurcharge = 900000 + (estimatedSalary - 20000000 - (TotalTax - 6000000))
            If ApplicableSurcharge < TotalSurcharge Then TotalSurcharge = ApplicableSurcharge
        ElseIf estimatedSalary > 50000000 And Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2020" Then
            TotalSurcharge = TotalTax * Val(ThirdSecondSurchargeICICLimit) / 100
            ApplicableSurcharge = 3750000 + (estimatedSalary - 50000000 - (TotalTax - 15000000))
            If ApplicableSurcharge < TotalSurcharge Then TotalSurcharge = ApplicableSurcharge
        ElseIf estimatedSalary > 20000000 And Microsoft.VisualBasic.Left(TPFormMain.strAssessementYear, 4) >= "2020" Then
            TotalSurcharge = TotalTax * Val(ThirdSurchargeICICLimit) / 100
            ApplicableSurcharge = 900000 + (estimatedSalary - 20000000 - (TotalTax - 6000000))
            If ApplicableSurcharge < TotalSurcharge Then TotalSurcharge = ApplicableSurcharge
        ElseIf estimatedSalary > 10000000 Then
            TotalSurcharge = TotalTax * Val(SecondSurchargeICICLimit) / 100
            ApplicableSurcharge = 300000 + (estimatedSalary - 10000000 - (TotalTax - 3000000))
            If ApplicableSurcharge < TotalSurcharge Then TotalSurcharge = ApplicableSurcharge
        ElseIf estimatedSalary > 5000000 Then
            TotalSurcharge = TotalTax * Val(FirstSurchargeICICLimit) / 100
            ' Marginal cap for the 10% band is 70% of the income above 5000000. Example: at
            ' 5100000 the tax is 1230000, so 10% gives 123000 but the cap is 100000 - 30000 =
            ' 70000, and 70000 is used.
            ApplicableSurcharge = estimatedSalary - 5000000 - (estimatedSalary - 5000000) * 0.3
            If ApplicableSurcharge < TotalSurcharge Then TotalSurcharge = ApplicableSurcharge
        Else
            TotalSurcharge = 0
        End If

        ' The cess rate comes from comparing the financial-year text as a string: 4% from
        ' 2018-2019, 3% before that. It applies to the tax plus the surcharge.
        If cboFinancialYear.Text >= "2018-2019" Then
            TotalEducationCess = (TotalTax + TotalSurcharge) * 0.04
        Else
            TotalEducationCess = (TotalTax + TotalSurcharge) * 0.03
        End If

        CalculateTaxUnderSec115BAC = TotalTax + TotalSurcharge + TotalEducationCess

        CalculateTaxUnderSec115BAC = Math.Round(CalculateTaxUnderSec115BAC, 2)

        ' Tags the grid cell in column 3 with 1 whenever a surcharge was added, so other code can
        ' tell the row carried a surcharge.
        If TotalSurcharge > 0 Then sprEmployeeTDSSheet_Sheet1.Cells(intSpreadRow, 3).Tag = 1
    End Function

    ''' <summary>
    ''' Fills the branch, working-at, department and class combos from the deductor's tables,
    ''' putting an "ALL" row first in each list.
    ''' </summary>
    Private Sub LoadCombo()
        Try
            Dim cmdLocalDb As New SqlDataAdapter 'Local DB Change 
            Dim cmdTRINITY As New SqlDataAdapter
            Dim Cmd As New SqlDataAdapter
            Dim dstemp As New DataSet
            Dim dtTemp As New DataTable
            Dim dtTemp1 As New DataTable
            Dim DtTemp2 As New DataTable
            Dim DRow As DataRow


            '*********************************************************
            '********************Fill Branch List*********************
            '*********************************************************

            cboBranch.Items.Clear()
            cboWorkingAT.Items.Clear()
            ' Office type 0 lists branches from employee branch info and type 1 lists
            ' sub-branches. Any other type leaves StrSql empty, and both branch combos then get a
            ' single "ALL" item.
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0
                    StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " "
                    ' Users other than ADMIN only see the branches they are permitted, matched on
                    ' the upper-cased user name passed as @UserName.
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo =" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                    End If
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> ' '"
                Case 1
                    StrSql = "select Distinct BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ""
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo =" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                    End If
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> ' '"
                Case Else
                    StrSql = ""
            End Select
            If StrSql <> "" Then
                Cmd = New SqlDataAdapter(StrSql, cnTpForms)
                If UCase(strLoginUserName) <> "ADMIN" Then
                    Cmd.SelectCommand.Parameters.AddWithValue("@UserName", If(UCase(strLoginUserName), ""))
                End If
                Cmd.Fill(dstemp, "BranchList")

                ' The "ALL" row is inserted at index 0, so selecting index 0 means no branch
                ' filter.
                DRow = dstemp.Tables("BranchList").NewRow
                DRow(0) = "ALL"
                dstemp.Tables("BranchList").Rows.InsertAt(DRow, 0)

                dtTemp = dstemp.Tables("BranchList")
                cboBranch.DataSource = dtTemp
                cboBranch.DisplayMember = dtTemp.Columns(0).ColumnName

                ' Each combo has its own copy of the table and therefore its own CurrencyManager,
                ' so the two selections move independently.
                cboWorkingAT.DataSource = dtTemp.Copy()
                cboWorkingAT.DisplayMember = dtTemp.Columns(0).ColumnName


            Else
                cboBranch.Items.Add("ALL")
                cboWorkingAT.Items.Add("ALL")
            End If


            'Fill Department

            cboDepartment.Items.Add("All")
            ' Department names come from the same dstemp DataSet under a separate table name, so
            ' the branch table stays bound to its own combos.
            StrSql = "Select Distinct Departmentname From [Employee Department Info] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And  Departmentname Is Not Null And Departmentname <> ' '"
            Cmd = New SqlDataAdapter(StrSql, cnTpForms)
            Cmd.Fill(dstemp, "DeptList")
            DRow = dstemp.Tables("DeptList").NewRow
            DRow(0) = "ALL"
            dstemp.Tables("DeptList").Rows.InsertAt(DRow, 0)

            DtTemp2 = dstemp.Tables("DeptList")
            cboDepartment.DataSource = DtTemp2
            cboDepartment.DisplayMember = DtTemp2.Columns(0).ColumnName


            '*********************************************************
            '********************Fill Class List*********************
            '*********************************************************

            cboClass.Items.Clear()
            StrSql = "Select Distinct ClassName From [Employee Class Info] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And ClassName Is Not Null And ClassName <> ' '"
            Cmd = New SqlDataAdapter(StrSql, cnTpForms)
            Cmd.Fill(dstemp, "Class")

            ' As with branches, "ALL" is placed at index 0 of the class list.
            DRow = dstemp.Tables("Class").NewRow
            DRow(0) = "ALL"
            dstemp.Tables("Class").Rows.InsertAt(DRow, 0)

            dtTemp1 = dstemp.Tables("Class")
            cboClass.DataSource = dtTemp1
            cboClass.DisplayMember = dtTemp1.Columns(0).ColumnName

        Catch ex As Exception
            ' Errors are logged under the name LoadBranchCombo, even though the department and
            ' class lists are loaded here too.
            LogError(ex.Message, "LoadBranchCombo", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing

            ' Closes the shared form reader if it was left open.
            If sqlReaderTPForms.IsClosed = False Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the theme and combos, then selects the financial year that is current on
    ''' frmOrganisationIndex, which triggers the first data load.
    ''' </summary>
    Private Sub frmTDSEntryForPayrollOnly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' While this flag is True, the branch, class and department change handlers return
            ' early, so setting their indexes below does not start extra reloads.
            blnFormLoadInprogress = True
            ' With theming on, the backgrounds are copied from buttons on frmAttaindenceRegForm,
            ' and the deductor's name is built from the three name boxes on frmOrganisationIndex.
            If blnApplyColorTheme = True Then
                Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                grpTDSAdjustment.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage

                btnTDSAdjustmentOK.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnTDSAdjustmentCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                lblDeductorName.Text = frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            cboFinancialYear.Items.Clear()

            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            ' The filter combos are filled before the year is selected, so they already have items
            ' when the year change loads the data.
            LoadCombo()


            ' This raises cboFinancialYear_SelectedIndexChanged, which the load flag does not
            ' gate, so the datasets and grid load here. If frmOrganisationIndex has no year
            ' selected, the index is -1 and nothing loads.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex

            cboBranch.SelectedIndex = 0
            cboClass.SelectedIndex = 0
            cboDepartment.SelectedIndex = 0
            cboWorkingAT.SelectedIndex = 0
            grpTDSAdjustment.Visible = False
            ' Stretches the grid to the primary screen's working width, less 30 pixels.
            sprEmployeeTDSSheet.Width = Screen.PrimaryScreen.WorkingArea.Width - 30
        Catch ex As Exception
            LogError(ex.Message, "frmTDSEntryForPayrollOnly_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then
                sqlReaderTPForms.Close()
            End If
            ' Cleared in Finally so the filter combos respond again, even if the load failed.
            blnFormLoadInprogress = False
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every dataset for the chosen financial year and then refreshes the employee grid.
    ''' The branch, class and department handlers also call it.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        Try
            If cboFinancialYear.SelectedIndex = -1 Then Exit Sub

            dsOtherDeduction.Clear()

            'To find assessement year From Financial year

            strAssessementYear = (Convert.ToInt64(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) + 1).ToString

            ' The tax-scheme column is shown only from 2020-2021 on, using a string comparison of
            ' the year text.
            If cboFinancialYear.Text >= "2020-2021" Then
                sprEmployeeTDSSheet_Sheet1.Columns(4).Visible = True 'Tax scheme
            Else
                sprEmployeeTDSSheet_Sheet1.Columns(4).Visible = False 'Old Regime / New Regime
            End If

            adTDSDeducted = Nothing
            dsTDSDeducted.Clear()
            ' For each employee, sums the TDS already deducted this year and counts the salary
            ' months recorded.
            StrSql = "Select Sum(TDS) AS TDSDeducted,EmployeeID,Count(SalMonth) AS TDSDeductedMonth From [Monthly Salary Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY=@FY And  SalMonth Is Not Null And SalMonth <> '' And  EmployeeID Is Not Null And EmployeeID <> 0  Group By EmployeeID "
            adTDSDeducted = New SqlDataAdapter(StrSql, cnTpForms)
            adTDSDeducted.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adTDSDeducted.Fill(dsTDSDeducted, "TDSDeducted")

            adPAYScale = Nothing
            dsPAYScale.Clear()

            ' For each employee, keeps only the pay scale with the latest AY not after the
            ' selected start year, ordered by MonthNo DESC. CalculateTaxUnderSec115BAC relies on
            ' this order when it reads the first row as the latest month. SurchargeApplicable
            ' starts at 0.
            StrSql = " Select * ,SurchargeApplicable = 0 From [Deductor Salray Detail] A  Where A.DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And A.AY=(Select Max(AY) From  [Deductor Salray Detail] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=A.EmployeeID And AY<=@FY) Order By EmployeeID,MonthNo DESC"
            adPAYScale = New SqlDataAdapter(StrSql, cnTpForms)
            adPAYScale.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adPAYScale.Fill(dsPAYScale, "EmployeesPayScale")

            ' The deductor's year start comes from its latest FY range record on or before the
            ' selected year. "MAR" means a March-to-February payroll year, and anything else is
            ' treated as April to March.
            StrSql = "Select StartingYear From [Deductor FY Range Info] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FinancialYear= (Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FinancialYear<=@FY)"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.CommandTimeout = 0
            If UCase(IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), "", sqlCmdTPForms.ExecuteScalar)) = "MAR" Then
                strMonthStart = "MAR"
                '*********USED TO FIND LAST DATE OF FROM MARCH TO FEBRUARY**********

                '*******Now Year End Date is used to find last date PAYROLL Tax Month*********
                dtYearEndDate = DateValue("28/02/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4))

                ' Replaces day 28 with the real length of February in the end year, for example 29
                ' for 2024, to get the last payroll day.
                dtYearEndDate = DateValue((DateTime.DaysInMonth(Year(dtYearEndDate), Month(dtYearEndDate))).ToString & "/02/" & Year(dtYearEndDate).ToString)
                dtYearStartDate = DateValue("01/03/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            Else
                strMonthStart = "APR"
                dtYearEndDate = DateValue("31/03/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4))
                dtYearStartDate = DateValue("01/04/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            End If

            adSalaryStructure = Nothing
            dsSalaryStructure.Clear()
            ' Uses the salary structure of the latest financial year not after the selected one,
            ' excluding flexible benefits and components flagged out of tax computation. It
            ' left-joins the matching exemption details on component name and year.
            StrSql = " Select A.*,B.* From [Deductor Salary Structure] A  LEFT JOIN  (Select ExemptStatus,ExemptIncomeName,ExemptIncomePercentage,ExemptIncome,FY  From [Salary Exempt Details]  Where AssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " ) B  On A.SalaryDetails=B.ExemptIncomeName And A.FinancialYear=B.FY Where  A. AssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And A.DeductorId=" & TPFormMain.intDeductorId.ToString & "  And A.FinancialYear = (Select Max(FinancialYear) From  [Deductor Salary Structure] Where AssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And DeductorID=" & TPFormMain.intDeductorId.ToString & " And FinancialYear<=@FY) And  Upper(A.SalaryDetails)<>'FLEXIBLE BENEFITS' And A.DonotInCludeInTaxComputation Is Null And A.SalaryDetails Is Not Null And A.SalaryDetails <> '' "
            adSalaryStructure = New SqlDataAdapter(StrSql, cnTpForms)
            adSalaryStructure.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adSalaryStructure.Fill(dsSalaryStructure, "SalaryStructure")

            adSalaryCalculated = Nothing
            dsSalaryCalculated.Clear()
            StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY=@FY Order By MonthID DESC"
            adSalaryCalculated = New SqlDataAdapter(StrSql, cnTpForms)
            adSalaryCalculated.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adSalaryCalculated.Fill(dsSalaryCalculated, "SalaryCalculated")


            Dim cmdLocalDb As New SqlDataAdapter 'Local DB Change 

            ' Other deductions for this year feed the DeductibleAmount sum that
            ' CalculateTaxUnderSec115BAC subtracts.
            StrSql = "Select * From [Employee Deduction For Estimated TDS Computation] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY=@FY"
            cmdLocalDb = New SqlDataAdapter(StrSql, cnTpForms)
            cmdLocalDb.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            cmdLocalDb.Fill(dsOtherDeduction, "OtherDeduction")

            ' Runs only after all the datasets above have been refilled for the selected year.
            LoadEmployeeAndTheirTDSDetails()


        Catch ex As Exception
            LogError(ex.Message, "cboFinancialYear_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Any change of branch re-runs the full year reload, except while the form is loading or when
    ''' nothing is selected.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBranch.SelectedIndexChanged
        If cboBranch.SelectedIndex = -1 Or blnFormLoadInprogress = True Then Exit Sub
        Call cboFinancialYear_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Any change of class re-runs the full year reload, with the same load-time and
    ''' empty-selection guard.
    ''' </summary>
    Private Sub cboClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboClass.SelectedIndexChanged
        If cboClass.SelectedIndex = -1 Or blnFormLoadInprogress = True Then Exit Sub
        Call cboFinancialYear_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Any change of department re-runs the full year reload, with the same load-time and
    ''' empty-selection guard.
    ''' </summary>
    Private Sub cboDepartment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepartment.SelectedIndexChanged
        If cboDepartment.SelectedIndex = -1 Or blnFormLoadInprogress = True Then Exit Sub
        Call cboFinancialYear_SelectedIndexChanged(sender, e)
    End Sub
End Class
