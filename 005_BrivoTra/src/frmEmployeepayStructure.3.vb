' Recomputes the allowance cells of one employee row in the pay-structure grid for the month shown
' in that row. It first works out a month-end cut-off date, which picks the effective-dated slab
' and formula versions and the PF/ESIC start dates. It then walks the allowance columns left to
' right. Employer PF and ESIC columns are derived from the employee's PF/ESIC settings, fixed
' ceilings and master rates. Every other column takes the newest slab (pay bands with optional
' extra conditions) or formula (optionally a percentage) for the office or branch. PaySlab,
' PayFormula, dtPFESICDetails and the organisation masters are read here, not loaded, and one
' database query for ESIC coverage runs for each row that reaches an ESIC column.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmEmployeepayStructure
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Rebuilds the allowance cells of grid row intRow for the month in that row's column 3. It
	''' recomputes columns from 6 up to the one before intSalaryColumn, in order. PF and ESIC
	''' columns are always written. Ordinary columns are written only when a slab, formula or
	''' percentage applies, so other columns keep the text they already had.
	''' </summary>
	Private Sub CaculateAllowance(ByVal intRow As Integer, ByVal intCol As Integer, ByVal GrossSalary As Double)
		Dim i As Integer
		Dim k As Integer
		' Holds a formula string first. After Split it holds the token array passed to
		' CalculateValueOfFormula, and later the split slab condition, so it is typed Object.
		Dim RecentUpdatedData As Object
		Dim TotalFormulaValue As Double
		Dim EarlierValue As Double
		Dim CurrentValue As Double
		Dim CompValue As Double
		Dim GradePayValue As Double
		Dim PercentContribution As Double
		Dim PercentContributionOn As String
		Dim CompareFromVm As Double
		Dim PayableVm As Double
		' Keeps the Dearness Allowance percentage found in this call. It is not reset per column,
		' so the transport-allowance step further right sees the value set by a DA column to its
		' left.
		Dim TotalTaxableDA As Double
		Dim strHold As String
        ' Array of slab rows, newest SlabDate first and RowNo ascending within it. Nothing means
        ' the column uses a formula instead of slabs.
        Dim vm As Object
		Dim strEndDate As String
		' With this in force, a run-time error (for example an empty Select result indexed with
		' (0)) does not abort the method. Execution continues at the next statement and the
		' variables keep whatever value they had.
		On Error Resume Next

		RecentUpdatedData = ""
		PercentContribution = 0
		PercentContributionOn = ""
		CompValue = 0
        vm = Nothing
        i = -1

        ' strEndDate is the cut-off for effective-dated slabs, formulas and PF/ESIC start dates.
        ' When the row's month equals the month chosen in cboMonth, the form's strMonthEndDate is
        ' used directly.
        strEndDate = strMonthEndDate
		If UCase(cboMonth.Text) = UCase(sprPaymentStructure_Sheet1.Cells(intRow, 3).Text) Then
			strEndDate = strMonthEndDate
		Else
			' Otherwise the row's month name is joined to a dummy day and year only so that
			' DateValue can turn it into a month number. The year 1999 is discarded below.
			strEndDate = "01/" & UCase(sprPaymentStructure_Sheet1.Cells(intRow, 3).Text) & "/1999"
			' The first entry of cboMonth tells where the year list starts. A list starting at MAR
			' puts March to December in the first year of cboFinancialYear, and any other start
			' puts April to December there. The remaining months go to the second year.
			Select Case UCase(cboMonth.Items(0))
				Case "MAR" 'the year start with March
					
					If Month(DateValue(strEndDate)) >= 3 And Month(DateValue(strEndDate)) <= 12 Then
                        ' Day/month/year is built from DaysInMonth for the chosen year, so
                        ' February gets 28 or 29 as that year requires. The left four characters
                        ' are taken as the first year, so the year text is expected in YYYY-YYYY
                        ' form.
                        strEndDate = CStr(System.DateTime.DaysInMonth(CInt(Strings.Left(cboFinancialYear.Text, 4)), Month(DateValue(strEndDate)))) & "/" & Month(DateValue(strEndDate)) & "/" & Strings.Left(cboFinancialYear.Text, 4)
					Else
                        ' January and February fall into the right-hand, later year when the list
                        ' starts at MAR.
                        strEndDate = CStr(System.DateTime.DaysInMonth(CInt(Strings.Right(cboFinancialYear.Text, 4)), Month(DateValue(strEndDate)))) & "/" & Month(DateValue(strEndDate)) & "/" & Strings.Right(cboFinancialYear.Text, 4)
					End If
				Case Else
					' Default start: April to December belong to the first year.
					If Month(DateValue(strEndDate)) >= 4 And Month(DateValue(strEndDate)) <= 12 Then
                        strEndDate = CStr(System.DateTime.DaysInMonth(CInt(Strings.Left(cboFinancialYear.Text, 4)), Month(DateValue(strEndDate)))) & "/" & Month(DateValue(strEndDate)) & "/" & Strings.Left(cboFinancialYear.Text, 4)
					Else
                        ' Example: row month JAN with year text 2016-2017 fails the 4 to 12 test,
                        ' so the right-hand year 2017 is used and DaysInMonth(2017, 1) gives day
                        ' 31.
                        strEndDate = CStr(System.DateTime.DaysInMonth(CInt(Strings.Right(cboFinancialYear.Text, 4)), Month(DateValue(strEndDate)))) & "/" & Month(DateValue(strEndDate)) & "/" & Strings.Right(cboFinancialYear.Text, 4)
					End If
			End Select
		End If
		CurrentValue = Val(sprPaymentStructure_Sheet1.Cells(intRow, 6).Text) 'grade pay or basic pay
        ' EarlierValue is the amount in the salary column. It serves as the Gross Salary base for
        ' percentage allowances.
        EarlierValue = Val(sprPaymentStructure_Sheet1.Cells(intRow, intSalaryColumn).Text)
        If intGradePayColumn > 0 Then GradePayValue = Val(sprPaymentStructure_Sheet1.Cells(intRow, intGradePayColumn).Text)

        ' Columns are processed left to right. PF and ESIC wage sums read the row's cells, so
        ' allowances to the left of a contribution column already hold this call's values while
        ' those to the right still hold earlier ones.
        For intCol = 6 To intSalaryColumn - 1
            CurrentValue = Val(sprPaymentStructure_Sheet1.Cells(intRow, 6).Text) 'grade pay or basic pay
            EarlierValue = Val(sprPaymentStructure_Sheet1.Cells(intRow, intSalaryColumn).Text)
            ' Per-column reset, so a slab or formula found for one column cannot carry into the
            ' next. vm left as Nothing skips the slab loop.
            TotalFormulaValue = 0
            RecentUpdatedData = ""
            PercentContribution = 0
            vm = Nothing 'hold the latest valid record
            k = -1 'will have highest amount slab

            'Exception Added for Additional PF and ESIC
            If sprPaymentStructure_Sheet1.Columns(intCol).BackColor = Color.WhiteSmoke And (sprPaymentStructure_Sheet1.Columns(intCol).Label = "Employer ESIC Contribution" Or sprPaymentStructure_Sheet1.Columns(intCol).Label = "Employer PF Contribution") Then
                ' Only WhiteSmoke columns labelled as the employer PF or ESIC contribution take
                ' this branch. Each writes its cell and jumps to the next column without any slab
                ' or formula lookup.
                If sprPaymentStructure_Sheet1.Columns(intCol).Label = "Employer PF Contribution" Then
                    Dim PFAmount As Double = 0
                    ' The employee ID from column 0 is placed unquoted into the filter, so it has
                    ' to be numeric text. With no PF-applicable row, PFAmount stays 0 and the cell
                    ' becomes 0.
                    If dtPFESICDetails.Select("EmpID=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1").Length > 0 Then
                        Dim DtrowCheck As Object = dtPFESICDetails.Select("EmpID=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1")(0)
                        Dim PFDate As String = DtrowCheck("PFDate").ToString
                        ' A null FixPFTo15000 counts as False.
                        Dim Fix15000 As Boolean = IIf(IsDBNull(DtrowCheck("FixPFTo15000")), False, DtrowCheck("FixPFTo15000"))
                        ' Year texts are compared as strings. For the same YYYY-YYYY shape this
                        ' follows year order, so 2015-2016 and later use the 15000 ceiling and
                        ' earlier years use 6500.
                        If cboFinancialYear.Text >= "2015-2016" Then
                            If IsDate(PFDate) Then
                                ' No PF wages are counted until PFDate is on or before the
                                ' month-end date. A missing or unparseable PFDate also leaves
                                ' PFAmount at 0.
                                If DateValue(PFDate) <= DateValue(strEndDate) Then
                                    PFAmount = Val(DtrowCheck("PFAmount").ToString)
                                    ' Below the ceiling the stored PFAmount is only a test. The
                                    ' base becomes the sum of the row's cells whose column label
                                    ' is in PFAllowances. Example: a stored 10000 with Basic 8000
                                    ' and DA 2000 listed gives a base of 10000.
                                    If PFAmount < 15000 Then
                                        PFAmount = 0
                                        For intPFCol As Integer = 6 To intSalaryColumn - 1
                                            If PFAllowances.Contains(sprPaymentStructure_Sheet1.Columns(intPFCol).Label) Then
                                                PFAmount += Val(sprPaymentStructure_Sheet1.Cells(intRow, intPFCol).Text)
                                            End If
                                        Next
                                    Else
                                        ' At or above 15000, the base is capped at 15000 only when
                                        ' FixPFTo15000 is set. Otherwise the PF allowance columns
                                        ' are summed as below the ceiling, and that sum can exceed
                                        ' 15000.
                                        If Fix15000 Then
                                            PFAmount = 15000
                                        Else
                                            PFAmount = 0
                                            For intPFCol As Integer = 6 To intSalaryColumn - 1
                                                If PFAllowances.Contains(sprPaymentStructure_Sheet1.Columns(intPFCol).Label) Then
                                                    PFAmount += Val(sprPaymentStructure_Sheet1.Cells(intRow, intPFCol).Text)
                                                End If
                                            Next
                                        End If

                                    End If
                                End If
                            End If
                        Else
                            If IsDate(PFDate) Then
                                If DateValue(PFDate) <= DateValue(strEndDate) Then
                                    PFAmount = Val(DtrowCheck("PFAmount").ToString)
                                    ' Before 2015-2016, the cap of 6500 applies to every employee
                                    ' whose stored amount is at or above it, with no per-employee
                                    ' switch.
                                    If PFAmount < 6500 Then
                                        PFAmount = 0
                                        For intPFCol As Integer = 6 To intSalaryColumn - 1
                                            If PFAllowances.Contains(sprPaymentStructure_Sheet1.Columns(intPFCol).Label) Then
                                                PFAmount += Val(sprPaymentStructure_Sheet1.Cells(intRow, intPFCol).Text)
                                            End If
                                        Next
                                    Else
                                        PFAmount = 6500
                                    End If
                                End If
                            End If
                        End If

                    End If
                    ' The rate defaults to 12. It is replaced by PFContributionRate from the first
                    ' PF master row whose PFState is null, provided that rate is not null.
                    Dim PFRate As Double = 12
                    If My.Forms.frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
                        PFRate = IIf(IsDBNull(My.Forms.frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFContributionRate")), 12, My.Forms.frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFContributionRate"))
                    End If
                    ' Math.Round without digits rounds to a whole number, half to even. Example: a
                    ' base of 10000 at 12 percent writes 1200.
                    sprPaymentStructure_Sheet1.Cells(intRow, intCol).Text = CStr(Math.Round(PFAmount * (PFRate / 100)))
                    ' Continue For also skips the Tag test further down, so a PF cell whose Tag is
                    ' 1 is still overwritten.
                    Continue For
                End If
                If sprPaymentStructure_Sheet1.Columns(intCol).Label = "Employer ESIC Contribution" Then
                    Dim EmployerESICAmount As Double = 0
                    Dim EmployerRate As Double
                    Dim EmployeeRate As Double
                    ' Employer and employee rates come from the first ESIC master row with a null
                    ' ESICState. Without such a row, both rates stay 0 here.
                    If My.Forms.frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'").Length > 0 Then
                        EmployerRate = Val(IIf(IsDBNull(My.Forms.frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0)("ESICEmployerContributionRate")), "", My.Forms.frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0)("ESICEmployerContributionRate")))
                        EmployeeRate = Val(IIf(IsDBNull(My.Forms.frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0)("ESICEmployeeContributionRate")), "", My.Forms.frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0)("ESICEmployeeContributionRate")))
                    End If
                    If dtPFESICDetails.Select("EmpID=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & " And ESICApplicable=1").Length > 0 Then
                        Dim ESICDate As String = IIf(IsDBNull(dtPFESICDetails.Select("EmpID=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & " And ESICApplicable=1")(0)("ESICDate")), "", dtPFESICDetails.Select("EmpID=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & " And ESICApplicable=1")(0)("ESICDate"))
                        ' The defaults of 4.75 and 1.75 replace a zero rate, but only for
                        ' employees with an ESIC-applicable row. For others the wage sum stays 0,
                        ' so the cell is 0 anyway.
                        If EmployerRate = 0 Then
                            EmployerRate = 4.75
                        End If
                        If EmployeeRate = 0 Then
                            EmployeeRate = 1.75
                        End If
                        If IsDate(ESICDate) Then
                            If DateValue(ESICDate) <= DateValue(strEndDate) Then
                                ' Unlike PF, the ESIC wage sum starts at column 4, so columns 4
                                ' and 5 count when their labels are in ESICAllowances.
                                For intESICCol As Integer = 4 To intSalaryColumn - 1
                                    If ESICAllowances.Contains(sprPaymentStructure_Sheet1.Columns(intESICCol).Label) Then
                                        EmployerESICAmount += Val(sprPaymentStructure_Sheet1.Cells(intRow, intESICCol).Text)
                                    End If
                                Next
                            End If
                        End If

                    End If
                    Dim Exemption21000 As Boolean = False
                    ' Reads the deductor's WefMonth for a coverage slab of 21000. The shared
                    ' StrSql is overwritten, and the query runs on cnTpForms each time a row
                    ' reaches this column.
                    StrSql = "Select WefMonth From [ESICCoverageSlab] Where DeductorID =" & intDeductorId.ToString & " And CoverageAmt = 21000"
                    CheckDatabaseConnection()
                    Dim da As New SqlDataAdapter(StrSql, cnTpForms)
                    Dim ds As New DataSet
                    Dim dt As New DataTable
                    da.Fill(ds, "ESICCoverageSlab")
                    dt = ds.Tables("ESICCoverageSlab")
                    ' Exemption21000 decides whether the 21000 ceiling applies instead of 15000.
                    ' It depends on the year text, the slab's WefMonth, intMonthRange and the
                    ' position of the chosen month in cboMonth.
                    If dt.Rows.Count > 0 Then
                        Dim WEF As String = dt.Rows(0)("WefMonth").ToString
                        ' Within 2016-2017 the switch-over depends on the month, and for
                        ' intMonthRange 1 the required index is one higher than for 2. Example:
                        ' WefMonth OCT with intMonthRange 1 needs SelectedIndex 7 or more.
                        If cboFinancialYear.Text = "2016-2017" Then
                            Select Case WEF
                                Case "OCT"
                                    If intMonthRange = 1 Then
                                        If cboMonth.SelectedIndex >= 7 Then
                                            Exemption21000 = True
                                        End If
                                    ElseIf intMonthRange = 2 Then
                                        If cboMonth.SelectedIndex >= 6 Then
                                            Exemption21000 = True
                                        End If
                                    End If
                                Case "NOV"
                                    If intMonthRange = 1 Then
                                        If cboMonth.SelectedIndex >= 8 Then
                                            Exemption21000 = True
                                        End If
                                    ElseIf intMonthRange = 2 Then
                                        If cboMonth.SelectedIndex >= 7 Then
                                            Exemption21000 = True
                                        End If
                                    End If
                                Case "DEC"
                                    If intMonthRange = 1 Then
                                        If cboMonth.SelectedIndex >= 9 Then
                                            Exemption21000 = True
                                        End If
                                    ElseIf intMonthRange = 2 Then
                                        If cboMonth.SelectedIndex >= 8 Then
                                            Exemption21000 = True
                                        End If
                                    End If
                                Case "JAN"
                                    If intMonthRange = 1 Then
                                        If cboMonth.SelectedIndex >= 10 Then
                                            Exemption21000 = True
                                        End If
                                    ElseIf intMonthRange = 2 Then
                                        If cboMonth.SelectedIndex >= 9 Then
                                            Exemption21000 = True
                                        End If
                                    End If
                                Case "FEB"
                                    If intMonthRange = 1 Then
                                        If cboMonth.SelectedIndex >= 11 Then
                                            Exemption21000 = True
                                        End If
                                    ElseIf intMonthRange = 2 Then
                                        If cboMonth.SelectedIndex >= 10 Then
                                            Exemption21000 = True
                                        End If
                                    End If
                                ' For MAR only intMonthRange 2 can qualify. With intMonthRange 1
                                ' no threshold is set, so the 15000 ceiling stays for the whole
                                ' year.
                                Case "MAR"
                                    If intMonthRange = 2 Then
                                        If cboMonth.SelectedIndex >= 11 Then
                                            Exemption21000 = True
                                        End If
                                    End If
                            End Select
                        ElseIf cboFinancialYear.Text > "2016-2017" Then
                            Exemption21000 = True
                        End If
                    Else
                        ' Without a stored slab, the thresholds match the JAN case: index 10 for
                        ' intMonthRange 1 and 9 for intMonthRange 2.
                        If cboFinancialYear.Text = "2016-2017" Then
                            If intMonthRange = 1 Then
                                If cboMonth.SelectedIndex >= 10 Then
                                    Exemption21000 = True
                                End If
                            ElseIf intMonthRange = 2 Then
                                If cboMonth.SelectedIndex >= 9 Then
                                    Exemption21000 = True
                                End If
                            End If
                        ElseIf cboFinancialYear.Text > "2016-2017" Then
                            Exemption21000 = True
                        End If
                    End If


                    Dim CoverageAmt As Double = 0
                    If Exemption21000 Then
                        CoverageAmt = 21000
                    Else
                        CoverageAmt = 15000
                    End If
                    ' The whole wage sum is dropped when it exceeds the ceiling, not capped.
                    ' Example at 4.75 percent: 14000 gives 665, while 18000 gives 0 under 15000
                    ' but 855 under 21000.
                    sprPaymentStructure_Sheet1.Cells(intRow, intCol).Text = Math.Round(IIf(EmployerESICAmount > CoverageAmt, 0, EmployerESICAmount) * (EmployerRate / 100))
                    Continue For
                End If
            End If
            'Exception Ends

            If Val(sprPaymentStructure_Sheet1.Cells(intRow, intCol).Tag) = 1 Then
                ' Cells tagged 1 keep their current text, and the slab and formula lookups are
                ' skipped for them.
                Continue For
            End If

            ' Lookup order: a slab effective on or before strEndDate wins over a formula. With
            ' neither, RecentUpdatedData stays empty, PercentContribution stays 0 and vm stays
            ' Nothing.
            If My.Forms.frmOrganisationIndex.cboOfficeType.Text = "StandAlone" Then
                If PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "'").Length > 0 Then
                    ' SlabOnAllowance is the formula whose value picks the slab band, taken from
                    ' the newest SlabDate.
                    RecentUpdatedData = PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate <='" & DateValue(strEndDate) & "'", "SlabDate DESC")(0)("SlabOnAllowance").ToString
                    PercentContribution = 0
                    vm = PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "'", "SlabDate DESC,RowNo ASC")
                    ' k is MaxSlabCount of the first sorted row, or 0 when that value is null. The
                    ' band loop reads only vm(0) to vm(k-1), so k has to match the row count of
                    ' the newest SlabDate, or rows of an older date get read.
                    k = IIf(IsDBNull(PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount")), 0, PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount"))

                ElseIf PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate<='" & DateValue(strEndDate) & "'", "FormulaDate DESC").Length > 0 Then
                    RecentUpdatedData = PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate<='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("Formula")
                    PercentContribution = PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate<='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("PercentContribution")
                    ' A null PercentContributionOn falls back to Basic Pay, which makes the
                    ' percentage use the column-6 value.
                    PercentContributionOn = IIf(IsDBNull(PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate <='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("PercentContributionOn")), "Basic Pay", PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate <='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("PercentContributionOn"))
                End If

            Else
                ' When feature 2 is present in FeaturesCollection (matched against its encrypted
                ' ID), slabs and formulas are also filtered by the branch name in intBranchColumn.
                ' Otherwise every branch shares the same rules.
                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then 'salary payment slab
                    If PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "'").Length > 0 Then
                        RecentUpdatedData = PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate <='" & DateValue(strEndDate) & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "'", "SlabDate DESC")(0)("SlabOnAllowance").ToString
                        PercentContribution = 0
                        vm = PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "'", "SlabDate DESC,RowNo ASC")
                        k = IIf(IsDBNull(PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount")), 0, PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount"))

                    ElseIf PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strEndDate) & "'").Length > 0 Then
                        RecentUpdatedData = PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("Formula")
                        PercentContribution = PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("PercentContribution")
                        PercentContributionOn = IIf(IsDBNull(PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("PercentContributionOn")), "Basic Pay", PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And Branch='" & sprPaymentStructure_Sheet1.Cells(intRow, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("PercentContributionOn"))

                    End If
                Else 'all branch
                    If PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "'").Length > 0 Then
                        RecentUpdatedData = PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate <='" & DateValue(strEndDate) & "'", "SlabDate DESC")(0)("SlabOnAllowance").ToString
                        PercentContribution = 0
                        ' All three paths sort RowNo ascending, so the same row becomes the
                        ' open-ended last row.
                        vm = PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "'", "SlabDate DESC,RowNo ASC")
                        k = IIf(IsDBNull(PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount")), 0, PaySlab.Tables(0).Select("SlabAlliwance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And SlabDate<='" & DateValue(strEndDate) & "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount"))

                    ElseIf PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate<='" & DateValue(strEndDate) & "'", "FormulaDate DESC").Length > 0 Then
                        RecentUpdatedData = PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate<='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("Formula")
                        PercentContribution = PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate<='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("PercentContribution")
                        PercentContributionOn = IIf(IsDBNull(PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate <='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("PercentContributionOn")), "Basic Pay", PayFormula.Tables(0).Select("Allowance='" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "' And FormulaDate <='" & DateValue(strEndDate) & "'", "FormulaDate DESC")(0)("PercentContributionOn"))
                    End If
                End If
            End If
            ' Formula text is split on runs of three spaces into tokens and evaluated for this row
            ' by CalculateValueOfFormula. A blank formula leaves TotalFormulaValue at 0.
            If Trim(RecentUpdatedData) <> "" Then
                RecentUpdatedData = Split(RecentUpdatedData, Space(3))
                TotalFormulaValue = CalculateValueOfFormula(RecentUpdatedData, 0, intRow, 0)
            End If
            ' A positive formula value is the base for the percentage. Otherwise the base is the
            ' salary column for Gross Salary, or column 6 for anything else. Example: 40 percent
            ' with no formula and 20000 in column 6 gives 8000.
            If PercentContribution > 0 Then
                If TotalFormulaValue > 0 Then
                    TotalFormulaValue = Math.Round(TotalFormulaValue * (PercentContribution / 100), 2)
                Else
                    If PercentContributionOn = "Gross Salary" Then
                        TotalFormulaValue = Math.Round(EarlierValue * (PercentContribution / 100), 2)
                    Else
                        TotalFormulaValue = Math.Round(CurrentValue * (PercentContribution / 100), 2)
                    End If
                End If
                ' Remembers the DA percentage for the transport-allowance step, which runs later
                ' in this same call.
                If UCase(sprPaymentStructure_Sheet1.Columns(intCol).Label) = "DEARNESS ALLOWANCE" Then TotalTaxableDA = PercentContribution
            End If

            ' Slab bands: each row has AllFrom, AllTo and AllPayable. A row may add a condition
            ' comparing the value of AlternateFormula with OtherCompareValue, joined to the band
            ' test by AND or OR. The first matching row sets PayableVm and ends the loop.
            If Not vm Is Nothing Then
                For i = 0 To k - 1
                    ' A non-blank operator builds strHold as operator, value, comparison and
                    ' threshold, for example "AND 12000 < 15000". After splitting on single
                    ' spaces, token 0 is the joiner and token 2 the comparison. A blank operator
                    ' gives one token, so only the band decides.
                    strHold = vm(i)("AlternateCodnBoleanOperator").ToString
                    If Trim(strHold) <> "" Then
                        RecentUpdatedData = vm(i)("AlternateFormula").ToString
                        RecentUpdatedData = Split(RecentUpdatedData, Space(3))
                        CompValue = CalculateValueOfFormula(RecentUpdatedData, 0, intRow, 0)
                        CompareFromVm = Val(vm(i)("OtherCompareValue").ToString)
                        strHold = strHold & Space(1) & CompValue.ToString
                        strHold = strHold + Space(1) + IIf(IsDBNull(vm(i)("AlternateCompareOperator")), "", vm(i)("AlternateCompareOperator"))
                        strHold = strHold & Space(1) & IIf(IsDBNull(vm(i)("OtherCompareValue")), 0, vm(i)("OtherCompareValue")).ToString
                    End If
                    ' The last row (i = k-1) is open-ended, so only AllFrom is tested. Once its
                    ' AllFrom is reached the loop ends there, and PayableVm is set only if that
                    ' row's condition also holds.
                    If i = k - 1 And TotalFormulaValue >= vm(i)("AllFrom") Then
                        RecentUpdatedData = Split(strHold, Space(1))
                        If RecentUpdatedData.length > 1 Then
                            Select Case UCase(RecentUpdatedData(0).ToString)
                                ' With AND, both the lower bound and the extra comparison must
                                ' hold.
                                Case "AND"
                                    Select Case RecentUpdatedData(2).ToString
                                        Case "<"
                                            If TotalFormulaValue >= vm(i)("AllFrom") And CompValue < CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case "<="
                                            If TotalFormulaValue >= vm(i)("AllFrom") And CompValue <= CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case ">"
                                            If TotalFormulaValue >= vm(i)("AllFrom") And CompValue > CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case ">="
                                            If TotalFormulaValue >= vm(i)("AllFrom") And CompValue >= CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case "="
                                            If TotalFormulaValue >= vm(i)("AllFrom") And CompValue = CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case "<>"
                                            If TotalFormulaValue >= vm(i)("AllFrom") And CompValue <> CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                    End Select
                                ' With OR, either test is enough, and the lower bound is already
                                ' known to hold here. So for any of the six operators, an OR
                                ' condition on the last row always pays.
                                Case "OR"
                                    Select Case RecentUpdatedData(2).ToString
                                        Case "<"
                                            If TotalFormulaValue >= vm(i)("AllFrom") Or CompValue < CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case "<="
                                            If TotalFormulaValue >= vm(i)("AllFrom") Or CompValue <= CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case ">"
                                            If TotalFormulaValue >= vm(i)("AllFrom") Or CompValue > CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case ">="
                                            If TotalFormulaValue >= vm(i)("AllFrom") Or CompValue >= CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case "="
                                            If TotalFormulaValue >= vm(i)("AllFrom") Or CompValue = CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                        Case "<>"
                                            If TotalFormulaValue >= vm(i)("AllFrom") Or CompValue <> CompareFromVm Then
                                                PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                                                Exit For
                                            End If
                                    End Select
                            End Select
                            Exit For
                        Else
                            ' With no extra condition, the open-ended row pays AllPayable, or 0
                            ' when it is null.
                            PayableVm = IIf(IsDBNull(vm(i)("AllPayable")), 0, vm(i)("AllPayable"))
                            Exit For
                        End If
                    End If
                    ' Rows before the last use an inclusive band from AllFrom to AllTo. Example:
                    ' bands 0-10000 paying 500, 10001-20000 paying 800, then open from 20001
                    ' paying 1000, with k = 3. A value of 15000 stops at row 1 with 800, and 25000
                    ' reaches row 2 with 1000.
                    If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") Then
                        RecentUpdatedData = Split(strHold, Space(1))
                        If RecentUpdatedData.length > 1 Then
                            Select Case UCase(RecentUpdatedData(0).ToString)
                                Case "AND"
                                    Select Case RecentUpdatedData(2).ToString
                                        Case "<"
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") And CompValue < CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case "<="
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") And CompValue <= CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case ">"
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") And CompValue > CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case ">="
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") And CompValue >= CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case "="
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") And CompValue = CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case "<>"
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") And CompValue <> CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                    End Select
                                Case "OR"
                                    Select Case RecentUpdatedData(2).ToString
                                        Case "<"
                                            ' In VB And binds tighter than Or, so this reads as
                                            ' (inside the band) Or (comparison holds). A value
                                            ' outside the band can still pay when the comparison
                                            ' is true.
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") Or CompValue < CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case "<="
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") Or CompValue <= CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case ">"
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") Or CompValue > CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case ">="
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") Or CompValue >= CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case "="
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") Or CompValue = CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                        Case "<>"
                                            If TotalFormulaValue >= vm(i)("AllFrom") And TotalFormulaValue <= vm(i)("AllTo") Or CompValue <> CompareFromVm Then PayableVm = vm(i)("AllPayable") : Exit For
                                    End Select
                            End Select
                        Else
                            ' A band row without a condition pays AllPayable and stops the search.
                            PayableVm = vm(i)("AllPayable")
                            Exit For
                        End If
                    End If
                Next
                ' For deductor type index 0, a transport allowance from slabs is scaled by the DA
                ' percentage found earlier in this call. It is doubled first when column 1 of the
                ' row carries Tag True. Example: slab 1600 with DA 10 gives 1760, or 3520 when
                ' doubled.
                If My.Forms.frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 And UCase(sprPaymentStructure_Sheet1.Columns(intCol).Label) = "TRANSPORT ALLOWANCE" And TotalTaxableDA > 0 Then
                    If sprPaymentStructure_Sheet1.Cells(intRow, 1).Tag = True Then PayableVm = PayableVm * 2
                    PayableVm = PayableVm * (1 + (TotalTaxableDA / 100))
                End If
                ' The slab payout replaces the formula value, so SlabOnAllowance only chooses the
                ' band.
                TotalFormulaValue = PayableVm
            End If

            ' HRA is forced to 0 when the row's intHRAApplicable cell is False, overriding any
            ' slab or formula result.
            If UCase(sprPaymentStructure_Sheet1.Columns(intCol).Label) = "HRA" And sprPaymentStructure_Sheet1.Cells(intRow, intHRAApplicable).Value = False Then
                TotalFormulaValue = 0
            End If

            ' Columns with neither formula or slab text nor a percentage are left untouched. With
            ' blnRoundAllowanceInPayscale set, the amount is rounded half to even, so 1760.5
            ' becomes 1760. Otherwise the unrounded double is written.
            If RecentUpdatedData <> "" Or PercentContribution > 0 Then
                If blnRoundAllowanceInPayscale Then
                    sprPaymentStructure_Sheet1.Cells(intRow, intCol).Text = CStr(Math.Round(TotalFormulaValue))
                Else
                    sprPaymentStructure_Sheet1.Cells(intRow, intCol).Text = CStr(TotalFormulaValue)
                End If
            End If
        Next
	End Sub

End Class
