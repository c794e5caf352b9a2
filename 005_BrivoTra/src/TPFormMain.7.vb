' Holds shared helper routines for tax and payroll work. They compute interest on TDS that was
' deducted or deposited late, count installment months that fall in a financial year, swap the day
' and month fields of slash-separated dates, round amounts in two ways, count employee rows,
' normalise word capitalisation, and map Indian state names to e-payment codes. The date routines
' work on day/month/year text, as the literal "31/03/" comparison shows. FindPremiumMonths and
' GetNoOfEmployee read and overwrite module-level state (InstallmentMonths, intInstallmentCounter,
' intMonthRange, StrSql, cnTpForms) that the rest of the module shares.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Math
Imports System.DBNull
Imports System.Globalization.CultureInfo
Imports BrivoTra.clsPasswordToExcel
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Security.AccessControl
Imports CrystalDecisions.Shared
Partial Module TPFormMain

    ''' <summary>
    ''' Returns the rounded interest on dblTDSAmt as an Object. For challans after
    ''' dtStartingDateCurrentYear there are two charges: 1% per month of deduction delay after the
    ''' payment date, and 1.5% per month of deposit delay after the due date. Earlier challans get a
    ''' flat 1% per month of deposit delay. The result is 0 when the payment date does not parse or
    ''' the challan is not after the due date. An unparsable challan date leaves dtChallanDateActual
    ''' at the Date default (year 1), so it takes the older path and yields 0.
    ''' </summary>
    Public Function CalculateTDSInterest(ByVal strPaymentDate As String, ByVal strFY As String, ByVal dblTDSAmt As Double, ByVal strChallanDate As String, ByVal strDeductionDate As String)
        Dim dtChallanDateActual As Date
        Dim dtDeductionDateActual As Date
        Dim intDedactionDate As Integer
        Dim intChallandate As Integer
        Dim intPaymentDate As Date
        Dim intDueMonth As Integer
        Dim dblInterestAmount As Double = 0
        Dim intDelayMonths As Integer
        ' The two fixed dates split the regimes. Challans after dtStartingDateCurrentYear use the
        ' split calculation, and dt is the cut-off where deduction-delay counting stops and
        ' deposit-delay counting starts. intCurrentYearEndDay and intCurrentYearEndMonth are taken
        ' from dt.
        Dim dtStartingDateCurrentYear As Date = DateValue("01/07/2010")
        Dim dt As Date = DateValue("30/06/2010")
        Dim intCurrentYearEndDay As Integer = DatePart("d", dt)
        Dim intCurrentYearEndMonth As Integer = Month(dt)
        Dim intPayDate As Integer
        Dim intDueYear As Date
        Dim intDeductionMonth As Integer
        Dim intActualDeductionMonth As Integer
        Dim intChallanMonth As Integer
        ' Dates that fail IsDate keep the Date default, which compares earlier than any real date.
        If IsDate(strChallanDate) Then dtChallanDateActual = DateValue(strChallanDate)
        If IsDate(strDeductionDate) Then dtDeductionDateActual = DateValue(strDeductionDate) : intDedactionDate = DatePart("d", dtDeductionDateActual)
        Dim noOfDaysForChallanDateMiddleI As Integer = 0
        Dim noOfDaysForDeductionDateMiddleI As Integer = 0
        Dim noOfDaysForChallanDateMiddleII As Integer = 0
        Dim noOfDaysForDeductionDateMiddleII As Integer = 0
        If dtChallanDateActual > dtStartingDateCurrentYear Then

            If IsDate(strPaymentDate) Then
                intPaymentDate = CDate(strPaymentDate)
                intPayDate = DatePart("d", intPaymentDate)
                ' A payment on 31 March of the FY's closing year gets a longer due date. For
                ' "2010-2011" it is one month later, and AddMonths clamps 31 March to 30 April.
                ' Otherwise it is two months later, 31 May. Any other payment date is due on the
                ' 7th of the next month.
                If strPaymentDate = "31/03/" & Right(strFY, 4) Then
                    If strFY = "2010-2011" Then
                        intDueMonth = Month(intPaymentDate) + 1
                        intDueYear = intPaymentDate.AddMonths(1)
                        Dim abc As Integer
                        abc = DatePart("d", intDueYear)
                    Else
                        intDueMonth = Month(intPaymentDate) + 2
                        intDueYear = intPaymentDate.AddMonths(2)
                        Dim abc As Integer
                        abc = DatePart("d", intDueYear)
                    End If
                    intChallanMonth = Month(dtChallanDateActual)
                    intDeductionMonth = Month(intPaymentDate)
                    intActualDeductionMonth = Month(dtDeductionDateActual)
                    intDueMonth = Month(intDueYear)
                    intChallandate = DatePart("d", dtChallanDateActual)

                    ' No interest is charged in this path unless the challan is after the due
                    ' date, even when the deduction itself was late.
                    If dtChallanDateActual > intDueYear Then
                        ' Deduction delay compares month numbers only. A deduction in the payment
                        ' month counts as one month. Otherwise the month difference grows by one
                        ' when the deduction day passes the payment day. For example, payment
                        ' 15/05 and deduction 20/08 give 8-5=3, and 20>15 makes it 4, so the
                        ' charge is 4% of the amount.
                        If dtDeductionDateActual > intPaymentDate Then
                            If intActualDeductionMonth = intDeductionMonth Then
                                noOfDaysForDeductionDateMiddleI = (intActualDeductionMonth - intDeductionMonth) + 1
                            Else
                                If intDedactionDate > intPayDate Then
                                    noOfDaysForDeductionDateMiddleI = (intActualDeductionMonth - intDeductionMonth) + 1
                                Else
                                    noOfDaysForDeductionDateMiddleI = intActualDeductionMonth - intDeductionMonth
                                End If
                            End If
                            If noOfDaysForDeductionDateMiddleI > 0 Then
                                dblInterestAmount = dblInterestAmount + (noOfDaysForDeductionDateMiddleI * dblTDSAmt * (1 / 100))
                            End If
                        End If
                        ' For a deduction after dt, deposit delay is measured from the due date. A
                        ' challan in the deduction month counts one month. Otherwise DateDiff
                        ' counts the month boundaries crossed from the due date, plus one when the
                        ' challan day passes the deduction day.
                        If dtDeductionDateActual > dt Then
                            If intChallanMonth = intActualDeductionMonth Then
                                noOfDaysForChallanDateMiddleI = intChallanMonth - intActualDeductionMonth + 1
                            Else
                                If intChallandate > intDedactionDate Then
                                    noOfDaysForChallanDateMiddleI = DateDiff(DateInterval.Month, intDueYear, dtChallanDateActual) + 1
                                Else
                                    noOfDaysForChallanDateMiddleI = DateDiff(DateInterval.Month, intDueYear, dtChallanDateActual)
                                End If
                            End If
                            If noOfDaysForChallanDateMiddleI > 0 Then
                                dblInterestAmount = dblInterestAmount + noOfDaysForChallanDateMiddleI * dblTDSAmt * (1.5 / 100)
                            End If
                        Else
                            ' For a deduction on or before dt, two charges apply. The deduction
                            ' delay runs at 1% up to dt's month, and the deposit delay runs at
                            ' 1.5% counted from dt rather than from the due date.
                            If intCurrentYearEndMonth = intActualDeductionMonth Then
                                noOfDaysForDeductionDateMiddleII = intCurrentYearEndMonth - intActualDeductionMonth + 1
                            Else
                                If intCurrentYearEndDay > intDedactionDate Then
                                    noOfDaysForDeductionDateMiddleII = (intCurrentYearEndMonth - intActualDeductionMonth) + 1
                                Else
                                    noOfDaysForDeductionDateMiddleII = intCurrentYearEndMonth - intActualDeductionMonth
                                End If
                            End If
                            If noOfDaysForDeductionDateMiddleII > 0 Then
                                dblInterestAmount = dblInterestAmount + noOfDaysForDeductionDateMiddleII * dblTDSAmt * (1 / 100)
                            End If

                            ' A challan falling in dt's month gets the plain DateDiff from dt,
                            ' with no day adjustment.
                            If intCurrentYearEndMonth = intChallanMonth Then
                                noOfDaysForChallanDateMiddleII = DateDiff(DateInterval.Month, dt, dtChallanDateActual)
                            Else
                                If intChallandate > intCurrentYearEndDay Then
                                    noOfDaysForChallanDateMiddleII = DateDiff(DateInterval.Month, dt, dtChallanDateActual) + 1
                                Else
                                    noOfDaysForChallanDateMiddleII = DateDiff(DateInterval.Month, dt, dtChallanDateActual)
                                End If

                            End If
                            If noOfDaysForChallanDateMiddleII > 0 Then
                                dblInterestAmount = dblInterestAmount + noOfDaysForChallanDateMiddleII * dblTDSAmt * (1.5 / 100)
                            End If


                        End If
                    Else
                        dblInterestAmount = 0
                    End If

                Else
                    ' The ordinary due date is the 7th of the following month, built as
                    ' "07/MM/yyyy" text and parsed back. For example, payment 10/08/2010 gives a
                    ' due date of 07/09/2010.
                    intDueMonth = Month(intPaymentDate) + 1
                    intChallanMonth = Month(dtChallanDateActual)
                    intDueYear = DateValue("07" & "/" & Month(intPaymentDate.AddMonths(1)).ToString & "/" & Year(intPaymentDate.AddMonths(1)).ToString)
                    intDeductionMonth = Month(intPaymentDate)
                    intActualDeductionMonth = Month(dtDeductionDateActual)
                    intDueMonth = Month(intDueYear)
                    intChallandate = DatePart("d", dtChallanDateActual)
                    If dtChallanDateActual > intDueYear Then
                        ' Same deduction-delay rule as the 31 March path, charged at 1% per month.
                        If dtDeductionDateActual > intPaymentDate Then
                            If intActualDeductionMonth = intDeductionMonth Then
                                noOfDaysForDeductionDateMiddleI = (intActualDeductionMonth - intDeductionMonth) + 1
                            Else
                                If intDedactionDate > intPayDate Then
                                    noOfDaysForDeductionDateMiddleI = (intActualDeductionMonth - intDeductionMonth) + 1
                                Else
                                    noOfDaysForDeductionDateMiddleI = intActualDeductionMonth - intDeductionMonth
                                End If
                            End If
                            If noOfDaysForDeductionDateMiddleI > 0 Then
                                dblInterestAmount = dblInterestAmount + (noOfDaysForDeductionDateMiddleI * dblTDSAmt * (1 / 100))
                            End If
                        End If
                        If dtDeductionDateActual > dt Then
                            If intChallanMonth = intActualDeductionMonth Then
                                noOfDaysForChallanDateMiddleI = (intChallanMonth - intActualDeductionMonth) + 1
                            Else
                                ' Here the day threshold is the due day 7 instead of the deduction
                                ' day. With due 07/09/2010 and challan 20/11/2010, DateDiff gives
                                ' 2, plus 1 makes 3 months, so the charge is 4.5% of the amount.
                                If intChallandate > 7 Then
                                    noOfDaysForChallanDateMiddleI = DateDiff(DateInterval.Month, intDueYear, dtChallanDateActual) + 1
                                Else
                                    noOfDaysForChallanDateMiddleI = DateDiff(DateInterval.Month, intDueYear, dtChallanDateActual)
                                End If
                            End If
                            If noOfDaysForChallanDateMiddleI > 0 Then
                                dblInterestAmount = dblInterestAmount + noOfDaysForChallanDateMiddleI * dblTDSAmt * (1.5 / 100)
                            End If
                        Else
                            If intCurrentYearEndMonth = intActualDeductionMonth Then
                                noOfDaysForDeductionDateMiddleII = intCurrentYearEndMonth - intActualDeductionMonth + 1
                            Else
                                If intCurrentYearEndDay > intDedactionDate Then
                                    noOfDaysForDeductionDateMiddleII = (intCurrentYearEndMonth - intActualDeductionMonth) + 1
                                Else
                                    noOfDaysForDeductionDateMiddleII = intCurrentYearEndMonth - intActualDeductionMonth
                                End If
                            End If
                            If noOfDaysForDeductionDateMiddleII > 0 Then
                                dblInterestAmount = dblInterestAmount + noOfDaysForDeductionDateMiddleII * dblTDSAmt * (1 / 100)
                            End If

                            If intCurrentYearEndMonth = intChallanMonth Then
                                noOfDaysForChallanDateMiddleII = DateDiff(DateInterval.Month, dt, dtChallanDateActual)
                            Else
                                If intChallandate > intCurrentYearEndDay Then
                                    noOfDaysForChallanDateMiddleII = DateDiff(DateInterval.Month, dt, dtChallanDateActual) + 1
                                Else
                                    noOfDaysForChallanDateMiddleII = DateDiff(DateInterval.Month, dt, dtChallanDateActual)
                                End If
                            End If
                            If noOfDaysForChallanDateMiddleII > 0 Then
                                dblInterestAmount = dblInterestAmount + noOfDaysForChallanDateMiddleII * dblTDSAmt * (1.5 / 100)
                            End If


                        End If
                    Else
                        dblInterestAmount = 0
                    End If
                End If
            Else
                Return 0
            End If
            ' Math.Round gives whole units and uses banker's rounding for exact halves.
            Return Math.Round(dblInterestAmount)
        Else
            ' Older regime: only deposit delay is charged, at 1% per month, with the same due-date
            ' rules as above.
            If IsDate(strPaymentDate) Then
                intPaymentDate = CDate(strPaymentDate)
                If strPaymentDate = "31/03/" & Right(strFY, 4) Then
                    If strFY = "2010-2011" Then
                        intDueMonth = Month(intPaymentDate) + 1
                        intDueYear = intPaymentDate.AddMonths(1)
                    Else
                        intDueMonth = Month(intPaymentDate) + 2
                        intDueYear = intPaymentDate.AddMonths(2)
                    End If
                    intChallanMonth = Month(dtChallanDateActual)
                    ' For 31 March payments the delay is the plain DateDiff in months, with no
                    ' extra month for the challan day.
                    If dtChallanDateActual > intDueYear Then
                        intDelayMonths = DateDiff(DateInterval.Month, intDueYear, dtChallanDateActual)
                    Else
                        intDelayMonths = 0
                    End If
                Else
                    intDueMonth = Month(intPaymentDate) + 1
                    intChallanMonth = Month(dtChallanDateActual)
                    intDueYear = DateValue("07" & "/" & Month(intPaymentDate.AddMonths(1)).ToString & "/" & Year(intPaymentDate.AddMonths(1)).ToString)
                    intChallandate = DatePart("d", dtChallanDateActual)
                    If dtChallanDateActual > intDueYear Then
                        ' A challan after the 7th adds a month. Payment 10/01/2010 gives due
                        ' 07/02/2010; a challan on 15/03/2010 gives DateDiff 1 plus 1, which is 2
                        ' months, so 10000 returns 200.
                        If intChallandate > 7 Then
                            intDelayMonths = DateDiff(DateInterval.Month, intDueYear, dtChallanDateActual) + 1
                        Else
                            intDelayMonths = DateDiff(DateInterval.Month, intDueYear, dtChallanDateActual)
                        End If
                    Else
                        intDelayMonths = 0
                    End If
                End If
            Else
                Return 0
            End If
            If intDelayMonths > 0 Then
                Return Math.Round(dblTDSAmt * 0.01 * intDelayMonths)
            Else
                Return 0
            End If
        End If
    End Function

    ''' <summary>
    ''' Expands the start-to-end span into month/year entries in the shared InstallmentMonths array,
    ''' then counts the entries whose year equals the first four characters of strFynancialYear.
    ''' Returns 0, the Long default, when either date fails IsDate. Calling it overwrites
    ''' InstallmentMonths, intInstallmentCounter and intMonthRange for every other user of the
    ''' module.
    ''' </summary>
    Public Function FindPremiumMonths(ByVal strStartingDate As String, ByVal strEndingDate As String, ByVal strFynancialYear As String, ByVal strInstallmentDue As String) As Long

        Dim intMonthCount As Integer = 0
        If IsDate(strStartingDate) And IsDate(strEndingDate) Then
            ' Preallocates 5001 slots; the loop grows the array by one whenever the counter
            ' reaches its length.
            ReDim InstallmentMonths(5000)
            intMonthRange = 0
            Dim intEndInstallMentMonth As Integer
            Dim intEndYear As Long
            Dim intProjectCounter As Integer
            Dim intMonthCounter As Integer

            Dim intStartInstallMentMonth As Integer = ConvertMonthToInt(Month(CDate(strStartingDate)))
            intInstallmentCounter = 0
            intEndInstallMentMonth = ConvertMonthToInt(Month(CDate(strEndingDate)))
            Dim intStartYear As Long = Year(CDate(strStartingDate))
            intEndYear = Year(CDate(strEndingDate))

            ' The first year starts at the converted start month and later years start at 1. The
            ' last year stops after the converted end month. For example, converted months 11 and
            ' 2 across 2009 and 2010 give Nov 2009, Dec 2009, Jan 2010 and Feb 2010, so FY
            ' "2009-2010" counts 2.
            For intProjectCounter = intStartYear To intEndYear
                For intMonthCounter = intStartInstallMentMonth To 12
                    If intMonthCounter > intEndInstallMentMonth And intProjectCounter = intEndYear Then Exit For
                    InstallmentMonths(intInstallmentCounter).InstallmentMonth = intMonthCounter
                    InstallmentMonths(intInstallmentCounter).intstallmentYear = intProjectCounter
                    intInstallmentCounter = intInstallmentCounter + 1
                    If intInstallmentCounter >= InstallmentMonths.Length Then ReDim Preserve InstallmentMonths(intInstallmentCounter)
                Next intMonthCounter
                intStartInstallMentMonth = 1
            Next intProjectCounter
            ' Trims the array to the entries actually filled, so the counting loop sees no empty
            ' slots.
            ReDim Preserve InstallmentMonths(intInstallmentCounter - 1)
            intMonthCount = 0
            For intInstallmentCounter = 0 To InstallmentMonths.Length - 1
                ' The match is on calendar-year text, not on an April-to-March window.
                If InstallmentMonths(intInstallmentCounter).intstallmentYear.ToString = Left(strFynancialYear, 4) Then
                    intMonthCount = intMonthCount + 1
                End If
            Next

            Return intMonthCount
        End If
    End Function
    ''' <summary>
    ''' Swaps the first and second slash-separated fields, so "25/12/2010" becomes "12/25/2010".
    ''' Returns Nothing when IsDate rejects the input. IsDate follows the current culture, so the
    ''' swap assumes three slash-separated fields whenever it accepts.
    ''' </summary>
    Public Function ConvertDate(ByVal strDate As String) As String
        Dim strDaysArr(3) As String
        If IsDate(strDate) Then
            strDaysArr = Split(strDate, "/")
            ConvertDate = strDaysArr(1) & "/" & strDaysArr(0) & "/" & strDaysArr(2)
        End If
    End Function
    ''' <summary>
    ''' Rounds any fractional value up toward positive infinity and returns an Object. For example,
    ''' 12.01 gives 13, 12 gives 12, and -2.3 gives -2 because Int(-2.3) is -3.
    ''' </summary>
    Public Function RoundAmount(ByVal dblAmount As Double)
        RoundAmount = IIf(dblAmount - Int(dblAmount) > 0, Int(dblAmount) + 1, dblAmount)

    End Function

    Public Function RoundAmountToNearestAmount(ByVal dblAmount As Double) As Double
        ' Takes the fraction in hundredths through CInt. So 12.49 gives 49 and returns 12, while
        ' 12.50 gives 50 and returns 13.
        Dim intAmount As Integer = CInt(dblAmount * 100 - Int(dblAmount) * 100)
        If intAmount >= 50 Then
            Return Int(dblAmount) + 1
        Else
            Return Int(dblAmount)
        End If
    End Function
    Public Function GetNoOfEmployee() As Long
        ' With On Error Resume Next, a failed connection or query leaves the count at 0, and the
        ' function returns 0 instead of raising an error.
        On Error Resume Next
        Dim LngNumberOfEmployees As Long = 0
        ' Overwrites the module-level StrSql that other routines also use.
        StrSql = "Select Count(*) NoOfEmployee from EmployeeInfo"
        ' Runs before the command is built because the command uses the shared cnTpForms
        ' connection.
        CheckDatabaseConnection()
        Dim cmd As New SqlCommand(StrSql, cnTpForms)
        LngNumberOfEmployees = cmd.ExecuteScalar
        Return CLng(LngNumberOfEmployees)
    End Function

    ''' <summary>
    ''' Capitalises the first letter of each space-separated word, lowercases the rest, and joins
    ''' the words with single spaces. Runs of spaces collapse and leading or trailing spaces drop,
    ''' so "hELLO   wORLD " becomes "Hello World". An empty string fails the &lt;&gt; Nothing test,
    ''' because VB compares Nothing as empty, and returns Nothing, as does input of spaces alone.
    ''' </summary>
    Public Function StanderdizeCapitalisation(ByVal strText As String) As String
        If strText <> Nothing Then
            Dim StrArray() As String
            Dim strFinalText As String = Nothing
            If Len(strText) > 0 Then
                StrArray = Split(strText, " ")
                Dim intArrCounter As Integer
                For intArrCounter = 0 To StrArray.Length - 1
                    If StrArray(intArrCounter) <> "" Then
                        ' Right with length minus one keeps the rest of the word; a one-letter
                        ' word gets Right(...,0), which is "", so "a" becomes "A".
                        StrArray(intArrCounter) = UCase(Left(StrArray(intArrCounter), 1)) & LCase(Right(StrArray(intArrCounter), StrArray(intArrCounter).Length - 1))
                        If strFinalText = Nothing Then
                            strFinalText = StrArray(intArrCounter)
                        Else
                            strFinalText = strFinalText & " " & StrArray(intArrCounter)
                        End If
                    End If
                Next
            End If
            Return strFinalText
        End If
    End Function

    ''' <summary>
    ''' Maps a state name, case-insensitively, to the spelling used for e-payment, with "99" for
    ''' "OTHERS" or any unrecognised name. The result then has "&amp;" turned into "%26" and spaces
    ''' into "+", so "Jammu and Kashmir" becomes "JAMMU+%26+KASHMIR".
    ''' </summary>
    Public Function EncodeStateForEpayment(ByVal strState As String) As String
        Dim strStateCode As String = ""

        Select Case UCase(strState)
            Case "ANDAMAN AND NICOBAR ISLANDS"
                strStateCode = "ANDM & NICOBAR"
            Case "ANDHRA PRADESH"
                strStateCode = "ANDHRA PRADESH"
            Case "ARUNACHAL PRADESH"
                strStateCode = "ARUNACHAL PRAD"
            Case "ASSAM"
                strStateCode = "ASSAM"
            Case "BIHAR"
                strStateCode = "BIHAR"
            Case "CHANDIGARH"
                strStateCode = "CHANDIGARH"
            Case "DADRA AND NAGAR HAVELI"
                strStateCode = "DADRA & NAGAR HAVELI"
            Case "DAMAN AND DIU"
                strStateCode = "DIU & DAMAN"
            Case "DELHI"
                strStateCode = "DELHI"
            Case "GOA"
                strStateCode = "GOA"
            Case "GUJARAT"
                strStateCode = "GUJARAT"
            Case "HARYANA"
                strStateCode = "HARYANA"
            Case "HIMACHAL PRADESH"
                strStateCode = "HIMACHAL PRADESH"
            Case "JAMMU AND KASHMIR"
                strStateCode = "JAMMU & KASHMIR"
            Case "KARNATAKA"
                strStateCode = "KARNATAKA"
            Case "KERALA"
                strStateCode = "KERALA"
            Case "LAKHSWADEEP"
                strStateCode = "LAKSHWADEEP"
            Case "MADHYA PRADESH"
                strStateCode = "MADHYA PRADESH"
            Case "MAHARASHTRA"
                strStateCode = "MAHARASHTRA"
            Case "MANIPUR"
                strStateCode = "MANIPUR"
            Case "MEGHALAYA"
                strStateCode = "MEGHALYA"
            Case "MIZORAM"
                strStateCode = "MIZORAM"
            Case "NAGALAND"
                strStateCode = "NAGALAND"
            Case "ORISSA"
                strStateCode = "ORISSA"
            Case "PONDICHERRY"
                strStateCode = "PONDICHERRY"
            Case "PUNJAB"
                strStateCode = "PUNJAB"
            Case "RAJASTHAN"
                strStateCode = "RAJASTHAN"
            Case "SIKKIM"
                strStateCode = "SIKKIM"
            Case "TAMILNADU"
                strStateCode = "TAMILNADU"
            Case "TRIPURA"
                strStateCode = "TRIPURA"
            Case "UTTAR PRADESH"
                strStateCode = "UTTAR PRADESH"
            Case "WEST BENGAL"
                strStateCode = "WEST BENGAL"
            ' Both spellings of the name map to the same code.
            Case "CHHATTISGARH", "CHHATISHGARH"
                strStateCode = "CHATTISHGARH"
            Case "UTTARANCHAL"
                strStateCode = "UTTARAKHAND"
            Case "JHARKHAND"
                strStateCode = "JHARKHAND"
            Case "OTHERS"
                strStateCode = "99"
            Case Else
                strStateCode = "99"
        End Select

        'Replace & with %26 as & is being used as seperator char.
        EncodeStateForEpayment = Replace(Replace(strStateCode, "&", "%26"), " ", "+")

    End Function

End Module
