' Evaluates payroll allowance formulas for one employee row of the payment summary grid and
' returns the result as a Double. A formula is a string of tokens separated by three spaces.
' ComputeAllowanceSlab walks these tokens strictly left to right with no operator precedence, and
' it calls itself for each parenthesised group and for each operand that is an allowance with its
' own stored formula. Operands are read from form-level state shared with the rest of the class:
' the payment summary and attendance register sheets, the pay-scale and allowance-formula
' datasets, dtADDetails, cboMonth, and several flags and column indices. Those grids and datasets
' must already hold the employee's data before a formula is evaluated, because values are read
' from them rather than passed in.
Imports TaxPro.FileOperation
Imports TeamNet.Logic
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the value of AllowanceSlabFormula, evaluated from token index I. strFilter and
    ''' strSortOrder select the current pay-scale row; strPreviousFilter and strPreviousSortOrder
    ''' select the earlier row that covers the first intPreviousPayScaleDays days. dblPresentDays
    ''' over dblWorkingDays prorates pay-scale amounts. intPos is ByRef and shared with the caller:
    ''' a nested call writes the index of its closing ")" into it so the caller can resume just
    ''' after the group. The function's return slot serves as the running value and starts at 0 in
    ''' every call.
    ''' </summary>
    Private Function ComputeAllowanceSlab(ByVal AllowanceSlabFormula As String, ByVal I As Integer, ByVal intEmployeeRow As Integer, Optional ByRef intPos As Integer = 0, Optional ByVal strFilter As String = "", Optional ByVal strSortOrder As String = "", Optional ByVal dblPresentDays As Double = 0, Optional ByVal dblWorkingDays As Double = 30, Optional ByVal intPreviousPayScaleDays As Integer = 0, Optional ByVal strPreviousFilter As String = "", Optional ByVal strPreviousSortOrder As String = "") As Double
        ' With On Error Resume Next, a statement that raises an error is skipped and execution
        ' continues with the next one. So an assignment whose right side fails leaves the running
        ' value as it was. Such failures include a name that is not a column, indexing (0) of an
        ' empty Select result, or reading a token past the end of arr.
        On Error Resume Next
        ' arr is typed Object, so arr.Length and arr(I) are late-bound calls on the String array
        ' that Split returns.
        Dim arr As Object
        Dim i1 As Integer
        ' dblPrevAllow is reused by every prorated pay-scale lookup below and is overwritten
        ' before each use.
        Dim dblPrevAllow As Double
        ' Tokens are separated by exactly three spaces, so operators, parentheses and names must
        ' be written that way. For example, "Basic   *   40   /   100" splits into five tokens,
        ' while a single space inside a name such as "Gross Salary" stays part of that token.
        arr = Split(AllowanceSlabFormula, Space(3))
        While I <= arr.Length - 1
            ' Evaluation runs strictly left to right: "A   +   B   *   2" yields (A + B) * 2,
            ' because each operator folds its operand into the value computed so far.
            Select Case arr(I)
                ' An opening parenthesis met where an operator is expected adds the group's value
                ' to the running total.
                Case "("
                    ' Presetting intPos to the token count means that if the nested call runs off
                    ' the end without meeting ")", the caller jumps to the end and the loop stops,
                    ' instead of re-reading the group's tokens.
                    intPos = arr.Length
                    ' The nested call starts on the token after "(" and returns at the matching
                    ' ")", writing that index into intPos.
                    ComputeAllowanceSlab = ComputeAllowanceSlab + ComputeAllowanceSlab(AllowanceSlabFormula, I + 1, intEmployeeRow, intPos, strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                    ' Resuming at the ")" index and then stepping once moves past the whole group;
                    ' with "(" at 0 and ")" at 4, scanning continues at 5.
                    I = intPos
                    I = I + 1

                ' Addition takes its operand from the token at I + 1. The token is tried, in
                ' order, as a parenthesised group, a numeric literal, a payment-summary column, an
                ' attendance token, a formula allowance, and finally a prorated pay-scale column.
                Case "+"
                    If arr(I + 1) = "(" Then
                        intPos = arr.Length
                        ComputeAllowanceSlab = ComputeAllowanceSlab + ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                        I = intPos
                    ElseIf IsNumeric(arr(I + 1)) Then
                        ComputeAllowanceSlab = ComputeAllowanceSlab + Val(arr(I + 1))
                        I = I + 1
                    Else
                        ' blnFound records whether a grid column or attendance token matched. That
                        ' decides whether the formula-allowance and pay-scale lookups below run.
                        Dim blnFound As Boolean = False
                        ' Candidate columns run from index 6 up to intGrossSalaryColumn inclusive.
                        ' If intGrossSalaryColumn is below 6, the loop body never runs and even
                        ' the attendance tokens stay unresolved.
                        For i1 = 6 To intGrossSalaryColumn
                            ' Matching ignores case and surrounding blanks. Names are compared
                            ' with header row 1, except that the gross-salary column's name may
                            ' also match header row 0.
                            If UCase(Trim(arr(I + 1))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i1).Text)) Or (i1 = intGrossSalaryColumn And UCase(Trim(arr(I + 1))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Text))) Then
                                blnFound = True
                                ' The stored pay-scale amount replaces the grid value only for an
                                ' allowance that dtADDetails marks FBPApplicable = 1 while
                                ' blnFBPActivated is set. Both conditions are always evaluated,
                                ' because And does not short-circuit.
                                If dtADDetails.Select("SalaryDetails='" & Trim(arr(I + 1)) & "' And FBPApplicable=1").Length > 0 And blnFBPActivated = True Then
                                    ' The payout frequency is held in the Tag of header row 0; a
                                    ' blank Tag is treated as Monthly.
                                    Dim strTpye As String = IIf(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag) = "", "Monthly", sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag)
                                    ' The case labels are upper case because the frequency is
                                    ' upper-cased first. Any other text falls to Case Else and is
                                    ' read as a comma-separated month list.
                                    Select Case UCase(strTpye)
                                        Case "MONTHLY"
                                            ' Monthly amounts come from the first pay-scale row
                                            ' returned by strFilter and strSortOrder, with DBNull
                                            ' counting as 0.
                                            ComputeAllowanceSlab = ComputeAllowanceSlab + IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                        Case "HALF YEARLY"
                                            ' Half-yearly amounts apply only when the sixth or
                                            ' twelfth entry of cboMonth is selected (SelectedIndex
                                            ' 5 or 11). In any other month the operand adds
                                            ' nothing and the total stays unchanged.
                                            If cboMonth.SelectedIndex = 5 Or cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab + IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                        Case "ANNUALY"
                                            ' Annual amounts apply only when SelectedIndex is 11,
                                            ' the twelfth entry of cboMonth.
                                            If cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab + IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                        Case Else
                                            ' Otherwise the Tag lists the months in which the
                                            ' amount is paid. Entries are compared exactly and not
                                            ' trimmed, so "Jan,Apr" matches a cboMonth.Text of
                                            ' "Apr" but "Jan, Apr" does not.
                                            Dim Month() As String = Split(strTpye, ",")
                                            If Array.IndexOf(Month, cboMonth.Text) >= 0 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab + IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                    End Select
                                Else
                                    ' When the formula being evaluated belongs to either overtime
                                    ' allowance, the cell's Tag is read instead of its displayed
                                    ' Text. strAllowanceOnWhichFormulaIsCalculated is form-level
                                    ' state, not a parameter.
                                    If strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance1" Or strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance2" Then
                                        ComputeAllowanceSlab = ComputeAllowanceSlab + Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Tag)
                                    Else
                                        ' Val reads the leading number of the displayed text and
                                        ' yields 0 for a blank or non-numeric cell.
                                        ComputeAllowanceSlab = ComputeAllowanceSlab + Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Text)
                                    End If
                                End If
                                ' Stepping onto the operand and leaving the loop stops a later
                                ' column from matching the same name a second time.
                                I = I + 1
                                Exit For
                            End If
                            ' Attendance tokens are checked inside the column loop, so they
                            ' resolve on the first pass, at column 6, once that header fails to
                            ' match. These names must be written exactly, because no case folding
                            ' is applied here.
                            Select Case Trim(arr(I + 1))
                                ' Each attendance token reads a fixed column of the attendance
                                ' register row that has the same index as the employee: 5 for
                                ' present days, 7 for unpaid leaves, 4 for month days and
                                ' intOvertimeHrsColumn for overtime hours.
                                Case "ActualPresentDay-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab + Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 5).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "UnpaidLeaves-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab + Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 7).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "MonthDay-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab + Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 4).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "OverTimeHours-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab + Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, intOvertimeHrsColumn).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                            End Select
                        Next
                        If blnFound = False Then
                            If dsPayScale.Tables(0).Select(strFilter, strSortOrder).Length > 0 Then
                                ' A name listed in dsAllowanceFormulae is a derived allowance. Its
                                ' own Formula is evaluated in full and then optionally scaled by
                                ' its PercentContribution.
                                If dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'").Length > 0 Then
                                    ' PercentContribution is a percentage; DBNull counts as 0,
                                    ' which switches scaling off.
                                    Dim dblPartOfTotalSlab As Double = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContribution")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContribution"))
                                    ' PercentContributionOn picks the base used when there is no
                                    ' positive running total. DBNull becomes the text "0", which
                                    ' selects the payment-summary column 6 path.
                                    Dim strPartOf As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContributionOn")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContributionOn"))
                                    Dim strSlabFormula As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("Formula")), "", dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("Formula"))
                                    Dim dblAllowance As Double
                                    If Trim(strSlabFormula) = "" Then
                                        dblAllowance = 0
                                    Else
                                        ' The nested formula is evaluated from its first token
                                        ' with its own position tracking. It shares the same
                                        ' employee row, filters and proration arguments.
                                        dblAllowance = ComputeAllowanceSlab(strSlabFormula, 0, intEmployeeRow, , strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)

                                    End If
                                    ' Scaling depends on the running total before this operand. If
                                    ' that total is already positive, the percentage applies to
                                    ' the nested formula's result; for example, 40 percent of 5000
                                    ' gives 2000.
                                    If dblPartOfTotalSlab > 0 Then
                                        If ComputeAllowanceSlab > 0 Then
                                            dblAllowance = dblAllowance * (dblPartOfTotalSlab / 100)
                                        Else
                                            ' With no positive running total, the nested result is
                                            ' discarded and the percentage applies to a base
                                            ' instead. For "Gross Salary" the base is GrossSalary
                                            ' prorated by attendance: 50 percent of 24000, with 30
                                            ' working days and 15 present days, is 0.5 * 24000 /
                                            ' 30 * 15 = 6000.
                                            If strPartOf = "Gross Salary" Then
                                                dblAllowance = (dblPartOfTotalSlab / 100) * (IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item("GrossSalary")), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)("GrossSalary")) / dblWorkingDays * dblPresentDays)
                                            Else
                                                ' Any other base takes the percentage of the
                                                ' employee's payment-summary column 6; 10 percent of
                                                ' a 15000 cell adds 1500.
                                                dblAllowance = (dblPartOfTotalSlab / 100) * Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, 6).Text)
                                            End If
                                        End If
                                    End If
                                    ComputeAllowanceSlab = ComputeAllowanceSlab + dblAllowance
                                    I = I + 1
                                Else
                                    ' Names found nowhere else are treated as pay-scale columns,
                                    ' prorated by attendance. When intPreviousPayScaleDays is
                                    ' positive, the month is split between the earlier pay scale
                                    ' and the current one.
                                    If intPreviousPayScaleDays > 0 Then
                                        dblPrevAllow = 0
                                        ' The earlier row is optional. Without it, the earlier
                                        ' days contribute nothing and only the current scale's
                                        ' share is added.
                                        If dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder).Length > 0 Then
                                            ' The earlier row is read by the raw, untrimmed token,
                                            ' whereas the current row below is read by the trimmed
                                            ' token.
                                            Dim blnIsDBNull As Boolean = IsDBNull(dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I + 1)))
                                            dblPrevAllow = IIf(blnIsDBNull = True, 0, dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I + 1)))
                                            ' The earlier scale covers at most the present days.
                                            ' For example, 3000 with 30 working days and 10
                                            ' earlier days out of 30 present gives 3000 / 30 * 10
                                            ' = 1000.
                                            dblPrevAllow = (dblPrevAllow / dblWorkingDays) * Math.Min(intPreviousPayScaleDays, dblPresentDays)
                                        End If
                                        ' The current scale covers the remaining present days.
                                        ' Continuing the example, 6000 over 30 working days with
                                        ' 30 - 10 = 20 days left adds 4000, making 5000 in all.
                                        dblPrevAllow = dblPrevAllow + ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    Else
                                        ' With intPreviousPayScaleDays at 0 and non-negative
                                        ' present days, Math.Min gives 0, so the amount is simply
                                        ' value / working * present; for example, 6000 / 30 * 15 =
                                        ' 3000.
                                        dblPrevAllow = ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    End If
                                    ComputeAllowanceSlab = ComputeAllowanceSlab + dblPrevAllow
                                    I = I + 1
                                End If

                            End If
                        End If

                    End If
                    ' This is the common exit of the addition branch. It steps past the operand,
                    ' or past ")" for a group, and lands on the next operator.
                    I = I + 1
                ' Subtraction resolves its operand exactly as addition does and subtracts it
                ' instead; "Basic   -   500" with Basic at 12000 yields 11500.
                Case "-"
                    If arr(I + 1) = "(" Then
                        intPos = arr.Length
                        ' A bracketed group is subtracted as a whole, so "A   -   (   B   +   C
                        ' )" gives A - (B + C), not A - B + C.
                        ComputeAllowanceSlab = ComputeAllowanceSlab - ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                        I = intPos
                    ElseIf IsNumeric(arr(I + 1)) Then
                        ComputeAllowanceSlab = ComputeAllowanceSlab - Val(arr(I + 1))
                        I = I + 1
                    Else

                        Dim blnFound As Boolean = False
                        For i1 = 6 To intGrossSalaryColumn
                            If UCase(Trim(arr(I + 1))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i1).Text)) Or (i1 = intGrossSalaryColumn And UCase(Trim(arr(I + 1))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Text))) Then
                                blnFound = True
                                If dtADDetails.Select("SalaryDetails='" & Trim(arr(I + 1)) & "' And FBPApplicable=1").Length > 0 And blnFBPActivated = True Then
                                    Dim strTpye As String = IIf(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag) = "", "Monthly", sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag)
                                    Select Case UCase(strTpye)
                                        Case "MONTHLY"
                                            ' An FBP amount outside its payout months is not
                                            ' subtracted, so the running value stays unchanged.
                                            ComputeAllowanceSlab = ComputeAllowanceSlab - IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))

                                        Case "HALF YEARLY"
                                            If cboMonth.SelectedIndex = 5 Or cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab - IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                        Case "ANNUALY"
                                            If cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab - IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                        Case Else
                                            Dim Month() As String = Split(strTpye, ",")
                                            If Array.IndexOf(Month, cboMonth.Text) >= 0 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab - IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                    End Select
                                Else
                                    If strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance1" Or strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance2" Then
                                        ComputeAllowanceSlab = ComputeAllowanceSlab - Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Tag)
                                    Else
                                        ComputeAllowanceSlab = ComputeAllowanceSlab - Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Text)
                                    End If
                                End If

                                I = I + 1
                                Exit For
                            End If
                            Select Case Trim(arr(I + 1))
                                Case "ActualPresentDay-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab - Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 5).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "UnpaidLeaves-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab - Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 7).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "MonthDay-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab - Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 4).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "OverTimeHours-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab - Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, intOvertimeHrsColumn).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                            End Select
                        Next
                        ' Unmatched names fall back to the same formula-allowance and prorated
                        ' pay-scale lookups used for addition.
                        If blnFound = False Then
                            If dsPayScale.Tables(0).Select(strFilter, strSortOrder).Length > 0 Then
                                If dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'").Length > 0 Then
                                    Dim dblPartOfTotalSlab As Double = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContribution")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContribution"))
                                    Dim strPartOf As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContributionOn")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContributionOn"))
                                    Dim strSlabFormula As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("Formula")), "", dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("Formula"))
                                    Dim dblAllowance As Double
                                    If Trim(strSlabFormula) = "" Then
                                        dblAllowance = 0
                                    Else
                                        dblAllowance = ComputeAllowanceSlab(strSlabFormula, 0, intEmployeeRow, , strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                                    End If
                                    If dblPartOfTotalSlab > 0 Then
                                        ' The positive-total test checks the value before
                                        ' subtracting. With a total of 0, the percentage-of-base
                                        ' amount is subtracted from 0, giving a negative result.
                                        If ComputeAllowanceSlab > 0 Then
                                            dblAllowance = dblAllowance * (dblPartOfTotalSlab / 100)
                                        Else
                                            If strPartOf = "Gross Salary" Then
                                                dblAllowance = (dblPartOfTotalSlab / 100) * (IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item("GrossSalary")), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item("GrossSalary")) / dblWorkingDays * dblPresentDays)
                                            Else
                                                dblAllowance = (dblPartOfTotalSlab / 100) * Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, 6).Text)
                                            End If
                                        End If

                                    End If
                                    ComputeAllowanceSlab = ComputeAllowanceSlab - dblAllowance
                                    I = I + 1
                                Else
                                    If intPreviousPayScaleDays > 0 Then
                                        dblPrevAllow = 0
                                        If dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder).Length > 0 Then
                                            Dim blnIsDBNull As Boolean = IsDBNull(dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I + 1)))
                                            dblPrevAllow = IIf(blnIsDBNull = True, 0, dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I + 1)))
                                            dblPrevAllow = (dblPrevAllow / dblWorkingDays) * Math.Min(intPreviousPayScaleDays, dblPresentDays)
                                        End If
                                        dblPrevAllow = dblPrevAllow + ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    Else
                                        dblPrevAllow = ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    End If
                                    ComputeAllowanceSlab = ComputeAllowanceSlab - dblPrevAllow
                                    I = I + 1
                                End If

                            End If
                        End If

                    End If
                    ' Steps past the operand, or past the group's ")", onto the next operator.
                    I = I + 1
                ' Multiplication scales the running value, so it has an effect only after a first
                ' operand; a formula that begins with "*" multiplies the starting 0 and stays 0.
                Case "*"
                    If arr(I + 1) = "(" Then
                        intPos = arr.Length
                        ' The group's result multiplies the total, so "A   *   (   B   +   C   )"
                        ' is A * (B + C).
                        ComputeAllowanceSlab = ComputeAllowanceSlab * ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                        I = intPos
                    ElseIf IsNumeric(arr(I + 1)) Then
                        ' "Basic   *   40   /   100" evaluates as (Basic * 40) / 100, so a Basic
                        ' of 12000 becomes 480000 and then 4800.
                        ComputeAllowanceSlab = ComputeAllowanceSlab * Val(arr(I + 1))
                        I = I + 1
                    Else

                        Dim blnFound As Boolean = False
                        For i1 = 6 To intGrossSalaryColumn
                            If UCase(Trim(arr(I + 1))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i1).Text)) Or (i1 = intGrossSalaryColumn And UCase(Trim(arr(I + 1))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Text))) Then
                                blnFound = True
                                If dtADDetails.Select("SalaryDetails='" & Trim(arr(I + 1)) & "' And FBPApplicable=1").Length > 0 And blnFBPActivated = True Then
                                    Dim strTpye As String = IIf(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag) = "", "Monthly", sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag)
                                    Select Case UCase(strTpye)
                                        Case "MONTHLY"
                                            ' An FBP amount outside its payout months leaves the
                                            ' product unchanged rather than zeroing it, while a
                                            ' DBNull amount in a payout month multiplies by 0.
                                            ComputeAllowanceSlab = ComputeAllowanceSlab * IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))

                                        Case "HALF YEARLY"
                                            If cboMonth.SelectedIndex = 5 Or cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab * IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                        Case "ANNUALY"
                                            If cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab * IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                        Case Else
                                            Dim Month() As String = Split(strTpye, ",")
                                            If Array.IndexOf(Month, cboMonth.Text) >= 0 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab * IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                    End Select
                                Else
                                    If strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance1" Or strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance2" Then
                                        ComputeAllowanceSlab = ComputeAllowanceSlab * Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Tag)
                                    Else
                                        ComputeAllowanceSlab = ComputeAllowanceSlab * Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Text)
                                    End If

                                End If

                                I = I + 1
                                Exit For
                            End If
                            Select Case Trim(arr(I + 1))
                                Case "ActualPresentDay-ForOT"
                                    ' Attendance tokens multiply directly; "Rate   *
                                    ' OverTimeHours-ForOT" gives the rate times the hours held in
                                    ' intOvertimeHrsColumn.
                                    ComputeAllowanceSlab = ComputeAllowanceSlab * Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 5).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "UnpaidLeaves-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab * Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 7).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "MonthDay-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab * Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 4).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "OverTimeHours-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab * Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, intOvertimeHrsColumn).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                            End Select
                        Next
                        If blnFound = False Then
                            If dsPayScale.Tables(0).Select(strFilter, strSortOrder).Length > 0 Then
                                If dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'").Length > 0 Then
                                    Dim dblPartOfTotalSlab As Double = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContribution")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContribution"))
                                    Dim strPartOf As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContributionOn")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContributionOn"))
                                    Dim strSlabFormula As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("Formula")), "", dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("Formula"))
                                    Dim dblAllowance As Double
                                    If Trim(strSlabFormula) = "" Then
                                        dblAllowance = 0
                                    Else
                                        dblAllowance = ComputeAllowanceSlab(strSlabFormula, 0, intEmployeeRow, , strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                                    End If
                                    If dblPartOfTotalSlab > 0 Then
                                        ' The positive-total test checks the multiplicand itself.
                                        ' A positive total is multiplied by the scaled nested
                                        ' result, while a total of 0 stays 0 whichever base is
                                        ' chosen.
                                        If ComputeAllowanceSlab > 0 Then
                                            dblAllowance = dblAllowance * (dblPartOfTotalSlab / 100)
                                        Else
                                            If strPartOf = "Gross Salary" Then
                                                dblAllowance = (dblPartOfTotalSlab / 100) * (IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item("GrossSalary")), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item("GrossSalary")) / dblWorkingDays * dblPresentDays)
                                            Else
                                                dblAllowance = (dblPartOfTotalSlab / 100) * Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, 6).Text)
                                            End If
                                        End If

                                    End If
                                    ComputeAllowanceSlab = ComputeAllowanceSlab * dblAllowance
                                    I = I + 1
                                Else
                                    If intPreviousPayScaleDays > 0 Then
                                        dblPrevAllow = 0
                                        If dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder).Length > 0 Then
                                            Dim blnIsDBNull As Boolean = IsDBNull(dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I + 1)))
                                            dblPrevAllow = IIf(blnIsDBNull = True, 0, dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I + 1)))
                                            dblPrevAllow = (dblPrevAllow / dblWorkingDays) * Math.Min(intPreviousPayScaleDays, dblPresentDays)
                                        End If
                                        dblPrevAllow = dblPrevAllow + ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    Else
                                        dblPrevAllow = ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    End If
                                    ' The prorated pay-scale amount becomes the multiplier, so a
                                    ' DBNull value, or zero present days, makes the product 0.
                                    ComputeAllowanceSlab = ComputeAllowanceSlab * dblPrevAllow
                                    I = I + 1
                                End If

                            End If
                        End If

                    End If
                    ' Steps past the operand, or past the group's ")".
                    I = I + 1
                ' Division divides the running value by the operand, which is resolved the same
                ' way as for the other operators.
                Case "/"

                    If arr(I + 1) = "(" Then
                        intPos = arr.Length
                        ' The group's result is the divisor, so "A   /   (   B   +   C   )" is A /
                        ' (B + C).
                        ComputeAllowanceSlab = ComputeAllowanceSlab / ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                        I = intPos
                    ElseIf IsNumeric(arr(I + 1)) Then
                        ' Val returns a Double, so a literal "0" divisor gives Infinity or NaN
                        ' rather than an error, and that value carries into the rest of the
                        ' formula.
                        ComputeAllowanceSlab = ComputeAllowanceSlab / Val(arr(I + 1))
                        I = I + 1
                    Else

                        Dim blnFound As Boolean = False
                        For i1 = 6 To intGrossSalaryColumn
                            If UCase(Trim(arr(I + 1))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i1).Text)) Or (i1 = intGrossSalaryColumn And UCase(Trim(arr(I + 1))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Text))) Then
                                blnFound = True
                                If dtADDetails.Select("SalaryDetails='" & Trim(arr(I + 1)) & "' And FBPApplicable=1").Length > 0 And blnFBPActivated = True Then
                                    Dim strTpye As String = IIf(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag) = "", "Monthly", sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag)
                                    Select Case UCase(strTpye)
                                        Case "MONTHLY"
                                            ComputeAllowanceSlab = ComputeAllowanceSlab / IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                        Case "HALF YEARLY"
                                            ' An FBP amount outside its payout months is not
                                            ' applied, so the quotient stays as it was.
                                            If cboMonth.SelectedIndex = 5 Or cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab / IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                        Case "ANNUALY"
                                            If cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab / IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                        Case Else
                                            Dim Month() As String = Split(strTpye, ",")
                                            If Array.IndexOf(Month, cboMonth.Text) >= 0 Then
                                                ComputeAllowanceSlab = ComputeAllowanceSlab / IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I + 1)))
                                            End If
                                    End Select
                                Else
                                    If strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance1" Or strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance2" Then
                                        ' Overtime allowance formulas divide by the cell's Tag; an
                                        ' empty Tag reads as 0 through Val.
                                        ComputeAllowanceSlab = ComputeAllowanceSlab / Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Tag)
                                    Else
                                        ComputeAllowanceSlab = ComputeAllowanceSlab / Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Text)
                                    End If
                                End If
                                I = I + 1
                                Exit For
                            End If
                            Select Case Trim(arr(I + 1))
                                Case "ActualPresentDay-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab / Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 5).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "UnpaidLeaves-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab / Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 7).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "MonthDay-ForOT"
                                    ' Dividing by month days gives a daily rate; for example,
                                    ' "Basic   /   MonthDay-ForOT" with 15000 and 30 gives 500.
                                    ComputeAllowanceSlab = ComputeAllowanceSlab / Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 4).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                                Case "OverTimeHours-ForOT"
                                    ComputeAllowanceSlab = ComputeAllowanceSlab / Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, intOvertimeHrsColumn).Text)
                                    blnFound = True
                                    I = I + 1
                                    Exit For

                            End Select
                        Next
                        If blnFound = False Then
                            If dsPayScale.Tables(0).Select(strFilter, strSortOrder).Length > 0 Then
                                If dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'").Length > 0 Then
                                    Dim dblPartOfTotalSlab As Double = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContribution")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContribution"))
                                    Dim strPartOf As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContributionOn")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("PercentContributionOn"))
                                    Dim strSlabFormula As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("Formula")), "", dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I + 1)) & "'")(0).Item("Formula"))
                                    Dim dblAllowance As Double
                                    If Trim(strSlabFormula) = "" Then
                                        dblAllowance = 0
                                    Else
                                        dblAllowance = ComputeAllowanceSlab(strSlabFormula, 0, intEmployeeRow, , strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                                    End If
                                    If dblPartOfTotalSlab > 0 Then
                                        ' With a positive dividend, the divisor is the scaled
                                        ' nested result. With a total of 0, the percentage-of-base
                                        ' amount is used as the divisor instead.
                                        If ComputeAllowanceSlab > 0 Then
                                            dblAllowance = dblAllowance * (dblPartOfTotalSlab / 100)
                                        Else
                                            If strPartOf = "Gross Salary" Then
                                                dblAllowance = (dblPartOfTotalSlab / 100) * (IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item("GrossSalary")), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item("GrossSalary")) / dblWorkingDays * dblPresentDays)
                                            Else
                                                dblAllowance = (dblPartOfTotalSlab / 100) * Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, 6).Text)
                                            End If
                                        End If

                                    End If
                                    ComputeAllowanceSlab = ComputeAllowanceSlab / dblAllowance
                                    I = I + 1

                                Else
                                    If intPreviousPayScaleDays > 0 Then
                                        dblPrevAllow = 0
                                        If dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder).Length > 0 Then
                                            Dim blnIsDBNull As Boolean = IsDBNull(dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I + 1)))
                                            dblPrevAllow = IIf(blnIsDBNull = True, 0, dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I + 1)))
                                            dblPrevAllow = (dblPrevAllow / dblWorkingDays) * Math.Min(intPreviousPayScaleDays, dblPresentDays)
                                        End If
                                        dblPrevAllow = dblPrevAllow + ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    Else
                                        dblPrevAllow = ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I + 1)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    End If
                                    ' The prorated pay-scale amount is the divisor; with zero
                                    ' present days that prorated divisor is itself 0.
                                    ComputeAllowanceSlab = ComputeAllowanceSlab / dblPrevAllow
                                    I = I + 1
                                End If

                            End If
                        End If

                    End If
                    ' Steps past the operand, or past the group's ")".
                    I = I + 1
                ' A closing parenthesis ends the current nested call.
                Case ")"

                    ' The ")" index is passed back through the ByRef intPos, so the caller can
                    ' skip the group; the caller then steps past it.
                    intPos = I
                    ' Returns the group's value immediately, leaving any tokens after ")" to the
                    ' caller.
                    Return ComputeAllowanceSlab

                ' This branch handles an operand with no operator before it, normally the first
                ' token of a formula or of a group. Unlike the operator branches, it replaces the
                ' running value instead of combining with it, so "500   700" evaluates to 700.
                Case Else

                    If arr(I) = "(" Then
                        intPos = arr.Length
                        ComputeAllowanceSlab = ComputeAllowanceSlab - ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                        I = intPos
                    ElseIf IsNumeric(arr(I)) Then
                        ComputeAllowanceSlab = Val(arr(I))
                    Else
                        ' Leading operands are resolved in the same order as after an operator,
                        ' but each result is assigned rather than combined.
                        Dim blnFound As Boolean = False
                        For i1 = 6 To intGrossSalaryColumn
                            ' The exact, untrimmed, case-sensitive token "Gross Salary" is
                            ' recognised only here, as a leading operand, and yields
                            ' dblGrossSalaryForOvertimeFormula instead of a grid or pay-scale
                            ' value. After an operator, the same name goes through the column
                            ' lookup.
                            If arr(I) = "Gross Salary" Then
                                blnFound = True
                                ComputeAllowanceSlab = dblGrossSalaryForOvertimeFormula
                                Exit For
                            ElseIf UCase(Trim(arr(I))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, i1).Text)) Or (i1 = intGrossSalaryColumn And UCase(Trim(arr(I))) = UCase(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Text))) Then
                                blnFound = True
                                ' The FBP gate is the same as in the operator branches. In an off
                                ' month nothing is assigned, so the value keeps its earlier
                                ' content, which is 0 at the start of a call.
                                If dtADDetails.Select("SalaryDetails='" & Trim(arr(I)) & "' And FBPApplicable=1").Length > 0 And blnFBPActivated = True Then
                                    Dim strTpye As String = IIf(Trim(sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag) = "", "Monthly", sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, i1).Tag)
                                    Select Case UCase(strTpye)
                                        Case "MONTHLY"
                                            ComputeAllowanceSlab = IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I)))
                                        Case "HALF YEARLY"
                                            If cboMonth.SelectedIndex = 5 Or cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I)))
                                            End If
                                        Case "ANNUALY"
                                            If cboMonth.SelectedIndex = 11 Then
                                                ComputeAllowanceSlab = IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I)))
                                            End If
                                        Case Else
                                            Dim Month() As String = Split(strTpye, ",")
                                            If Array.IndexOf(Month, cboMonth.Text) >= 0 Then
                                                ComputeAllowanceSlab = IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0)(arr(I)))
                                            End If
                                    End Select
                                Else
                                    If strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance1" Or strAllowanceOnWhichFormulaIsCalculated = "Overtime Allowance2" Then
                                        ' Overtime formulas take the cell's Tag here as well; a
                                        ' missing or non-numeric Tag reads as 0.
                                        ComputeAllowanceSlab = Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Tag)
                                    Else
                                        ComputeAllowanceSlab = Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, i1).Text)
                                    End If

                                End If

                                ' No step is taken inside this branch because no operator has been
                                ' consumed; the single step at the end of Case Else moves past the
                                ' operand.
                                Exit For
                            End If
                            ' Attendance tokens can also lead a formula; "MonthDay-ForOT   -
                            ' UnpaidLeaves-ForOT" with 30 and 4 gives 26.
                            Select Case Trim(arr(I))
                                Case "ActualPresentDay-ForOT"
                                    ComputeAllowanceSlab = Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 5).Text)
                                    blnFound = True
                                    Exit For

                                Case "UnpaidLeaves-ForOT"
                                    ComputeAllowanceSlab = Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 7).Text)
                                    blnFound = True
                                    Exit For

                                Case "MonthDay-ForOT"
                                    ComputeAllowanceSlab = Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, 4).Text)
                                    blnFound = True
                                    Exit For

                                Case "OverTimeHours-ForOT"
                                    ComputeAllowanceSlab = Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeRow, intOvertimeHrsColumn).Text)
                                    blnFound = True
                                    Exit For

                            End Select
                        Next
                        ' If no pay-scale row matches strFilter, nothing is assigned and the
                        ' operand is simply passed over.
                        If blnFound = False Then
                            If dsPayScale.Tables(0).Select(strFilter, strSortOrder).Length > 0 Then
                                If dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I)) & "'").Length > 0 Then
                                    Dim dblPartOfTotalSlab As Double = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I)) & "'")(0).Item("PercentContribution")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I)) & "'")(0).Item("PercentContribution"))
                                    Dim strPartOf As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I)) & "'")(0).Item("PercentContributionOn")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I)) & "'")(0).Item("PercentContributionOn"))
                                    Dim strSlabFormula As String = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I)) & "'")(0).Item("Formula")), "", dsAllowanceFormulae.Tables(0).Select("Allowance='" & Trim(arr(I)) & "'")(0).Item("Formula"))
                                    Dim dblAllowance As Double
                                    If Trim(strSlabFormula) = "" Then
                                        dblAllowance = 0
                                    Else
                                        dblAllowance = ComputeAllowanceSlab(strSlabFormula, 0, intEmployeeRow, , strFilter, strSortOrder, dblPresentDays, dblWorkingDays, intPreviousPayScaleDays, strPreviousFilter, strPreviousSortOrder)
                                    End If
                                    If dblPartOfTotalSlab > 0 Then
                                        ' At the start of a call the running value is 0. So for a
                                        ' leading formula allowance, the percentage is taken of
                                        ' the PercentContributionOn base, and the nested formula's
                                        ' result is discarded whenever PercentContribution is
                                        ' positive.
                                        If ComputeAllowanceSlab > 0 Then
                                            dblAllowance = dblAllowance * (dblPartOfTotalSlab / 100)
                                        Else
                                            If strPartOf = "Gross Salary" Then
                                                dblAllowance = (dblPartOfTotalSlab / 100) * (IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item("GrossSalary")), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item("GrossSalary")) / dblWorkingDays * dblPresentDays)
                                            Else
                                                dblAllowance = (dblPartOfTotalSlab / 100) * Val(sprpaymentSummary_Sheet1.Cells(intEmployeeRow, 6).Text)
                                            End If
                                        End If

                                    End If
                                    ' The derived allowance becomes the running value, either
                                    ' scaled or, with no percentage, exactly as its own formula
                                    ' evaluated.
                                    ComputeAllowanceSlab = dblAllowance
                                Else
                                    ' Proration works as in the operator branches; with 20 present
                                    ' days out of 30 working days and no earlier scale, 9000
                                    ' becomes 6000.
                                    If intPreviousPayScaleDays > 0 Then
                                        dblPrevAllow = 0
                                        If dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder).Length > 0 Then
                                            Dim blnIsDBNull As Boolean = IsDBNull(dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I)))
                                            dblPrevAllow = IIf(blnIsDBNull = True, 0, dsPayScale.Tables(0).Select(strPreviousFilter, strPreviousSortOrder)(0)(arr(I)))
                                            dblPrevAllow = (dblPrevAllow / dblWorkingDays) * Math.Min(intPreviousPayScaleDays, dblPresentDays)
                                        End If

                                        dblPrevAllow = dblPrevAllow + ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    Else
                                        dblPrevAllow = ((IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I)))), 0, dsPayScale.Tables(0).Select(strFilter, strSortOrder)(0).Item(Trim(arr(I)))) / dblWorkingDays) * (dblPresentDays - Math.Min(intPreviousPayScaleDays, dblPresentDays)))
                                    End If
                                    ' The prorated pay-scale amount becomes the running value.
                                    ComputeAllowanceSlab = dblPrevAllow
                                End If

                            End If
                        End If
                    End If
                    ' Moves past the leading operand onto the operator that follows it.
                    I = I + 1
            End Select
        End While
        ' Reached when the tokens run out without a ")". This returns either the top-level result
        ' or a group whose closing parenthesis is missing; in the latter case intPos keeps the
        ' length the caller preset, which ends the caller's loop too.
        Return ComputeAllowanceSlab
    End Function

End Class
