#Region " Imports..."

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

Imports TaxProUpdate

Imports System.Math
Imports System.Data.SqlDbType
Imports System.Data.SqlClient
Imports FarPoint.Win

#End Region

Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column index of the gross earnings total. Earnings columns run from 3 up to one before it,
    ''' and deductions start one after it.
    ''' </summary>
    Public intSalaryColumnEnd As Long
    Private strFY As String
    Private strSelectAllowance As String

#Region " Functions"

    ''' <summary>
    ''' Evaluates a split formula strictly left to right with no operator precedence, and only
    ''' parentheses group. For example, with Basic Pay* at 1000, the tokens Basic Pay*, +, 100, *, 2
    ''' give (1000 + 100) * 2 = 2200, not 1200.
    ''' </summary>
    Friend Shared Function CalculateAllowanceForIncrement(ByVal strFormula() As String, _
             ByVal i As Integer, ByVal rStructure As DataRow, Optional ByRef intPos As Integer = 0) As Object

        'Function to calculate payble allowance on the basis of prrovided rule 

        'Input :
        '           strFromula : String array by splited string from Payhead Table
        '           i: Integer as Index for srtFormula
        '           rStructure: Datarow to get the values Of employee salary Structure 
        '           intPos : Integer as a refrance variable to pass the last execuated index from strFormula

        'Output : Value of Allowance
        'Excutation : 1st set in function and execuated afer each opertor based                    'algoritham

        Dim dblTempPayhead As Double
        Dim dblBasicPay As Double
        ' Read once up front, so rStructure must hold a "Basic Pay*" column with a non-null value.
        dblBasicPay = rStructure.Item("Basic Pay*")

        ' A top-level formula ends at the array end, not at ")". Each operator also consumes its
        ' operand token, so i moves by two per operator.
        While i <= strFormula.Length - 1

            'Checking for each char in strForula
            Select Case strFormula(i)
                ' The group is evaluated from the token after "(" in a fresh call, whose first
                ' operand sets its total instead of adding to it.
                Case "("
                    'For first index calling function recursively and befor returning fuction function substract 1 from i 
                    dblTempPayhead += CalculateAllowanceForIncrement(strFormula, i + 1, rStructure, intPos)
                    'Stoore i
                    i = intPos
                    i += 1
                Case "+"
                    'Checking if next char is ( for recursive call of function
                    If strFormula(i + 1) = "(" Then
                        'For Function call
                        dblTempPayhead += CalculateAllowanceForIncrement(strFormula, i + 2, rStructure, intPos)
                        'Set i to last value Of ""
                        i = intPos
                    ElseIf IsNumeric(strFormula(i + 1)) Then
                        'Checking if next index Is numeric for adding that value
                        dblTempPayhead += Val(strFormula(i + 1))
                        i += 1
                    ElseIf strFormula(i + 1) = "Basic Pay*" Then
                        dblTempPayhead += dblBasicPay
                        i += 1
                    Else
                        'Adding value to sala payhead
                        dblTempPayhead += IIf(IsDBNull(rStructure(strFormula(i + 1))), 0, rStructure(strFormula(i + 1)))
                        i += 1
                    End If
                    i += 1
                Case "-"
                    'Checking if next char is ( for recursive call of function
                    If strFormula(i + 1) = "(" Then
                        'For Function call
                        dblTempPayhead -= CalculateAllowanceForIncrement(strFormula, i + 2, rStructure, intPos)
                        'Set i to last value Of ""
                        i = intPos
                    ElseIf IsNumeric(strFormula(i + 1)) Then
                        'Substracting defined value from next index in strFormula array
                        dblTempPayhead -= Val(strFormula(i + 1))
                        i += 1
                    ElseIf strFormula(i + 1) = "Basic pay*" Then
                        dblTempPayhead -= dblBasicPay
                        i += 1
                    Else
                        'Substracting defined payhead value of next index of strFormula array
                        dblTempPayhead -= IIf(IsDBNull(rStructure(strFormula(i + 1))), 0, rStructure(strFormula(i + 1)))
                        i += 1
                    End If
                    i += 1
                Case "*"
                    'Checking if next char is ( for recursive call of function
                    If strFormula(i + 1) = "(" Then
                        'For Function call
                        dblTempPayhead *= CalculateAllowanceForIncrement(strFormula, i + 2, rStructure, intPos)
                        'Set i to last value Of ""
                        i = intPos
                    ElseIf IsNumeric(strFormula(i + 1)) Then
                        'Multiplying defined value with next index of strFormula array
                        dblTempPayhead *= Val(strFormula(i + 1))
                        i += 1
                    ElseIf strFormula(i + 1) = "Basic Pay*" Then
                        dblTempPayhead = dblTempPayhead * dblBasicPay
                        i += 1
                    Else
                        'Multiplying defined payhead value of next index of strFormula array
                        dblTempPayhead *= IIf(IsDBNull(rStructure(strFormula(i + 1))), 0, rStructure(strFormula(i + 1)))
                        i += 1
                    End If
                    i += 1
                ' This is Double division, so a zero divisor gives Infinity or NaN instead of
                ' raising an error.
                Case "/"
                    'Checking if next char is ( for recursive call of function
                    If strFormula(i + 1) = "(" Then
                        'For Function call
                        dblTempPayhead /= CalculateAllowanceForIncrement(strFormula, i + 2, rStructure, intPos)
                        'Set i to last value of "("
                        i = intPos
                    ElseIf IsNumeric(strFormula(i + 1)) Then
                        'Dividing defined value with next index of strFormula array
                        dblTempPayhead /= Val(strFormula(i + 1))
                        i += 1
                    ElseIf strFormula(i + 1) = "Basic Pay*" Then
                        dblTempPayhead = dblTempPayhead / dblBasicPay
                        i += 1
                    Else
                        'Dividing defined payhead value of next index of strFormula array
                        dblTempPayhead /= IIf(IsDBNull(rStructure(strFormula(i + 1))), 0, rStructure(strFormula(i + 1)))
                        i += 1
                    End If
                    i += 1
                Case ")"
                    'Returning fuction copy last state and value of i
                    intPos = i
                    ' A group ends here. intPos carries the index of this ")" back to the caller,
                    ' which resumes from it, and the caller's next step moves past the ")".
                    Return dblTempPayhead
                ' A leading operand replaces the running value. A formula that starts with an
                ' operator therefore works against 0, so "*", "5" yields 0.
                Case Else
                    'First time dblTempPayhead will execuate if string is started with a number or a accolate bracket
                    If strFormula(i) = "(" Then
                        dblTempPayhead += CalculateAllowanceForIncrement(strFormula, i + 2, rStructure, intPos)
                        'Set i to last value of "("
                        i = intPos
                    ElseIf IsNumeric(strFormula(i)) Then
                        'If strFormula has number at first place
                        dblTempPayhead = Val(strFormula(i))
                    ElseIf strFormula(i) = "Basic Pay*" Then
                        'If strFormula has number at first place
                        dblTempPayhead = dblBasicPay
                    Else
                        'If strFormula has Any VAriable at first place
                        dblTempPayhead = IIf(IsDBNull(rStructure(strFormula(i))), 0, rStructure(strFormula(i)))
                    End If
                    i += 1
            End Select
        End While
        Return dblTempPayhead

    End Function

#End Region

#Region " Methods.... "

    Private Sub LoadpaymentDetails()

        Dim iRow, i As Integer 
        ' Any error is logged, then execution resumes at CleanUp, which closes the reader.
        On Error GoTo ErrHandler
        Dim Sp As Double
        Dim Fl As Double
        ' Months fill rows 0 to 11 in April to March order, so the footer total row sits right
        ' after them at 12.
        Dim intFooterRow As Integer = 12
        Dim dblFooterSpecialCommission As Double = 0
        Dim objTotal_Part As Object, objTotal_Fields As String

        ' Only SalMonth, TotalLeaves and WorhinkDays are added here. strSelectAllowance must
        ' already select SalaryPayable, SpecialCommission, PaymentDate, PaymentMode and every
        ' earnings and deduction column named by a grid label. The join needs an attendance row
        ' for the same deductor, employee, year and month, so a month without one is left out.
        StrSql = strSelectAllowance & _
            ",A.SalMonth,B.TotalLeaves,B.WorhinkDays From [Monthly Salary Details] A,[Employee Attaindence Register] B " _
            & " Where A.DeductorAssesseeNo=B.DeductorAssesseeNo And A.EmployeeID=B.EmployeeId And A.FY=B.AY " _
             & " And A.SalMonth=B.MonthName   And A.DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
            " And A.EmployeeID=" & intEmployeeId.ToString & " And A.FY=@FY" _
            & " Order By  A.MonthID"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' Only the first four characters of strFY are compared with FY.
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFY, 4))
        ' Zero removes the command time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        ' With no rows the grid is left as it was.
        If sqlReaderTPForms.HasRows = True Then
            While sqlReaderTPForms.Read = True
                ' Sp and Fl are the month's earnings and deduction totals, so they restart for
                ' every row.
                Sp = 0
                Fl = 0

                Select Case UCase(sqlReaderTPForms("SalMonth"))
                    Case "APR"
                        iRow = 0
                    Case "MAY"
                        iRow = 1
                    Case "JUN"
                        iRow = 2
                    Case "JUL"
                        iRow = 3
                    Case "AUG"
                        iRow = 4
                    Case "SEP"
                        iRow = 5
                    Case "OCT"
                        iRow = 6
                    Case "NOV"
                        iRow = 7
                    Case "DEC"
                        iRow = 8
                    Case "JAN"
                        iRow = 9
                    Case "FEB"
                        iRow = 10
                    Case "MAR"
                        iRow = 11
                End Select

                ' Footer cells are running sums. Each month adds its value to the footer's current
                ' text through Val, so the footer must start blank or zero. For example, a footer
                ' of 22 plus a month with 20 working days shows 42.
                sprYearlyPaymentSummary_Sheet1.Cells(iRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("WorhinkDays")) = True, 0, sqlReaderTPForms("WorhinkDays"))
                sprYearlyPaymentSummary_Sheet1.Cells(iRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("TotalLeaves")) = True, 0, sqlReaderTPForms("TotalLeaves"))

                sprYearlyPaymentSummary_Sheet1.Cells(iRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 2).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")) = True, "", sqlReaderTPForms("PaymentDate"))
                sprYearlyPaymentSummary_Sheet1.Cells(iRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentMode")) = True, "", sqlReaderTPForms("PaymentMode"))

                'Added to populate WorkingDays in the Footer.
                'Added to get TotalLeaves in the Footer.
                sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, 1).Text = Val(sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, 1).Text) + Val(sprYearlyPaymentSummary_Sheet1.Cells(iRow, 1).Text)
                sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, 2).Text = Val(sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, 2).Text) + Val(sprYearlyPaymentSummary_Sheet1.Cells(iRow, 2).Text)

                ' Grid layout: 1 is working days, 2 is leaves, 3 to intSalaryColumnEnd - 1 are
                ' earnings, and intSalaryColumnEnd is gross earnings. Deductions follow up to
                ' ColumnCount - 5, then ColumnCount - 4 is gross deduction, ColumnCount - 3 net
                ' payable, ColumnCount - 2 payment date and ColumnCount - 1 payment mode.
                For i = 3 To intSalaryColumnEnd - 1
                    objTotal_Fields = sprYearlyPaymentSummary_Sheet1.Columns(i).Label
                    ' This one earnings column takes its value from SpecialCommission instead of a
                    ' field named by its label.
                    If objTotal_Fields = strSpecialAll Then
                        sprYearlyPaymentSummary_Sheet1.Cells(iRow, i).Text = IIf(IsDBNull(sqlReaderTPForms("SpecialCommission")) = True, 0, sqlReaderTPForms("SpecialCommission"))
                    Else
                        ' Every other earnings and deduction label is used as the reader field
                        ' name, so it must match a column returned by the query exactly.
                        sprYearlyPaymentSummary_Sheet1.Cells(iRow, i).Text = IIf(IsDBNull(sqlReaderTPForms(objTotal_Fields)) = True, 0, sqlReaderTPForms(objTotal_Fields))
                    End If
                    Sp += Val(sprYearlyPaymentSummary_Sheet1.Cells(iRow, i).Text)

                    'Added to populate EarningsCalculation in the Footer.
                    sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, i).Text = Val(sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, i).Text) + Val(sprYearlyPaymentSummary_Sheet1.Cells(iRow, i).Text)
                Next
                sprYearlyPaymentSummary_Sheet1.Cells(iRow, intSalaryColumnEnd).Text = Sp
                'Added to populate GrossEarnings in the Footer.
                sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, intSalaryColumnEnd).Text = Val(sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, intSalaryColumnEnd).Text) + Val(sprYearlyPaymentSummary_Sheet1.Cells(iRow, intSalaryColumnEnd).Text)
                ' Net payable comes from SalaryPayable as stored, not from Sp minus Fl.
                sprYearlyPaymentSummary_Sheet1.Cells(iRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 3).Text = IIf(IsDBNull(sqlReaderTPForms("SalaryPayable")) = True, 0, sqlReaderTPForms("SalaryPayable"))

                'Added to populate NetSalaryPayable in Footer.
                sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 3).Text = Val(sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 3).Text) + Val(sprYearlyPaymentSummary_Sheet1.Cells(iRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 3).Text)
                For i = intSalaryColumnEnd + 1 To sprYearlyPaymentSummary_Sheet1.ColumnCount - 5
                    objTotal_Fields = sprYearlyPaymentSummary_Sheet1.Columns(i).Label
                    sprYearlyPaymentSummary_Sheet1.Cells(iRow, i).Text = IIf(IsDBNull(sqlReaderTPForms(objTotal_Fields)) = True, 0, sqlReaderTPForms(objTotal_Fields))
                    Fl += Val(sprYearlyPaymentSummary_Sheet1.Cells(iRow, i).Text)
                    'Added to populate DeductionCalculation in the Footer.
                    sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, i).Text = Val(sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, i).Text) + Val(sprYearlyPaymentSummary_Sheet1.Cells(iRow, i).Text)
                Next

                sprYearlyPaymentSummary_Sheet1.Cells(iRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 4).Text = Fl
                'Added to populate GrossDeduction in the Footer.
                sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 4).Text = Val(sprYearlyPaymentSummary_Sheet1.Cells(intFooterRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 4).Text) + Val(sprYearlyPaymentSummary_Sheet1.Cells(iRow, sprYearlyPaymentSummary_Sheet1.ColumnCount - 4).Text)
            End While
        End If
        sqlReaderTPForms.Close()
CleanUp:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms Is Nothing = False Then
            sqlReaderTPForms.Close()
        End If
        Exit Sub

ErrHandler:
        LogError(Err.Description, "frmAI - LinkLabel1_Click", True)
        Resume CleanUp
    End Sub

#End Region

End Class
