Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Position of a month in the organisation's year, from its three-letter name, as the month
    ''' lists' index the pay scale is read by: in a year from APR, APR gives 0 and MAR 11; in one
    ''' from MAR, MAR gives 0 and APR 1. cboMonth lists the year's months after "All".
    ''' </summary>
    Private Function FindMonthIndex(ByVal strMonth As String) As Integer
        Return cboMonth.Items.IndexOf(UCase(Strings.Left(Trim(strMonth), 3))) - 1
    End Function

    ''' <summary>
    ''' Rounds an amount to the nearest 10, halves away from zero: 1234 gives 1230, 1235 gives 1240.
    ''' </summary>
    Private Function RoundToNearest10(ByVal dblAmount As Double) As Double
        Return Math.Round(dblAmount / 10, MidpointRounding.AwayFromZero) * 10
    End Function

    ''' <summary>
    ''' Evaluates a split formula for one row of the pay structure grid, strictly left to right
    ''' with only parentheses grouping, as CalculateAllowanceForIncrement does for a saved
    ''' structure. A pay head in the formula is the value of the grid column with that label in the
    ''' row (0 when there is none).
    ''' </summary>
    Private Function CalculateValueOfFormula(ByVal strFormula() As String, ByVal i As Integer, ByVal intRow As Integer, Optional ByRef intPos As Integer = 0) As Double
        Dim dblValue As Double = 0
        While i <= strFormula.Length - 1
            Select Case strFormula(i)
                Case "("
                    dblValue = ApplyOperator(dblValue, "+", CalculateValueOfFormula(strFormula, i + 1, intRow, intPos))
                    i = intPos + 1
                Case "+", "-", "*", "/"
                    If i + 1 > strFormula.Length - 1 Then Exit While
                    If strFormula(i + 1) = "(" Then
                        dblValue = ApplyOperator(dblValue, strFormula(i), CalculateValueOfFormula(strFormula, i + 2, intRow, intPos))
                        i = intPos + 1
                    Else
                        dblValue = ApplyOperator(dblValue, strFormula(i), FormulaOperandValue(strFormula(i + 1), intRow))
                        i += 2
                    End If
                Case ")"
                    intPos = i
                    Return dblValue
                Case Else
                    dblValue = FormulaOperandValue(strFormula(i), intRow)
                    i += 1
            End Select
        End While
        intPos = i
        Return dblValue
    End Function

    Private Function ApplyOperator(ByVal dblLeft As Double, ByVal strOperator As String, ByVal dblRight As Double) As Double
        Select Case strOperator
            Case "+" : Return dblLeft + dblRight
            Case "-" : Return dblLeft - dblRight
            Case "*" : Return dblLeft * dblRight
            Case Else : Return IIf(dblRight = 0, 0, dblLeft / dblRight)
        End Select
    End Function

    Private Function FormulaOperandValue(ByVal strOperand As String, ByVal intRow As Integer) As Double
        If IsNumeric(strOperand) Then Return Val(strOperand)
        For intCol As Integer = 0 To sprPaymentStructure_Sheet1.ColumnCount - 1
            If UCase(Trim(sprPaymentStructure_Sheet1.Columns(intCol).Label)) = UCase(Trim(strOperand)) Then
                Return Val(sprPaymentStructure_Sheet1.Cells(intRow, intCol).Text)
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Puts in the deduction total column of a row the sum of the deduction columns between the
    ''' gross salary and the total.
    ''' </summary>
    Private Sub CalculateDeductions(ByVal intRow As Integer)
        Dim dblTotal As Double = 0
        For intCol As Integer = intSalaryColumn + 1 To intDeductionColumn - 1
            dblTotal += Val(sprPaymentStructure_Sheet1.Cells(intRow, intCol).Text)
        Next
        sprPaymentStructure_Sheet1.Cells(intRow, intDeductionColumn).Text = dblTotal
    End Sub

End Class
