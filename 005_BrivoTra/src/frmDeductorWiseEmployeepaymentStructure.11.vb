Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits Form

    Private Function ComputeAllowanceSlabOfPreviousMonth(ByVal AllowanceSlabFormula As String, ByVal I As Integer, ByVal strLastPayScaleFilter As String, ByVal strLastPayScaleOrder As String, ByVal dblUnpaidLeaves As Double, Optional ByRef intPos As Integer = 0)
        ' If any statement fails, such as a pay head that is not a column of the table, that
        ' statement is skipped and evaluation carries on.
        On Error Resume Next
        ' tc is the running total for this call only, and each nested group starts its own at 0.
        Dim tc As Double = 0
        Dim dblAmount As Double
        ' Tokens must be separated by exactly three spaces. "BASIC   +   500" splits into BASIC, +
        ' and 500.
        Dim strActualFormula As Object = Split(AllowanceSlabFormula, Space(3))
        ' Operators are applied strictly left to right, with no precedence. "2   +   3   *   4"
        ' gives 20, not 14.
        While I <= strActualFormula.Length - 1
            Select Case strActualFormula(I)
                Case "("
                    intPos = strActualFormula.Length
                    ' The nested call starts at I + 1, the token after "(". This branch is reached
                    ' when a group has no operator before it, as at the start of a formula, and
                    ' its value is added to tc.
                    tc = tc + ComputeAllowanceSlabOfPreviousMonth(AllowanceSlabFormula, I + 1, strLastPayScaleFilter, strLastPayScaleOrder, dblUnpaidLeaves, intPos)
                    I = intPos
                    I = I + 1
                Case "+"
                    ' The operand follows the operator, so a group here starts at I + 2, just past
                    ' its "(".
                    If strActualFormula(I + 1) = "(" Then
                        intPos = strActualFormula.Length
                        tc = tc + ComputeAllowanceSlabOfPreviousMonth(AllowanceSlabFormula, I + 2, strLastPayScaleFilter, strLastPayScaleOrder, dblUnpaidLeaves, intPos)
                        I = intPos
                    ElseIf Not (IsNumeric(strActualFormula(I + 1))) = False Then
                        tc = tc + Val(strActualFormula(I + 1))
                        I = I + 1
                    Else
                        ' A pay head is read from the first matching row of last month's records,
                        ' in the given order. If no row matches, the term is skipped and tc is
                        ' left unchanged.
                        If dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder).Length > 0 Then
                            dblAmount = 0
                            ' The token text is used as a column name, so a pay head must be spelt
                            ' as a column of dsPayScale.Tables(0).
                            dblAmount = IIf(IsDBNull(dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I + 1))), 0, dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I + 1)))
                            ' A null or non-positive amount counts as 0. Otherwise it is prorated
                            ' over 30 days: 9000 with 2 unpaid leave days gives 600.
                            tc = tc + (IIf(dblAmount <= 0, 0, ((dblAmount / 30) * dblUnpaidLeaves)))
                        End If
                        I = I + 1
                    End If
                    I = I + 1
                Case "-"
                    If strActualFormula(I + 1) = "(" Then
                        intPos = strActualFormula.Length
                        tc = tc - ComputeAllowanceSlabOfPreviousMonth(AllowanceSlabFormula, I + 2, strLastPayScaleFilter, strLastPayScaleOrder, dblUnpaidLeaves, intPos)
                        I = intPos
                    ElseIf Not (IsNumeric(strActualFormula(I + 1))) = False Then
                        tc = tc - Val(strActualFormula(I + 1))
                        I = I + 1
                    Else
                        If dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder).Length > 0 Then
                            dblAmount = 0
                            dblAmount = IIf(IsDBNull(dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I + 1))), 0, dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I + 1)))
                            tc = tc - (IIf(dblAmount <= 0, 0, ((dblAmount / 30) * dblUnpaidLeaves)))
                        End If
                        I = I + 1

                    End If
                    I = I + 1
                Case "*"
                    If strActualFormula(I + 1) = "(" Then
                        intPos = strActualFormula.Length
                        ' With no precedence, a group after "*" multiplies everything totalled so
                        ' far. "A   +   B   *   (   C   )" gives (A + B) * C.
                        tc = tc * ComputeAllowanceSlabOfPreviousMonth(AllowanceSlabFormula, I + 2, strLastPayScaleFilter, strLastPayScaleOrder, dblUnpaidLeaves, intPos)
                        I = intPos
                    ElseIf Not (IsNumeric(strActualFormula(I + 1))) = False Then
                        tc = tc * Val(strActualFormula(I + 1))
                        I = I + 1
                    Else
                        If dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder).Length > 0 Then
                            dblAmount = 0
                            dblAmount = IIf(IsDBNull(dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I + 1))), 0, dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I + 1)))
                            ' A null or non-positive pay head multiplies tc by 0. Only a missing
                            ' row leaves tc as it is.
                            tc = tc * (IIf(dblAmount <= 0, 0, ((dblAmount / 30) * dblUnpaidLeaves)))
                        End If
                        I = I + 1
                    End If
                    I = I + 1
                Case "/"
                    If strActualFormula(I + 1) = "(" Then
                        intPos = strActualFormula.Length
                        tc = tc / ComputeAllowanceSlabOfPreviousMonth(AllowanceSlabFormula, I + 2, strLastPayScaleFilter, strLastPayScaleOrder, dblUnpaidLeaves, intPos)
                        I = intPos
                    ElseIf Not (IsNumeric(strActualFormula(I + 1))) = False Then
                        ' Val returns a Double, so a literal 0 here gives an infinite or NaN total
                        ' rather than an error.
                        tc = tc / Val(strActualFormula(I + 1))
                        I = I + 1
                    Else
                        If dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder).Length > 0 Then
                            dblAmount = 0
                            dblAmount = IIf(IsDBNull(dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I + 1))), 0, dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I + 1)))
                            ' A non-positive pay head or zero leave days would make the divisor 0.
                            ' In that case tc is left unchanged.
                            If dblAmount > 0 AndAlso dblUnpaidLeaves <> 0 Then tc = tc / ((dblAmount / 30) * dblUnpaidLeaves)
                        End If
                        I = I + 1

                    End If
                    I = I + 1

                ' A closing bracket ends the nested call. Its subtotal is returned to the operator
                ' that came before the "(".
                Case ")"
                    intPos = I
                    Return tc
                ' Any token that is not an operator or ")" lands here. This is normally the first
                ' operand of the formula or of a group.
                Case Else
                    If strActualFormula(I) = "(" Then
                        intPos = strActualFormula.Length
                        tc = tc - ComputeAllowanceSlabOfPreviousMonth(AllowanceSlabFormula, I + 2, strLastPayScaleFilter, strLastPayScaleOrder, dblUnpaidLeaves, intPos)
                        I = intPos
                    ElseIf Not (IsNumeric(strActualFormula(I))) = False Then
                        ' A leading operand replaces tc rather than combining with it, because it
                        ' starts the expression.
                        tc = Val(strActualFormula(I))

                    Else
                        If dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder).Length > 0 Then
                            dblAmount = 0
                            dblAmount = IIf(IsDBNull(dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I))), 0, dsPayScale.Tables(0).Select(strLastPayScaleFilter, strLastPayScaleOrder)(0).Item(strActualFormula(I)))
                            ' A leading pay head sets tc rather than adding to it. If no row
                            ' matches, tc keeps its previous value.
                            tc = (IIf(dblAmount <= 0, 0, ((dblAmount / 30) * dblUnpaidLeaves)))
                        End If

                    End If
                    I = I + 1
            End Select
        End While
        ' Reached when the tokens run out. For a nested call with no ")", intPos still holds the
        ' token count the caller preset.
        Return tc
    End Function
End Class
