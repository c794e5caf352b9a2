' Picks the allowance payable for a value by walking slab rows, each read by column name (AllFrom,
' AllTo, AllPayable and the alternate-condition columns). A row may carry an extra condition whose
' left side is a formula evaluated through ComputeAllowanceSlab, or through
' ComputeAllowanceSlabOfPreviousMonth when the previous-month flag is set, and whose right side is
' the row's OtherCompareValue. The condition is packed into a space-separated string, and its
' first and third tokens choose which boolean and comparison operator are applied to the numeric
' values. The first row that matches returns its AllPayable, while no match, an empty set or a
' runtime error gives 0.
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form
#Region "Allowance Slab Functions"
    ''' <summary>
    ''' Rows 0 to MaxSlabCount - 1 are checked in index order and the first that pays wins, so row
    ''' order decides any overlap. Example: rows 0–10000 paying 500, 10001–20000 paying 800 and a
    ''' last row from 20001 paying 1000; a dblSlab of 25000 skips the first two rows and gets 1000
    ''' from the last, whose AllTo is never read.
    ''' </summary>
    Private Function ComupteAllowanceFromSlab(ByVal dblSlab As Double, ByVal AllowanceSlab As Object, ByVal MaxSlabCount As Integer, ByVal intRow As Integer, Optional ByVal blnPreviousMonth As Boolean = False, Optional ByVal strLastFilter As String = "", Optional ByVal strLastOrder As String = "", Optional ByVal dblUnpaidLeaves As Double = 0) As Double
        ' Any runtime error, such as a missing column or a cell that cannot be compared as a
        ' number, jumps to ErrProc. The function value is only set on the zero-count path, so the
        ' caller then gets 0.
        On Error GoTo ErrProc
        Dim strFormula As String
        Dim strCheckFormula As String, dblCheckVal As Double, dblOtherVal As Double
        ' A negative count also falls into the Else branch, but its loop never runs, so the result
        ' is still 0.
        If MaxSlabCount = 0 Then
            ComupteAllowanceFromSlab = 0
        Else
            For i As Integer = 0 To MaxSlabCount - 1
                ' The formula is re-read for every row, so a row without an alternate operator
                ' leaves it blank and falls back to plain range matching.
                strFormula = IIf(IsDBNull(AllowanceSlab(i)("AlternateCodnBoleanOperator")), "", AllowanceSlab(i)("AlternateCodnBoleanOperator"))
                If Trim(strFormula) <> "" Then
                    strFormula = IIf(IsDBNull(AllowanceSlab(i)("AlternateCodnBoleanOperator")), "", AllowanceSlab(i)("AlternateCodnBoleanOperator"))
                    If Trim(strFormula) <> "" Then
                        strCheckFormula = IIf(IsDBNull(AllowanceSlab(i)("AlternateFormula")), "", AllowanceSlab(i)("AlternateFormula"))
                        ' Evaluates the row's AlternateFormula either for employee row intRow in
                        ' the current month, or for the previous month using the filter, order and
                        ' unpaid leaves the caller passed in.
                        dblCheckVal = IIf(blnPreviousMonth = False, ComputeAllowanceSlab(strCheckFormula, 0, intRow, 0, "", "", 0, 30, 0, "", ""), ComputeAllowanceSlabOfPreviousMonth(strCheckFormula, 0, strLastFilter, strLastOrder, dblUnpaidLeaves, 0))
                        dblOtherVal = IIf(IsDBNull(AllowanceSlab(i)("OtherCompareValue")), 0, AllowanceSlab(i)("OtherCompareValue"))
                        ' The string becomes "operator check compare other", for example "AND 12 <
                        ' 15". Tokens 1 and 3 only echo the numbers, and the tests below compare
                        ' dblCheckVal and dblOtherVal directly.
                        strFormula = strFormula & Space(1) & dblCheckVal.ToString
                        strFormula = strFormula + Space(1) + IIf(IsDBNull(AllowanceSlab(i)("AlternateCompareOperator")), "", AllowanceSlab(i)("AlternateCompareOperator"))
                        strFormula = strFormula & Space(1) & IIf(IsDBNull(AllowanceSlab(i)("OtherCompareValue")), 0, AllowanceSlab(i)("OtherCompareValue")).ToString
                    End If
                End If
                ' The last row is tested only against its lower bound, so any value at or above
                ' the top slab can pay. This test runs before the range test, so that row's AllTo
                ' is never used.
                If i = MaxSlabCount - 1 And dblSlab >= AllowanceSlab(i)("AllFrom") Then
                    Dim strArr As Object = Split(strFormula, Space(1))
                    ' A blank formula splits into a single element, so a row without a condition
                    ' pays AllPayable outright.
                    If strArr.length > 1 Then
                        ' The boolean operator is matched case-insensitively. An operator other
                        ' than AND or OR, or an unrecognised comparison in token 2, returns
                        ' nothing here, and the loop moves on to later rows.
                        Select Case UCase(strArr(0).ToString)
                            Case "AND"
                                Select Case strArr(2).ToString
                                    Case "<"
                                        ' In the AND branches of the last row dblSlab must be
                                        ' at or above AllFrom, so a value equal to AllFrom pays
                                        ' when the condition holds.
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblCheckVal < dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "<="
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblCheckVal <= dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case ">"
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblCheckVal > dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case ">="
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblCheckVal >= dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "="
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblCheckVal = dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "<>"
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblCheckVal <> dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                End Select
                            ' OR on the last row uses a strict greater-than. A value above AllFrom
                            ' pays whatever the condition says, while a value equal to AllFrom
                            ' pays only if the condition holds. With AllFrom 20001 and "OR 12 >
                            ' 15", 20001 gets nothing from this row but 20002 pays.
                            Case "OR"
                                Select Case strArr(2).ToString
                                    Case "<"
                                        If dblSlab > AllowanceSlab(i)("AllFrom") Or dblCheckVal < dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "<="
                                        If dblSlab > AllowanceSlab(i)("AllFrom") Or dblCheckVal <= dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case ">"
                                        If dblSlab > AllowanceSlab(i)("AllFrom") Or dblCheckVal > dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case ">="
                                        If dblSlab > AllowanceSlab(i)("AllFrom") Or dblCheckVal >= dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "="
                                        If dblSlab > AllowanceSlab(i)("AllFrom") Or dblCheckVal = dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "<>"
                                        If dblSlab > AllowanceSlab(i)("AllFrom") Or dblCheckVal <> dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                End Select
                        End Select
                    Else
                        Return AllowanceSlab(i)("AllPayable")
                    End If
                ElseIf dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") Then
                    Dim strArr As Object = Split(strFormula, Space(1))
                    If strArr.length > 1 Then
                        Select Case UCase(strArr(0).ToString)
                            ' In AND branches the value must be in range and the condition must
                            ' also hold. If the condition fails, the row is skipped rather than
                            ' treated as an error.
                            Case "AND"
                                Select Case strArr(2).ToString
                                    Case "<"
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") And dblCheckVal < dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "<="
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") And dblCheckVal <= dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case ">"
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") And dblCheckVal > dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case ">="
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") And dblCheckVal >= dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "="
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") And dblCheckVal = dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "<>"
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") And dblCheckVal <> dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                End Select
                            ' VB's And binds tighter than Or, so each test reads as (in range) Or
                            ' condition. Because the ElseIf already required the range, any
                            ' recognised comparison operator pays in these branches.
                            Case "OR"
                                Select Case strArr(2).ToString
                                    Case "<"
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") Or dblCheckVal < dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "<="
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") Or dblCheckVal <= dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case ">"
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") Or dblCheckVal > dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case ">="
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") Or dblCheckVal >= dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "="
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") Or dblCheckVal = dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                    Case "<>"
                                        If dblSlab >= AllowanceSlab(i)("AllFrom") And dblSlab <= AllowanceSlab(i)("AllTo") Or dblCheckVal <> dblOtherVal Then
                                            Return AllowanceSlab(i)("AllPayable")
                                        End If
                                End Select
                        End Select
                    Else
                        ' A row in range with no condition pays its amount without further checks.
                        Return AllowanceSlab(i)("AllPayable")
                    End If
                End If
            Next
        End If
' Reached when no row returns, leaving the Double function value at its default of 0.
ExitProc:
        Exit Function
ErrProc:
        ' Logs with the form and procedure name as context, then resumes at ExitProc, so the
        ' caller receives 0 instead of an exception.
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - ComputeAllowanceFromSlab", True)
        Resume ExitProc
    End Function
#End Region
End Class
