' Evaluates an arrears allowance formula for one employee row of the arrears sheet, reading tokens
' strictly left to right with no operator precedence. Operands can be numeric literals or column
' labels, which resolve to that row's cell values. Parenthesised groups are handed to
' ComputeAllowanceSlab, and the two functions share the intPos position by reference so the outer
' loop can resume after the group. The result is a Double built up in one running total.
Option Explicit On

Imports System
Imports System.Drawing.Color
Imports System.Data.SqlClient
Imports System.IO.File
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region "Calculating Allowance Slab - Arrears"

    Private Function ComputeArrearsSlab(ByVal AllowanceSlabFormula As String, ByVal I As Integer, ByVal intEmployeeRow As Integer, Optional ByRef intPos As Integer = 0)
        ' Runtime errors are not handled here; they pass to the caller.
        On Error GoTo 0

        Dim arrFormula() As Object
        Dim dblArrearsTotal As Double
        Dim J As Integer
        ' Tokens must be separated by exactly three spaces. For example, "BASIC   +   100" gives
        ' BASIC, +, 100, while single-spaced text stays as one token and will match no label.
        arrFormula = Split(AllowanceSlabFormula, Space(3))
        ' Each pass consumes one operator and its operand, or one lone operand. An operator as the
        ' last token has no operand to read, so indexing past the array raises an error to the
        ' caller.
        Do While I <= arrFormula.Length - 1
            Select Case arrFormula(I)
                Case "("
                    ' intPos is primed with the token count before the call. Whatever position
                    ' ComputeAllowanceSlab leaves in it becomes the resume point, and if it is
                    ' left unchanged the loop ends.
                    intPos = arrFormula.Length
                    dblArrearsTotal = dblArrearsTotal + ComputeAllowanceSlab(AllowanceSlabFormula, I + 1, intEmployeeRow, intPos, "", "", 0, 30, 0, "", "")
                    ' Adding 1 steps past the position returned for the group.
                    I = intPos
                    I = I + 1
                Case "+"

                    ' The operand after an operator is checked in order: an opening group first,
                    ' then a numeric literal, then a column label.
                    If arrFormula(I + 1) = "(" Then
                        intPos = arrFormula.Length
                        dblArrearsTotal = dblArrearsTotal + ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, "", "", 0, 30, 0, "", "")
                        I = intPos
                    ElseIf IsNumeric(arrFormula(I + 1)) Then
                        dblArrearsTotal = dblArrearsTotal + Val(arrFormula(I + 1))
                        I = I + 1
                    Else
                        ' Only columns 3 through ColumnCount - 2 are searched, matched on trimmed,
                        ' case-insensitive labels. If no label matches, the operand is later seen
                        ' by Case Else, finds no match there either, and is skipped, so it
                        ' contributes nothing.
                        For J = 3 To sprArrears_Sheet1.ColumnCount - 2
                            If UCase(Trim(arrFormula(I + 1))) = UCase(Trim(sprArrears_Sheet1.Columns(J).Label)) Then
                                ' With fixed-days arrears unchecked, the value comes from the cell
                                ' Tag. When checked, it comes from the displayed Text. Val turns
                                ' an empty or non-numeric value into 0.
                                If chkCalculateFisedDaysArrears.Checked = False Then
                                    dblArrearsTotal = dblArrearsTotal + Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Tag)
                                Else
                                    dblArrearsTotal = dblArrearsTotal + Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Text)
                                End If
                                I = I + 1
                                Exit For
                            End If
                        Next
                    End If
                    ' Moves past the operator. The operand was already consumed above when it was
                    ' a literal or a matched label.
                    I = I + 1
                Case "-"
                    If arrFormula(I + 1) = "(" Then
                        intPos = arrFormula.Length
                        dblArrearsTotal = dblArrearsTotal - ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, "", "", 0, 30, 0, "", "")
                        I = intPos
                    ElseIf IsNumeric(arrFormula(I + 1)) Then
                        dblArrearsTotal = dblArrearsTotal - Val(arrFormula(I + 1))
                        I = I + 1
                    Else
                        For J = 3 To sprArrears_Sheet1.ColumnCount - 2
                            If UCase(Trim(arrFormula(I + 1))) = UCase(Trim(sprArrears_Sheet1.Columns(J).Label)) Then
                                If chkCalculateFisedDaysArrears.Checked = False Then
                                    dblArrearsTotal = dblArrearsTotal - Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Tag)
                                Else
                                    dblArrearsTotal = dblArrearsTotal - Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Text)
                                End If
                                I = I + 1
                                Exit For
                            End If
                        Next
                    End If
                    I = I + 1
                ' There is no precedence. With BASIC = 500, "BASIC + 100 * 2" gives (500 + 100) *
                ' 2 = 1200, not 700.
                Case "*"
                    If arrFormula(I + 1) = "(" Then
                        intPos = arrFormula.Length
                        dblArrearsTotal = dblArrearsTotal * ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, "", "", 0, 30, 0, "", "")
                        I = intPos
                    ElseIf IsNumeric(arrFormula(I + 1)) Then
                        dblArrearsTotal = dblArrearsTotal * Val(arrFormula(I + 1))
                        I = I + 1
                    Else
                        For J = 3 To sprArrears_Sheet1.ColumnCount - 2
                            If UCase(Trim(arrFormula(I + 1))) = UCase(Trim(sprArrears_Sheet1.Columns(J).Label)) Then
                                If chkCalculateFisedDaysArrears.Checked = False Then
                                    dblArrearsTotal = dblArrearsTotal * Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Tag)
                                Else
                                    dblArrearsTotal = dblArrearsTotal * Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Text)
                                End If
                                I = I + 1
                                Exit For
                            End If
                        Next
                    End If
                    I = I + 1

                Case "/"
                    If arrFormula(I + 1) = "(" Then
                        intPos = arrFormula.Length
                        dblArrearsTotal = dblArrearsTotal / ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, "", "", 0, 30, 0, "", "")
                        I = intPos
                    ElseIf IsNumeric(arrFormula(I + 1)) Then
                        ' This is Double division, so a zero divisor or a zero cell yields
                        ' Infinity or NaN rather than an error.
                        dblArrearsTotal = dblArrearsTotal / Val(arrFormula(I + 1))
                        I = I + 1
                    Else
                        For J = 3 To sprArrears_Sheet1.ColumnCount - 2
                            If UCase(Trim(arrFormula(I + 1))) = UCase(Trim(sprArrears_Sheet1.Columns(J).Label)) Then
                                If chkCalculateFisedDaysArrears.Checked = False Then
                                    dblArrearsTotal = dblArrearsTotal / Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Tag)
                                Else
                                    dblArrearsTotal = dblArrearsTotal / Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Text)
                                End If
                                I = I + 1
                                Exit For
                            End If
                        Next
                    End If
                    I = I + 1
                Case ")"
                    ' Reports where the group closed so the caller can skip to it. The partial
                    ' total so far is returned as the group's value.
                    intPos = I
                    Return dblArrearsTotal

                Case Else
                    If arrFormula(I) = "(" Then
                        intPos = arrFormula.Length
                        dblArrearsTotal = dblArrearsTotal - ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, intEmployeeRow, intPos, "", "", 0, 30, 0, "", "")
                        I = intPos
                    ElseIf IsNumeric(arrFormula(I)) Then
                        ' A bare numeric token replaces the running total instead of adding to it.
                        ' This is how a formula that starts with a literal seeds the total.
                        dblArrearsTotal = Val(arrFormula(I))
                    Else
                        For J = 3 To sprArrears_Sheet1.ColumnCount - 2
                            If UCase(Trim(arrFormula(I))) = UCase(Trim(sprArrears_Sheet1.Columns(J).Label)) Then
                                If chkCalculateFisedDaysArrears.Checked = False Then
                                    ' A label with no preceding operator, such as the first token,
                                    ' is added to the running total.
                                    dblArrearsTotal = dblArrearsTotal + Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Tag)
                                Else
                                    dblArrearsTotal = dblArrearsTotal + Val(sprArrears_Sheet1.Cells(intEmployeeRow, J).Text)
                                End If
                                Exit For
                            End If
                        Next
                    End If
                    I = I + 1
            End Select
        Loop
        ' Reached when the tokens run out without a closing ")". An empty formula or a start index
        ' past the end returns 0.
        Return dblArrearsTotal
    End Function


#End Region
End Class
