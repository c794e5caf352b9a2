' Handles editing and keys in the pay-structure spreadsheet, plus the button that opens the TDS
' computation form. A cell edit either checks a salary revision date in column 5 against the month
' named in column 3, or recalculates allowances, the salary total and deductions for that row.
' Edits and Delete/Escape presses stamp the row with the login user, a timestamp and a "Modified /
' Changed" status. These handlers share form-level state: the column index fields
' (intSalaryColumn, intDeductionColumn, intPTColumn, intHRAApplicable, intSalaryModifiedByColumn),
' intRow, intEditedRow and blnPayStructureChanged.
Imports Microsoft.Office.Interop
Imports TaxProUpdate.TaxProUpdateSettings
Imports TeamNet.Data.FileExport
Imports RestSharp
Imports Newtonsoft.Json

Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 5 is routed to date checking only, and leaves blnPayStructureChanged untouched. Any
    ''' other column goes to recalculation and sets blnPayStructureChanged.
    ''' </summary>
    Private Sub sprPaymentStructure_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprPaymentStructure.EditChange
        ' After any runtime error, such as DateValue on text it cannot parse, the remaining
        ' statements are skipped and the handler is left.
        On Error GoTo EditChangeExit
        Dim intI As Integer, dblSalary As Double
        Dim dblTotalAmount As Double
        Dim strRevisedMonthDate As String
        Dim strCurrentMonthStartDate As String
        Dim blnItemsExists As Boolean

        ' A positive amount typed into the column labelled HRA ticks the row's HRA-applicable
        ' cell, so the HRA amount is not left on a row marked as not applicable.
        If UCase(sprPaymentStructure_Sheet1.Columns(e.Column).Label) = "HRA" And Val(sprPaymentStructure_Sheet1.Cells(e.Row, e.Column).Text) > 0 Then
            If sprPaymentStructure_Sheet1.Cells(e.Row, intHRAApplicable).Value = False Then
                sprPaymentStructure_Sheet1.Cells(e.Row, intHRAApplicable).Value = True
            End If
        End If

        ' Only rows with text in column 1 or a positive number in column 0 get the audit stamp.
        ' Tag "1" on the modified-by cell marks it as set during this session, and the two cells
        ' to its right hold the time and the status.
        If sprPaymentStructure_Sheet1.Cells(e.Row, 1).Text <> "" Or Val(sprPaymentStructure_Sheet1.Cells(e.Row, 0).Text) > 0 Then
            sprPaymentStructure_Sheet1.Cells(e.Row, intSalaryModifiedByColumn).Text = strLoginUserName
            sprPaymentStructure_Sheet1.Cells(e.Row, intSalaryModifiedByColumn).Tag = "1"
            sprPaymentStructure_Sheet1.Cells(e.Row, intSalaryModifiedByColumn + 1).Text = System.DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss")
            sprPaymentStructure_Sheet1.Cells(e.Row, intSalaryModifiedByColumn + 2).Text = "Modified / Changed"
        End If
        If e.Column = 5 Then
            intRow = e.Row

            If IsDate(sprPaymentStructure_Sheet1.Cells(intRow, 5).Text) = True Then
                ' When the row's month matches the selected month, the month end comes from
                ' strMonthEndDate and only the start date has to be built.
                If UCase(cboMonth.Text) = UCase(sprPaymentStructure_Sheet1.Cells(intRow, 3).Text) Then
                    strRevisedMonthDate = strMonthEndDate
                    strCurrentMonthStartDate = "01/" & cboMonth.Text & "/" & Year(DateValue(strMonthEndDate)).ToString
                Else
                    ' The year 1999 is only a placeholder so that DateValue can parse the month
                    ' name into a month number; the real year is chosen below.
                    strRevisedMonthDate = "01/" & UCase(sprPaymentStructure_Sheet1.Cells(intRow, 3).Text) & "/1999"
                    ' A month list starting with MAR puts months 3 to 12 in the first year of the
                    ' financial year text, otherwise months 4 to 12. Earlier months take the last
                    ' four characters. For example, with "2023-2024", a list starting at APR and
                    ' month JAN, month 1 is below 4, so the result is DaysInMonth(2024, 1) =
                    ' "31/1/2024".
                    If UCase(cboMonth.Items(0)) = "MAR" Then
                        If Month(DateValue(strRevisedMonthDate)) >= 3 And Month(DateValue(strRevisedMonthDate)) <= 12 Then
                            strRevisedMonthDate = DateTime.DaysInMonth(Strings.Left(cboFinancialYear.Text, 4), Month(DateValue(strRevisedMonthDate))).ToString & "/" & Month(DateValue(strRevisedMonthDate)).ToString & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        Else
                            strRevisedMonthDate = DateTime.DaysInMonth(Strings.Right(cboFinancialYear.Text, 4), Month(DateValue(strRevisedMonthDate))).ToString & "/" & Month(DateValue(strRevisedMonthDate)).ToString & "/" & Strings.Right(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If Month(DateValue(strRevisedMonthDate)) >= 4 And Month(DateValue(strRevisedMonthDate)) <= 12 Then
                            strRevisedMonthDate = DateTime.DaysInMonth(Strings.Left(cboFinancialYear.Text, 4), Month(DateValue(strRevisedMonthDate))).ToString & "/" & Month(DateValue(strRevisedMonthDate)).ToString & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        Else
                            strRevisedMonthDate = DateTime.DaysInMonth(Strings.Right(cboFinancialYear.Text, 4), Month(DateValue(strRevisedMonthDate))).ToString & "/" & Month(DateValue(strRevisedMonthDate)).ToString & "/" & Strings.Right(cboFinancialYear.Text, 4)
                        End If
                    End If
                    ' The start date reuses the year just worked out, giving "01/JAN/2024" in the
                    ' example above.
                    strCurrentMonthStartDate = "01/" & UCase(sprPaymentStructure_Sheet1.Cells(e.Row, 3).Text) & "/" & Year(DateValue(strRevisedMonthDate)).ToString
                End If

                ' A date before the first day or after the last day of the row's month is rejected
                ' with a message and cleared; the edit itself is not undone any other way.
                If DateValue(sprPaymentStructure_Sheet1.Cells(e.Row, 5).Text) < DateValue(strCurrentMonthStartDate) Or DateValue(sprPaymentStructure_Sheet1.Cells(e.Row, 5).Text) > DateValue(strRevisedMonthDate) Then
                    MsgBox("Salary Revision date should be within month.", MsgBoxStyle.Information)
                    sprPaymentStructure_Sheet1.Cells(e.Row, 5).ResetText()
                End If
            End If

        Else
            ' intEditedRow records the active row rather than e.Row; the two can differ when the
            ' edit is committed after the selection moves.
            intEditedRow = sprPaymentStructure_Sheet1.ActiveRowIndex

            ' BlueViolet text on a row is reset to black once the row is edited by hand.
            If sprPaymentStructure_Sheet1.Rows(e.Row).ForeColor = Color.BlueViolet Then
                sprPaymentStructure_Sheet1.Rows(e.Row).ForeColor = Color.Black
            End If

            If e.Column < intSalaryColumn + 1 Or e.Column = intHRAApplicable Then
                dblSalary = Val(sprPaymentStructure_Sheet1.Cells(e.Row, intSalaryColumn).Text)
                ' A Tag of 1 on the edited cell skips CaculateAllowance, so that cell's value is
                ' not recalculated from the salary.
                If (e.Column < intSalaryColumn + 1 Or e.Column = intHRAApplicable) And sprPaymentStructure_Sheet1.Cells(e.Row, e.Column).Tag <> 1 Then
                    CaculateAllowance(e.Row, e.Column, dblSalary)
                End If

                intRow = e.Row
                If UCase(cboMonth.Text) = UCase(sprPaymentStructure_Sheet1.Cells(intRow, 3).Text) Then
                    strRevisedMonthDate = strMonthEndDate

                Else
                    ' Same month-end derivation as in the column 5 branch; only the end date is
                    ' needed here, as the cutoff for the pay formulas.
                    strRevisedMonthDate = "01/" & UCase(sprPaymentStructure_Sheet1.Cells(intRow, 3).Text) & "/1999"
                    If UCase(cboMonth.Items(0)) = "MAR" Then
                        If Month(DateValue(strRevisedMonthDate)) >= 3 And Month(DateValue(strRevisedMonthDate)) <= 12 Then
                            strRevisedMonthDate = DateTime.DaysInMonth(Strings.Left(cboFinancialYear.Text, 4), Month(DateValue(strRevisedMonthDate))).ToString & "/" & Month(DateValue(strRevisedMonthDate)).ToString & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        Else
                            strRevisedMonthDate = DateTime.DaysInMonth(Strings.Right(cboFinancialYear.Text, 4), Month(DateValue(strRevisedMonthDate))).ToString & "/" & Month(DateValue(strRevisedMonthDate)).ToString & "/" & Strings.Right(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If Month(DateValue(strRevisedMonthDate)) >= 4 And Month(DateValue(strRevisedMonthDate)) <= 12 Then
                            strRevisedMonthDate = DateTime.DaysInMonth(Strings.Left(cboFinancialYear.Text, 4), Month(DateValue(strRevisedMonthDate))).ToString & "/" & Month(DateValue(strRevisedMonthDate)).ToString & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        Else
                            strRevisedMonthDate = DateTime.DaysInMonth(Strings.Right(cboFinancialYear.Text, 4), Month(DateValue(strRevisedMonthDate))).ToString & "/" & Month(DateValue(strRevisedMonthDate)).ToString & "/" & Strings.Right(cboFinancialYear.Text, 4)
                        End If
                    End If

                End If

                ' StandAlone offices match Gross Salary formulas on date alone. Otherwise, when
                ' feature "2" is present, the row's branch must also match; without that feature
                ' the date filter alone is used. The sort order in that last query does not change
                ' the count being tested.
                If My.Forms.frmOrganisationIndex.cboOfficeType.Text = "StandAlone" Then
                    ' The date is put into the filter expression as text converted from DateValue,
                    ' so the comparison depends on how that Date is rendered as a string.
                    If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strRevisedMonthDate) & "'").Length > 0 Then
                        blnItemsExists = True
                    End If
                Else
                    If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                        If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And Branch='" & sprPaymentStructure_Sheet1.Cells(e.Row, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strRevisedMonthDate) & "'").Length > 0 Then
                            blnItemsExists = True
                        End If
                    Else
                        If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strRevisedMonthDate) & "'", "FormulaDate DESC").Length > 0 Then
                            blnItemsExists = True
                        End If
                    End If
                End If

                ' Only when no Gross Salary formula applies is the salary column overwritten with
                ' a plain sum. For example, columns 6 to intSalaryColumn - 1 holding 10000, 4000
                ' and 2000, none marked "Exclude", give 16000.
                If blnItemsExists = False Then
                    dblTotalAmount = 0
                    For intI = 6 To intSalaryColumn - 1
                        If sprPaymentStructure_Sheet1.Columns(intI).DataField <> "Exclude" Then
                            dblTotalAmount = dblTotalAmount + Val(sprPaymentStructure_Sheet1.Cells(e.Row, intI).Text)
                        End If
                    Next
                    sprPaymentStructure_Sheet1.Cells(e.Row, intSalaryColumn).Text = dblTotalAmount
                End If

                ' Deductions are recalculated only when a deduction column exists and the
                ' EmployeeRegularDeduction feature is present.
                If intDeductionColumn > 0 Then
                    If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(Convert.ToInt16(EnumCollection.TaxProFeatures.EmployeeRegularDeduction).ToString) & "'").Length > 0 Then
                        CalculateDeductions(e.Row)
                    End If
                End If
            ElseIf intDeductionColumn > 0 Then
                ' Edits to a column to the right of both the salary and PT columns, and left of
                ' the deduction total, only affect deductions.
                If e.Column > intSalaryColumn And e.Column > intPTColumn And e.Column < intDeductionColumn Then
                    If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(Convert.ToInt16(EnumCollection.TaxProFeatures.EmployeeRegularDeduction).ToString) & "'").Length > 0 Then
                        CalculateDeductions(e.Row)
                    Else
                        ' The total is cleared first, so Val starts from 0. Each column between
                        ' salary and the total is then added, so 200 and 50 give 250.
                        sprPaymentStructure_Sheet1.Cells(e.Row, intDeductionColumn).Text = Nothing
                        For intI = intSalaryColumn + 1 To intDeductionColumn - 1
                            sprPaymentStructure_Sheet1.Cells(e.Row, intDeductionColumn).Text = Val(sprPaymentStructure_Sheet1.Cells(e.Row, intDeductionColumn).Text) + Val(sprPaymentStructure_Sheet1.Cells(e.Row, intI).Text)
                        Next
                    End If
                End If
            End If

            ' blnPayStructureChanged is set for every edit outside column 5, whatever branch ran.
            blnPayStructureChanged = True
        End If
EditChangeExit:
    End Sub

    Private Sub sprPaymentStructure_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprPaymentStructure.KeyDown
        ' Errors are ignored and execution goes on with the next statement, so a failed search or
        ' cell access does not stop key handling.
        On Error Resume Next
        Dim intRow, intColumn As Integer
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprPaymentStructure, Keys.F)
            End If
        End If
        ' N is checked without any modifier test, so both N and Ctrl+N reach SearchInSpreadSheet
        ' with Keys.N.
        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprPaymentStructure, Keys.N)
        End If
        intRow = sprPaymentStructure_Sheet1.ActiveRowIndex
        intColumn = sprPaymentStructure_Sheet1.ActiveColumnIndex
        ' Delete and Escape stamp the row as modified before clearing, with the same rule as
        ' EditChange.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPaymentStructure_Sheet1.Cells(intRow, 1).Text <> "" Or Val(sprPaymentStructure_Sheet1.Cells(intRow, 0).Text) > 0 Then
                sprPaymentStructure_Sheet1.Cells(intRow, intSalaryModifiedByColumn).Text = strLoginUserName
                sprPaymentStructure_Sheet1.Cells(intRow, intSalaryModifiedByColumn).Tag = "1"
                sprPaymentStructure_Sheet1.Cells(intRow, intSalaryModifiedByColumn + 1).Text = System.DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss")
                sprPaymentStructure_Sheet1.Cells(intRow, intSalaryModifiedByColumn + 2).Text = "Modified / Changed"
            End If
            ' Row 0 and the no-selection value -1 are never cleared.
            If intRow <> -1 And intRow <> 0 Then
                Select Case intColumn
                    ' The salary, deduction and PT columns are left untouched by Delete/Escape;
                    ' every other column has its text reset. Resetting here does not itself call
                    ' the recalculation in EditChange.
                    Case intSalaryColumn, intDeductionColumn, intPTColumn

                    Case Else
                        sprPaymentStructure_Sheet1.Cells(intRow, intColumn).ResetText()
                End Select
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on the last column wraps to column 3 of the next row; elsewhere it moves one
            ' column right.
            If intColumn = sprPaymentStructure_Sheet1.ColumnCount - 1 Then
                sprPaymentStructure_Sheet1.SetActiveCell(intRow + 1, 3)
            Else
                sprPaymentStructure_Sheet1.SetActiveCell(intRow, intColumn + 1)
            End If
        End If

    End Sub

    Private Sub btnTDSComputation_Click(sender As Object, e As EventArgs) Handles btnTDSComputation.Click
        Try
            ' The TDS form is shown modeless, so this form stays usable while it is open.
            Dim frmtds As New frmTDSComputation()
            frmtds.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnTDSComputation_Click", True)
        Finally
            ' The finally block clears the shared SQL text and command and closes the shared
            ' reader if it is still open, whether or not the form opened.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing AndAlso Not sqlReaderTPForms.IsClosed Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub

End Class
