' Computes one employee row of the weekly attendance grid. It picks the pay-structure row that
' applies from dsPayStructure by employee, assessment year and selected month, then fills the
' allowance, deduction, PF, ESIC, overtime and net pay cells. Allowances are rates multiplied by
' the base pay in columns 4 and 7, while deduction columns are copied as fixed amounts. Allowance
' columns tagged 1 build the PF base; PF and ESIC feed the total deduction, and gross minus
' deductions gives salary after deduction and then take-home pay.
Imports TaxPro_BL
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmWeeklyPaymentDetails
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Procedures"


#Region "  Computation "

    ''' <summary>
    ''' Expects column 0 of intRow to hold a numeric EmployeeID, strFinancialYear to start with a
    ''' four-digit year, and cboMonth.SelectedIndex to use the same numbering as MonthNo. It writes
    ''' only to cells of that row and to the dblBranchPFContributionRate field.
    ''' </summary>
    Private Sub ComputeSalary(ByVal intRow As Integer)
        ' Compute the salary for each row
        Dim dblOT As Double
        ' The filter and sort are built once and reused for every lookup below, so all allowance
        ' and deduction columns read from the same pay-structure row.
        Dim strFilterExpression, strSortExpression As String
        Dim strColumnName As String
        Dim dblValue, dblTotalSalary, dblTotalDeduction, dblTotalAdditions As Double

        Try
            If dsPayStructure.Tables(0).Select("EmployeeId=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AY <='" & Microsoft.VisualBasic.Left(strFinancialYear, 4) & "'").Length > 0 Then
                ' Checks whether the newest structure belongs to the current year. The first row
                ' after sorting by AY descending is taken, and its MonthNo decides the next
                ' branch.
                If dsPayStructure.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AY<='" & Microsoft.VisualBasic.Left(strFinancialYear, 4) & "'", "AY DESC")(0)("AY") = Microsoft.VisualBasic.Left(strFinancialYear, 4) Then
                    ' When the current year's structure starts after the selected month, the
                    ' latest structure from earlier years applies instead. Example: AY 2016 with
                    ' MonthNo 5 and month index 3 falls back to rows with AY up to 2015.
                    If Not dsPayStructure.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AY<='" & Microsoft.VisualBasic.Left(strFinancialYear, 4) & "'", "AY DESC")(0)("MonthNo") <= cboMonth.SelectedIndex Then
                        ' If no earlier year has a row, this row is left untouched below.
                        strFilterExpression = "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AY<='" & _
                                              CStr(Convert.ToInt64(Microsoft.VisualBasic.Left(strFinancialYear, 4)) - 1) & "'"
                        strSortExpression = "AY DESC,MonthNo DESC"
                    Else
                        ' The current year's structure is in effect, so the latest one whose
                        ' MonthNo is at or before the selected month is used.
                        strFilterExpression = "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AY ='" & Microsoft.VisualBasic.Left(strFinancialYear, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString
                        strSortExpression = "MonthNo DESC"
                    End If
                Else
                    ' No structure exists for the current year, so the newest structure from an
                    ' earlier year applies.
                    strFilterExpression = "EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And AY<='" & Microsoft.VisualBasic.Left(strFinancialYear, 4) & "'"
                    strSortExpression = "AY DESC,MonthNo DESC"
                End If

                ' Rows with no pay structure row for the selected month are left untouched.
                If dsPayStructure.Tables(0).Select(strFilterExpression).Length = 0 Then Exit Sub

                ' The totals are cleared first because gross is built below by adding to its own
                ' cell value.
                sprAttaindenceReg_Sheet1.Cells(intRow, intGrossSalaryColumn).Text = 0
                sprAttaindenceReg_Sheet1.Cells(intRow, intSalaryAfterDeduction).Text = 0
                sprAttaindenceReg_Sheet1.Cells(intRow, sprAttaindenceReg_Sheet1.ColumnCount - 4).Text = 0

                ' *** compute the gross salary
                dblTotalSalary = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Value) + Val(sprAttaindenceReg_Sheet1.Cells(intRow, 7).Value)

                ' Each allowance column's header in row 1 names a pay-structure column that holds
                ' a rate, and a DBNull rate counts as 0. Example: rate 0.4 on a base of 10000 puts
                ' 4000 in the cell.
                For intColIndex As Integer = 9 To Me.intSpecialAllowance - 1
                    strColumnName = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColIndex).Text
                    dblValue = IIf(IsDBNull(dsPayStructure.Tables(0).Select(strFilterExpression, strSortExpression)(0)(strColumnName)), 0, dsPayStructure.Tables(0).Select(strFilterExpression, strSortExpression)(0)(strColumnName))
                    sprAttaindenceReg_Sheet1.Cells(intRow, intColIndex).Text = dblValue * dblTotalSalary
                    If TPFormMain.blnAlwaysRoundAllAllowances Then
                        sprAttaindenceReg_Sheet1.Cells(intRow, intColIndex).Text = System.Math.Round(Val(sprAttaindenceReg_Sheet1.Cells(intRow, intColIndex).Text))
                    End If

                    ' Only allowance columns whose Tag is 1 add to dblTotalAdditions, which starts
                    ' at 0 and later serves as the PF wage base.
                    If sprAttaindenceReg_Sheet1.Columns(intColIndex).Tag = 1 Then
                        dblTotalAdditions = dblTotalAdditions + Val(sprAttaindenceReg_Sheet1.Cells(intRow, intColIndex).Value)
                    End If
                    sprAttaindenceReg_Sheet1.Cells(intRow, intGrossSalaryColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intGrossSalaryColumn).Text) + Val(sprAttaindenceReg_Sheet1.Cells(intRow, intColIndex).Text)
                Next

                ' The special allowance column lies outside the loop. It joins gross only when
                ' special commission applies and never enters the PF base.
                If TPFormMain.SpecialCommissionApplicable = True Then
                    sprAttaindenceReg_Sheet1.Cells(intRow, intGrossSalaryColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intGrossSalaryColumn).Text) + Val(sprAttaindenceReg_Sheet1.Cells(intRow, Me.intSpecialAllowance).Text)
                End If

                ' *** compute the deductions
                dblTotalDeduction = 0

                ' Deduction columns lie between the gross column and the special deduction column.
                ' Their pay-structure values are copied as fixed amounts, not multiplied by the
                ' base pay.
                For intColIndex As Integer = Me.intGrossSalaryColumn + 1 To Me.intSpecialDeduction - 1
                    strColumnName = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColIndex).Text
                    dblValue = IIf(IsDBNull(dsPayStructure.Tables(0).Select(strFilterExpression, strSortExpression)(0)(strColumnName)), 0, dsPayStructure.Tables(0).Select(strFilterExpression, strSortExpression)(0)(strColumnName))
                    sprAttaindenceReg_Sheet1.Cells(intRow, intColIndex).Text = dblValue
                    dblTotalDeduction = dblTotalDeduction + dblValue
                Next

                If TPFormMain.SpecialDeductionApplicable = True Then
                    dblTotalDeduction = dblTotalDeduction + Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Value)
                End If


                ' Compute and show the PF amount
                sprAttaindenceReg_Sheet1.Cells(intRow, intPFColumn).Text = 0
                ' The PF rate comes from the PF master row with no PFState and defaults to 12 when
                ' that rate is DBNull. Without such a row the field keeps its current value.
                If frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
                    dblBranchPFContributionRate = Val(IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFContributionRate")))
                End If
                If TPFormMain.blnPerformPFComputation = True Then
                    ' FY is compared as text, so years from 2015-2016 on use the 15000 wage
                    ' ceiling and earlier years use 6500.
                    If TPFormMain.strFY >= "2015-2016" Then
                        If DateValue(TPFormMain.PFMasterDetailTable.strPFRegistrationDate) <= DateValue(strWeekEndDate) Then
                            ' PF is charged only when both the organisation's PF registration date
                            ' and the employee's own registration date fall on or before the week
                            ' end date. The employee's date cell must also carry Tag 1.
                            If sprAttaindenceReg_Sheet1.Cells(intRow, intPfRegDateCol).Tag = 1 And _
                                            IsDate(sprAttaindenceReg_Sheet1.Cells(intRow, intPfRegDateCol).Text) AndAlso DateValue(sprAttaindenceReg_Sheet1.Cells(intRow, intPfRegDateCol).Text) <= DateValue(strWeekEndDate) Then
                                ' The ceiling test reads the intPfAmountCol cell, not the summed
                                ' PF base; when it triggers, the base is replaced by the ceiling.
                                ' Example: at rate 12 the capped base of 15000 gives PF of 1800.
                                If Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPfAmountCol).Text) >= 15000 Then
                                    dblTotalAdditions = 15000
                                End If
                                ' Math.Round with one argument rounds halves to the nearest even
                                ' whole number.
                                sprAttaindenceReg_Sheet1.Cells(intRow, intPFColumn).Text = System.Math.Round(dblTotalAdditions * (dblBranchPFContributionRate / 100))
                            End If
                        End If
                    Else
                        If DateValue(TPFormMain.PFMasterDetailTable.strPFRegistrationDate) <= DateValue(strWeekEndDate) Then
                            If sprAttaindenceReg_Sheet1.Cells(intRow, intPfRegDateCol).Tag = 1 And _
                                        IsDate(sprAttaindenceReg_Sheet1.Cells(intRow, intPfRegDateCol).Text) AndAlso DateValue(sprAttaindenceReg_Sheet1.Cells(intRow, intPfRegDateCol).Text) <= DateValue(strWeekEndDate) Then
                                ' Same cap as above with the 6500 ceiling; at rate 12 the capped
                                ' base gives 780.
                                If Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPfAmountCol).Text) >= 6500 Then
                                    dblTotalAdditions = 6500
                                End If
                                sprAttaindenceReg_Sheet1.Cells(intRow, intPFColumn).Text = System.Math.Round(dblTotalAdditions * (dblBranchPFContributionRate / 100))
                            End If
                        End If
                    End If
                End If

                ' PF always joins the deductions, since its cell was reset to 0 before any
                ' computation.
                dblTotalDeduction += Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPFColumn).Value)

                ' *** compute and display the ESIC
                sprAttaindenceReg_Sheet1.Cells(intRow, intESICColumn).Text = 0

                ' ESIC applies only when gross is at most 10000 and both the scheme start date and
                ' the employee's ESIC registration date are on or before the week end. The
                ' employee's date cell must also carry Tag 1.
                If Val(sprAttaindenceReg_Sheet1.Cells(intRow, Me.intGrossSalaryColumn).Value) <= 10000 AndAlso blnPerformESICComputation Then
                    If DateValue(TPFormMain.ESICMasterDetailsTable.StartingDate) <= DateValue(strWeekEndDate) Then
                        If sprAttaindenceReg_Sheet1.Cells(intRow, intESICRegDateCol).Tag = 1 And _
                                        IsDate(sprAttaindenceReg_Sheet1.Cells(intRow, intESICRegDateCol).Text) AndAlso DateValue(sprAttaindenceReg_Sheet1.Cells(intRow, intESICRegDateCol).Text) <= DateValue(strWeekEndDate) Then
                            ' ESIC is 1.75 percent of gross, rounded to a whole number. Example:
                            ' gross 8000 gives 140.
                            sprAttaindenceReg_Sheet1.Cells(intRow, Me.intESICColumn).Text = System.Math.Round((Val(sprAttaindenceReg_Sheet1.Cells(intRow, Me.intGrossSalaryColumn).Value) * 1.75) / 100)
                        End If
                    End If
                End If

                dblTotalDeduction = dblTotalDeduction + Val(sprAttaindenceReg_Sheet1.Cells(intRow, Me.intESICColumn).Value)

                ' The overtime rate is looked up by employee and month name, taking the row with
                ' the newest FY. A DBNull rate counts as 0.
                If TPFormMain.blnShowOvertimeColumn Then
                    ' *** compute the overtime amount
                    If dsOvertimeRate.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And OvertimeMonth='" & Me.cboMonth.Text & "'", "FY DESC").Length > 0 Then
                        dblOT = IIf(IsDBNull(dsOvertimeRate.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And OvertimeMonth='" & Me.cboMonth.Text & "'", "FY DESC")(0)("RateperHr")), 0, dsOvertimeRate.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString & " And OvertimeMonth='" & Me.cboMonth.Text & "'", "FY DESC")(0)("RateperHr"))
                        ' Column 8 is multiplied by RateperHr and rounded to two decimals.
                        ' Example: 6 at 45.5 gives 273.
                        sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeColumn).Text = System.Math.Round((Val(sprAttaindenceReg_Sheet1.Cells(intRow, 8).Value) * dblOT), 2)
                    End If
                End If

                ' *** salary After deduction
                sprAttaindenceReg_Sheet1.Cells(intRow, intSalaryAfterDeduction).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, Me.intGrossSalaryColumn).Value) - dblTotalDeduction

                ' Salary in hand
                If TPFormMain.blnShowOvertimeColumn Then
                    ' ColumnCount - 4 is the take-home column. Overtime is added only here,
                    ' outside gross, so PF and ESIC are never charged on it.
                    sprAttaindenceReg_Sheet1.Cells(intRow, sprAttaindenceReg_Sheet1.ColumnCount - 4).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSalaryAfterDeduction).Value) - Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAdvanceColumn).Value) + Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeColumn).Value)
                Else
                    ' Without overtime, take-home is salary after deduction less the advance.
                    ' Example: gross 12000, deductions 1800 and advance 500 give 9700.
                    sprAttaindenceReg_Sheet1.Cells(intRow, sprAttaindenceReg_Sheet1.ColumnCount - 4).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSalaryAfterDeduction).Value) - Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAdvanceColumn).Value)
                End If
            End If

        Catch ex As Exception
            ' Any failure is logged and leaves the row as far as it got, such as a header naming a
            ' column the pay structure lacks, or a date string DateValue cannot parse.
            LogError(ex.Message, "ComputeSalary", True)
        End Try

    End Sub

#End Region
#End Region

End Class
