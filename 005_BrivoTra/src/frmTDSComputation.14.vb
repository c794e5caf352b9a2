' Recalculates estimated tax for each eligible row of the employee TDS grid from the pay scale
' records in dsPAYScale, then saves each recalculated row through the existing save handler. The
' column 1 check box chooses between two tax routines, and the result goes to column 4. When
' column 3 is blank, it is filled with a month count taken from the appointment date.
' intUpdatedRow and blnSaveTDSFromPayScale are set before btnSaveTDSDetails_Click runs for each
' row.
Imports FarPoint.Win.Spread.Model
Imports System

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem.Click
        Try
            ' The Finally block restores the cursor, and it also runs when the user answers No and
            ' Exit Sub leaves early.
            Cursor = Cursors.WaitCursor
            If MsgBox("This will recalculate the Estimated Tax as per the Pay scale,investments & deductions define for employee(s) & it will not recalculate for those Y-to-D or Gross Computation is applicable.Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ' Parsed from "01/04/" plus the first four characters of the financial-year text, e.g.
            ' text starting 2023 gives "01/04/2023". It is the reference date passed to
            ' CheckSeniorCitizen.
            Dim dtStartDate As Date = DateValue("01/04/" & Strings.Left(cboFinancialYear.Text, 4))
            Dim blnSeniorCitizen As Boolean
            Dim blnTotalTaxUnder16LI As Boolean
            Dim intChkSelected As Integer = 0
            For intRow As Integer = 0 To sprEmployeeTDSSheet_Sheet1.NonEmptyRowCount - 1
                ' A checked column 1 gives 1, which later selects CalculateTaxUnderSec115BAC
                ' instead of CalculateTax.
                intChkSelected = IIf(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 1).Value = True, 1, 0)
                ' Only rows with columns 5 and 6 both False are recalculated. The prompt names the
                ' skipped cases as Y-to-D and Gross Computation.
                If sprEmployeeTDSSheet_Sheet1.Cells(intRow, 5).Value = False And sprEmployeeTDSSheet_Sheet1.Cells(intRow, 6).Value = False Then
                    sprEmployeeTDSSheet_Sheet1.Cells(intRow, 2).Value = True
                    ' If the column 8 employee id has no pay scale record, the row is skipped
                    ' entirely: no tax, no month count and no save.
                    If dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "").Length > 0 Then
                        ' Both flags are reset for each row, so when column 23 is not a valid date
                        ' the previous employee's values do not carry over.
                        blnSeniorCitizen = False
                        blnTotalTaxUnder16LI = False
                        If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 23).Text) Then
                            blnSeniorCitizen = CheckSeniorCitizen(DateValue(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 23).Text), dtStartDate, blnTotalTaxUnder16LI)
                        End If
                        If intChkSelected = 1 Then
                            sprEmployeeTDSSheet_Sheet1.Cells(intRow, 4).Text = CalculateTaxUnderSec115BAC(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(intRow, 24).Text, blnSeniorCitizen, intRow, blnTotalTaxUnder16LI)
                        Else
                            sprEmployeeTDSSheet_Sheet1.Cells(intRow, 4).Text = CalculateTax(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(intRow, 24).Text, blnSeniorCitizen, intRow, blnTotalTaxUnder16LI)
                        End If
                        sprEmployeeTDSSheet_Sheet1.Cells(intRow, 2).Value = True
                        blnSaveTDSFromPayScale = True
                        If Trim(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text) = "" Then
                            If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 28).Text) Then  ''considering date of Appointment if the effective from month is not entered in Employee Master
                                Dim dtAppointment As Date = DateValue(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 28).Text)
                                ' An appointment year before the start year gives 12 months. A
                                ' year after the end year (the last four characters) gives 0.
                                If Year(dtAppointment) < Strings.Left(cboFinancialYear.Text, 4) Then
                                    sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text = 12
                                ElseIf Year(dtAppointment) > Strings.Right(cboFinancialYear.Text, 4) Then
                                    sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text = 0
                                Else
                                    If strMonthStart = "MAR" Then
                                        If Month(dtAppointment) >= 3 And Month(dtAppointment) <= 12 Then
                                            ' 15 minus the month, capped at 9: March gives 9, July
                                            ' 8, December 3.
                                            sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text = IIf(13 - (Month(dtAppointment) - 2) >= 9, 9, 13 - (Month(dtAppointment) - 2))
                                        ElseIf Month(dtAppointment) >= 1 And Month(dtAppointment) <= 2 And Year(dtAppointment) = Strings.Right(cboFinancialYear.Text, 4) Then
                                            ' January or February of the end year gives 3 minus
                                            ' the month (2, 1). Any other case gives 12.
                                            sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text = 13 - (Month(dtAppointment) + 10)
                                        Else
                                            sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text = 12
                                        End If
                                    Else '' monthstart=April
                                        If Month(dtAppointment) >= 4 And Month(dtAppointment) <= 12 Then
                                            ' For an April start the count is 16 minus the month,
                                            ' capped at 9: April gives 9, August 8, December 4.
                                            sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text = IIf(13 - (Month(dtAppointment) - 3) >= 9, 9, 13 - (Month(dtAppointment) - 3))
                                        ElseIf Month(dtAppointment) >= 1 And Month(dtAppointment) <= 3 And Year(dtAppointment) = Strings.Right(cboFinancialYear.Text, 4) Then
                                            ' January to March of the end year give 4 minus the
                                            ' month: 3, 2 and 1.
                                            sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text = 13 - (Month(dtAppointment) + 9)
                                        Else
                                            sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text = 12
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        intUpdatedRow = intRow
                        ' Runs once per recalculated row, after intUpdatedRow holds that row.
                        btnSaveTDSDetails_Click(sender, e)
                    End If
                End If
            Next
            ' Cleared only when the loop completes. An exception skips this line.
            EmpForThoseTaxComputedFromPayScale.Clear()
        Catch ex As Exception
            LogError(ex.Message, "UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem_Click", True)
        Finally
            ' The shared SQL fields are reset whether the loop finished, failed or was cancelled.
            StrSql = ""
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clicks on the adjustment grid are handled but do nothing.
    ''' </summary>
    Private Sub sprTDSAdjustment_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTDSAdjustment.CellClick

    End Sub
End Class
