' Works out the interest on a TDS amount from a payment date, a deduction date and a challan date,
' and returns it through the ByRef dblInterest argument. Each charge is a count of months between
' two of those dates, times the amount floored to hundreds, times a monthly rate. A challan dated
' after 1 July 2010 is charged two things: 1% per month when the deduction is later than the
' payment, and 1.5% per month when the challan is past its due date. In that second charge, months
' up to June 2010 stay at 1% when the deduction falls on or before 30 June 2010. An earlier
' challan is charged only 1% per month for the months it is past its due date, and any runtime
' error is shown in a message box and ends the call.
Partial Module TPFormMain

    ''' <summary>
    ''' strFY is expected as "yyyy-yyyy", because it is compared as text with "2009-2010" and
    ''' "2010-2011" and its last four characters give the closing year of a March due date. Date
    ''' strings are read with the current culture, and the literals and the "31/03/" test assume
    ''' day-first dates. dblInterest is the only output: it is zeroed first, then built up branch by
    ''' branch.
    ''' </summary>
    Public Sub CalculateTDSInterestForProfessional(ByVal strBookEntry As String, ByVal strPaymentDate As String, ByVal strFY As String, ByVal dblTDSAmt As Double, ByVal strChallanDate As String, ByVal strDeductionDate As String, ByRef dblInterest As Double)
        ' Any runtime error, including a string that cannot convert to a date, jumps to L1. The
        ' handler shows a message and exits, leaving dblInterest as it stood when the error was
        ' raised.
        On Error GoTo L1
        Dim intMonthDifferent As Integer = 0
        Dim intNewTDSMonthDifferent As Integer = 0
        ' Floors the amount to a whole hundred before any rate is applied, so 12,345.60 becomes
        ' 12,300. The parameter is ByVal, so the caller's value is untouched.
        dblTDSAmt = Int(dblTDSAmt / 100) * 100
        dblInterest = 0

        Dim datPaymentDate As Date
        Dim datThirtyEightDate As Date
        Dim datTDSDueDate As Date
        Dim datNewTDSDueDate As Date
        ' Fixed cut-over dates. A challan after datJulyDate selects the 1%/1.5% rules below, and a
        ' deduction after datJuneDate is charged 1.5% for its whole late period instead of being
        ' split at June.
        Dim datJulyDate As Date = DateValue("01/07/2010")
        Dim datJuneDate As Date = DateValue("30/06/2010")
        Dim strTDSYear As String
        Dim strTDSInterestYear As String
        Dim strNewTDSYear As String
        ' Year of the June cut-over. Val compares it with the deduction and challan years so that
        ' 12 months are added for each year crossed.
        Dim strNewTDSInterestYear As String = "2010"
        Dim intTDSInterestMonth As Integer
        Dim intJuneInterestMonth As Integer
        Dim intDeductionDay As Integer
        Dim intDeductionMonth As Integer
        Dim intPaymentDDMonth As Integer
        Dim intJuneDay As Integer
        Dim intNewTDSDueDay As Integer
        Dim intTDSDueDay As Integer
        Dim intNewTDSDueMonths As Integer


        ' These are always 30 and 6, the day and month of the June cut-over.
        intJuneDay = DatePart(DateInterval.Day, datJuneDate)
        intJuneInterestMonth = DatePart(DateInterval.Month, datJuneDate)
        ' An invalid challan date leaves datTDSDueDate at Date's default value. That value never
        ' passes the later "challan after due date" tests, so no late-deposit interest follows.
        If IsDate(strChallanDate) = True Then datTDSDueDate = DateValue(strChallanDate)
        ' An invalid deduction date leaves datThirtyEightDate at the default value, giving day 0,
        ' month 1 and year 1 to every month count below.
        If IsDate(strDeductionDate) = True Then
            datThirtyEightDate = DateValue(strDeductionDate)
            intDeductionDay = DatePart(DateInterval.Day, datThirtyEightDate)
        End If
        intDeductionMonth = DatePart(DateInterval.Month, datThirtyEightDate)
        strTDSInterestYear = DatePart(DateInterval.Year, datThirtyEightDate)
        ' Years are held as strings through implicit conversion and turned back into numbers with
        ' Val wherever a year gap is needed.
        strTDSYear = DatePart(DateInterval.Year, datTDSDueDate)
        ' The implicit conversion raises a runtime error, handled at L1, when strPaymentDate is
        ' not a valid date.
        datPaymentDate = strPaymentDate
        intPaymentDDMonth = DatePart(DateInterval.Month, datPaymentDate)
        strNewTDSYear = DatePart(DateInterval.Year, datPaymentDate)
        Dim intTDSDueMonths As Integer = 0
        Dim intNewTDSMonths As Integer = 0
        Dim intJuneMonthDifferent As Integer = 0
        Dim intNewTDSInterestMonth As Integer = 0

        ' Regime split. Only a challan dated strictly after 1 July 2010 enters this block, and the
        ' block exits at its end. A challan on or before 1 July 2010 falls through to the phase 1
        ' block below.
        If datTDSDueDate > datJulyDate Then
            If IsDate(strPaymentDate) = True Then
                datPaymentDate = strPaymentDate
                intNewTDSDueDay = DatePart(DateInterval.Day, datPaymentDate)
                ' And binds tighter than Or, so this reads as two alternatives. The first is a
                ' deduction on 31 March of the FY's closing year, with book entry "Y", in FY
                ' 2009-2010 or earlier. The second is any March deduction in FY 2010-2011 or
                ' later. The FY tests compare text, so they order correctly only for values shaped
                ' "yyyy-yyyy".
                If strDeductionDate = "31/03/" & Right(strFY, 4) And strBookEntry = "Y" And strFY <= "2009-2010" Or intDeductionMonth = 3 And strFY >= "2010-2011" Then
                    '-------TDSDueMonth differnce--------
                    If strFY >= "2010-2011" And intDeductionMonth = 3 Then
                        ' A March deduction from FY 2010-2011 on falls due on 30 April of the FY's
                        ' closing year, so "2010-2011" gives 30/04/2011. The book-entry case falls
                        ' due two months after the deduction, so 31/03/2010 gives 31/05/2010.
                        intTDSDueDay = DatePart(DateInterval.Month, datThirtyEightDate) + 1
                        datNewTDSDueDate = "30/04/" & Right(strFY, 4)
                    Else
                        intTDSDueDay = DatePart(DateInterval.Month, datThirtyEightDate) + 2
                        datNewTDSDueDate = DateAdd(DateInterval.Month, (+2), datThirtyEightDate)
                    End If
                    '---------------------------------------
                    datNewTDSDueDate.ToString("dd/MM/yyyy")

                    '-------TDSDueDays differnce--------
                    intTDSInterestMonth = DatePart(DateInterval.Month, datTDSDueDate)
                    ' The challan day, payment month and deduction month are re-read here for the
                    ' counts that follow. From this point intTDSDueDay holds the challan day.
                    intTDSDueDay = DatePart(DateInterval.Day, datTDSDueDate)
                    intPaymentDDMonth = DatePart(DateInterval.Month, datPaymentDate)
                    intDeductionMonth = DatePart(DateInterval.Month, datThirtyEightDate)
                    '---------------------------------------

                    If datThirtyEightDate > datPaymentDate Then
                        ' A deduction later than the payment is charged 1% per month, counted
                        ' inclusively from the payment month to the deduction month, with 12 added
                        ' for each year the deduction lies after the payment. All three arms use
                        ' this same formula. For example, payment 20/11/2010 and deduction
                        ' 05/01/2011 give 1 + 12 - 11 + 1 = 3 months.
                        If intDeductionMonth = intPaymentDDMonth And strTDSInterestYear = strNewTDSYear Then
                            If Val(strTDSInterestYear) > Val(strNewTDSYear) Then
                                intTDSDueMonths = CInt(intDeductionMonth + (12 * (Val(strTDSInterestYear) - Val(strNewTDSYear))) - intPaymentDDMonth + 1)
                            ElseIf datThirtyEightDate = datPaymentDate Then
                                intTDSDueMonths = 0
                            Else
                                intTDSDueMonths = intDeductionMonth - intPaymentDDMonth + 1
                            End If
                        ElseIf intDeductionDay > intNewTDSDueDay Then
                            If Val(strTDSInterestYear) > Val(strNewTDSYear) Then
                                intTDSDueMonths = CInt(intDeductionMonth + (12 * (Val(strTDSInterestYear) - Val(strNewTDSYear))) - intPaymentDDMonth + 1)
                            ElseIf datThirtyEightDate = datPaymentDate Then
                                intTDSDueMonths = 0
                            Else
                                intTDSDueMonths = intDeductionMonth - intPaymentDDMonth + 1
                            End If
                        Else
                            If Val(strTDSInterestYear) > Val(strNewTDSYear) Then
                                intTDSDueMonths = CInt(intDeductionMonth + (12 * (Val(strTDSInterestYear) - Val(strNewTDSYear))) - intPaymentDDMonth + 1)
                            ElseIf datThirtyEightDate = datPaymentDate Then
                                intTDSDueMonths = 0
                            Else
                                'Append No of Months 
                                intTDSDueMonths = intDeductionMonth - intPaymentDDMonth + 1
                            End If
                        End If

                        ' Every count in this routine adds interest only when it is positive, so a
                        ' zero or negative month difference adds nothing. A count of 3 on an
                        ' amount of 10,000 adds 300.
                        If intTDSDueMonths > 0 Then
                            intMonthDifferent = intTDSDueMonths
                            dblInterest = dblInterest + (intTDSDueMonths * dblTDSAmt * (1.0 / 100))
                        End If
                    End If
                    ' Late-deposit charge: it applies only when the challan is after the due date
                    ' chosen above, at 1.5% per month.
                    If datTDSDueDate > datNewTDSDueDate Then
                        ' A deduction after 30 June 2010 is charged 1.5% for every month from the
                        ' deduction month to the challan month, inclusive. For example, deduction
                        ' 15/03/2011 and challan 10/06/2011 give 6 - 3 + 1 = 4 months, which is
                        ' 600 on 10,000. The ElseIf below repeats the outer test, so it holds
                        ' whenever the first condition fails, and both of its arms compute the
                        ' same count.
                        If datThirtyEightDate > datJuneDate Then
                            If intTDSInterestMonth = intDeductionMonth And strTDSYear = strTDSInterestYear Then
                                If Val(strTDSYear) > Val(strTDSInterestYear) Then
                                    intNewTDSMonths = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                Else
                                    intNewTDSMonths = intTDSInterestMonth - intDeductionMonth + 1
                                End If
                            ElseIf datTDSDueDate > datNewTDSDueDate Then
                                If intTDSDueDay > intDeductionDay Then
                                    If Val(strTDSYear) > Val(strTDSInterestYear) Then
                                        intNewTDSMonths = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                    Else
                                        intNewTDSMonths = intTDSInterestMonth - intDeductionMonth + 1
                                    End If
                                Else
                                    If Val(strTDSYear) > Val(strTDSInterestYear) Then
                                        intNewTDSMonths = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                    Else
                                        intNewTDSMonths = intTDSInterestMonth - intDeductionMonth + 1
                                    End If
                                End If
                            End If
                            If intNewTDSMonths > 0 Then
                                intNewTDSMonthDifferent = intNewTDSMonths
                                dblInterest = dblInterest + (intNewTDSMonths * dblTDSAmt * (1.5 / 100))
                            End If
                        Else
                            ' A deduction on or before 30 June 2010 is split at June. First, the
                            ' months from the deduction month through June 2010 are charged at 1%,
                            ' inclusively, with 12 added for each year before 2010. For example,
                            ' deduction 31/03/2010 gives 6 - 3 + 1 = 4 months, which is 400 on
                            ' 10,000.
                            If intJuneInterestMonth = intDeductionMonth Then
                                If Val(strNewTDSInterestYear) > Val(strTDSInterestYear) Then
                                    intJuneMonthDifferent = CInt(intJuneInterestMonth + (12 * (Val(strNewTDSInterestYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                Else
                                    intJuneMonthDifferent = intJuneInterestMonth - intDeductionMonth + 1
                                End If

                            ElseIf intJuneDay > intDeductionDay Then
                                If Val(strNewTDSInterestYear) > Val(strTDSInterestYear) Then
                                    intJuneMonthDifferent = CInt(intJuneInterestMonth + (12 * (Val(strNewTDSInterestYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                Else
                                    intJuneMonthDifferent = intJuneInterestMonth - intDeductionMonth + 1
                                End If
                            Else
                                If Val(strNewTDSInterestYear) > Val(strTDSInterestYear) Then
                                    intJuneMonthDifferent = CInt(intJuneInterestMonth + (12 * (Val(strNewTDSInterestYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                Else
                                    intJuneMonthDifferent = intJuneInterestMonth - intDeductionMonth + 1
                                End If
                            End If
                            If intJuneMonthDifferent > 0 Then
                                intMonthDifferent = intMonthDifferent + intJuneMonthDifferent
                                dblInterest = dblInterest + (intJuneMonthDifferent * dblTDSAmt * (1.0 / 100))
                            End If

                            ' Next, the months after June 2010 are charged at 1.5%: the challan
                            ' month less 6, plus 12 for each year after 2010. Continuing the
                            ' example, a challan on 15/11/2010 gives 11 - 6 = 5 months, which is
                            ' 750, for 1,150 in all.
                            If intJuneInterestMonth = intTDSInterestMonth And strTDSYear = strNewTDSInterestYear Then
                                If Val(strTDSYear) > Val(strNewTDSInterestYear) Then
                                    intNewTDSInterestMonth = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strNewTDSInterestYear))) - intJuneInterestMonth - 1)

                                Else
                                    intNewTDSInterestMonth = intTDSInterestMonth - intJuneInterestMonth - 1
                                End If
                            ElseIf intTDSDueDay > intJuneDay Then
                                If Val(strTDSYear) > Val(strNewTDSInterestYear) Then
                                    intNewTDSInterestMonth = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strNewTDSInterestYear))) - intJuneInterestMonth)
                                Else
                                    ' Challan 20/09/2010 gives 9 - 6 = 3 months at 1.5%.
                                    intNewTDSInterestMonth = intTDSInterestMonth - intJuneInterestMonth
                                End If
                            Else
                                If Val(strTDSYear) > Val(strNewTDSInterestYear) Then
                                    ' Challan 10/02/2011 gives 2 + 12 - 6 = 8 months at 1.5%.
                                    intNewTDSInterestMonth = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strNewTDSInterestYear))) - intJuneInterestMonth)
                                Else
                                    intNewTDSInterestMonth = intTDSInterestMonth - intJuneInterestMonth
                                End If
                            End If
                            If intNewTDSInterestMonth > 0 Then
                                intNewTDSMonthDifferent = intNewTDSMonthDifferent + intNewTDSInterestMonth
                                dblInterest = dblInterest + (intNewTDSInterestMonth * dblTDSAmt * (1.5 / 100))
                            End If
                        End If
                    End If

                Else
                    dblInterest = 0
                    intNewTDSDueMonths = DatePart(DateInterval.Month, datThirtyEightDate) + 1
                    intTDSInterestMonth = DatePart(DateInterval.Month, datTDSDueDate)
                    ' Any other deduction falls due on the 7th of the following month, built from
                    ' the month and year one month after the deduction. So 15/08/2010 gives
                    ' 07/09/2010, and 20/12/2010 gives 07/01/2011.
                    datNewTDSDueDate = DateValue("07/" & DatePart(DateInterval.Month, DateAdd(DateInterval.Month, 1, datThirtyEightDate)) & "/" & DatePart(DateInterval.Year, DateAdd(DateInterval.Month, 1, datThirtyEightDate)))
                    intPaymentDDMonth = DatePart(DateInterval.Month, datPaymentDate)
                    datNewTDSDueDate.ToString("dd/MM/yyyy")

                    intDeductionMonth = DatePart(DateInterval.Month, datThirtyEightDate)
                    intTDSDueDay = DatePart(DateInterval.Day, datTDSDueDate)

                    '----TDSDueDate differnce

                    If datThirtyEightDate > datPaymentDate Then

                        ' The same 1% charge for a deduction later than the payment, here added to
                        ' the running total. For example, payment 25/07/2010 and deduction
                        ' 10/09/2010 give 9 - 7 + 1 = 3 months.
                        If intDeductionMonth = intPaymentDDMonth Then
                            If Val(strTDSInterestYear) > Val(strNewTDSYear) Then
                                intTDSDueMonths = CInt(intDeductionMonth + (12 * (Val(strTDSInterestYear) - Val(strNewTDSYear))) - intPaymentDDMonth + 1)
                            ElseIf datThirtyEightDate = datPaymentDate Then
                                intTDSDueMonths = 0
                            Else
                                intTDSDueMonths = intDeductionMonth - intPaymentDDMonth + 1
                            End If
                        ElseIf intDeductionDay > intNewTDSDueDay Then
                            If Val(strTDSInterestYear) > Val(strNewTDSYear) Then
                                intTDSDueMonths = CInt(intDeductionMonth + (12 * (Val(strTDSInterestYear) - Val(strNewTDSYear))) - intPaymentDDMonth + 1)
                            ElseIf datThirtyEightDate = datPaymentDate Then
                                intTDSDueMonths = 0
                            Else
                                intTDSDueMonths = intDeductionMonth - intPaymentDDMonth + 1
                            End If
                        Else
                            If Val(strTDSInterestYear) > Val(strNewTDSYear) Then
                                intTDSDueMonths = CInt(intDeductionMonth + (12 * (Val(strTDSInterestYear) - Val(strNewTDSYear))) - intPaymentDDMonth + 1)
                            ElseIf datThirtyEightDate = datPaymentDate Then
                                intTDSDueMonths = 0
                            Else
                                intTDSDueMonths = intDeductionMonth - intPaymentDDMonth + 1
                            End If
                        End If

                        If intTDSDueMonths > 0 Then
                            intMonthDifferent = intMonthDifferent + intTDSDueMonths
                            dblInterest = dblInterest + (intTDSDueMonths * dblTDSAmt * (1.0 / 100))
                        End If

                    End If
                    ' Challan past the 7th-of-next-month due date. A deduction after 30 June 2010
                    ' takes 1.5% per month, inclusively, from the deduction month to the challan
                    ' month. For example, deduction 15/08/2010 and challan 20/10/2010 give 10 - 8
                    ' + 1 = 3 months, which is 450 on 10,000.
                    If datTDSDueDate > datNewTDSDueDate Then
                        If datThirtyEightDate > datJuneDate Then

                            If intTDSInterestMonth = intDeductionMonth And strTDSYear = strTDSInterestYear Then
                                If Val(strTDSYear) > Val(strTDSInterestYear) Then
                                    intNewTDSMonths = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                Else
                                    intNewTDSMonths = intTDSInterestMonth - intDeductionMonth + 1
                                End If
                            ElseIf datTDSDueDate > datNewTDSDueDate Then
                                If intTDSDueDay > intDeductionDay Then
                                    If Val(strTDSYear) > Val(strTDSInterestYear) Then
                                        intNewTDSMonths = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                    Else
                                        intNewTDSMonths = intTDSInterestMonth - intDeductionMonth + 1
                                    End If
                                Else
                                    If Val(strTDSYear) > Val(strTDSInterestYear) Then
                                        intNewTDSMonths = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                    Else
                                        intNewTDSMonths = intTDSInterestMonth - intDeductionMonth + 1
                                    End If
                                End If
                            End If
                            If intNewTDSMonths > 0 Then
                                intNewTDSMonthDifferent = intNewTDSMonthDifferent + intNewTDSMonths
                                dblInterest = dblInterest + (intNewTDSMonths * dblTDSAmt * (1.5 / 100))
                            End If
                        Else

                            ' As in the March case, the months from the deduction month through
                            ' June 2010 go at 1%, and here the first arm also needs the deduction
                            ' year to be 2010. For example, deduction 20/05/2010 gives 6 - 5 + 1 =
                            ' 2 months, which is 200 on 10,000.
                            If intJuneInterestMonth = intDeductionMonth And strTDSInterestYear = strNewTDSInterestYear Then
                                If Val(strNewTDSInterestYear) > Val(strTDSInterestYear) Then
                                    intJuneMonthDifferent = CInt(intJuneInterestMonth + (12 * (Val(strNewTDSInterestYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                Else
                                    intJuneMonthDifferent = intJuneInterestMonth - intDeductionMonth + 1
                                End If
                            ElseIf intJuneDay > intDeductionDay Then
                                If Val(strNewTDSInterestYear) > Val(strTDSInterestYear) Then
                                    intJuneMonthDifferent = CInt(intJuneInterestMonth + (12 * (Val(strNewTDSInterestYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                Else
                                    intJuneMonthDifferent = intJuneInterestMonth - intDeductionMonth + 1
                                End If
                            Else
                                If Val(strNewTDSInterestYear) > Val(strTDSInterestYear) Then
                                    intJuneMonthDifferent = CInt(intJuneInterestMonth + (12 * (Val(strNewTDSInterestYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                                Else
                                    intJuneMonthDifferent = intJuneInterestMonth - intDeductionMonth + 1
                                End If
                            End If

                            If intJuneMonthDifferent > 0 Then
                                dblInterest = dblInterest + (intJuneMonthDifferent * dblTDSAmt * (1.0 / 100))
                                intMonthDifferent = intMonthDifferent + intJuneMonthDifferent
                            End If

                            ' The months from July 2010 onward go at 1.5%, counted inclusively
                            ' from July, so a challan in July 2010 counts 1 month. Continuing the
                            ' example, a challan on 20/09/2010 counts 9 - 7 + 1 = 3 months, which
                            ' is 450, for 650 in all.
                            If intJuneInterestMonth + 1 = intTDSInterestMonth And strTDSYear = strNewTDSInterestYear Then
                                If Val(strTDSYear) > Val(strNewTDSInterestYear) Then
                                    intNewTDSInterestMonth = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strNewTDSInterestYear))) - (intJuneInterestMonth + 1) + 1)
                                Else
                                    intNewTDSInterestMonth = intTDSInterestMonth - (intJuneInterestMonth + 1) + 1
                                End If
                            ElseIf intTDSInterestMonth < intJuneInterestMonth + 1 Then
                                If intTDSDueDay > 1 Then
                                    If Val(strTDSYear) > Val(strNewTDSInterestYear) Then
                                        ' A challan month before July falls in a later year.
                                        ' Challan 10/02/2011 gives 2 + 12 - 7 + 1 = 8 months.
                                        intNewTDSInterestMonth = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strNewTDSInterestYear))) - (intJuneInterestMonth + 1) + 1)
                                    Else
                                        intNewTDSInterestMonth = intTDSInterestMonth - (intJuneInterestMonth + 1)
                                    End If
                                Else
                                    If Val(strTDSYear) > Val(strNewTDSInterestYear) Then
                                        intNewTDSInterestMonth = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strNewTDSInterestYear))) - (intJuneInterestMonth + 1))
                                    Else
                                        intNewTDSInterestMonth = intTDSInterestMonth - intJuneInterestMonth + 1
                                    End If
                                End If
                            Else
                                ' For a challan month after July, a challan on the 1st drops the
                                ' last month, so 01/09/2010 gives 9 - 7 = 2. Both arms of the year
                                ' test here compute the same count.
                                If intTDSDueDay > 1 Then
                                    If Val(strTDSYear) > Val(strNewTDSInterestYear) Then
                                        intNewTDSInterestMonth = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strNewTDSInterestYear))) - (intJuneInterestMonth + 1) + 1)
                                    Else
                                        intNewTDSInterestMonth = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strNewTDSInterestYear))) - (intJuneInterestMonth + 1) + 1)
                                    End If
                                Else
                                    If Val(strTDSYear) > Val(strNewTDSInterestYear) Then
                                        intNewTDSInterestMonth = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strNewTDSInterestYear))) - (intJuneInterestMonth + 1))
                                    Else
                                        intNewTDSInterestMonth = intTDSInterestMonth - (intJuneInterestMonth + 1)
                                    End If
                                End If
                            End If
                            If intNewTDSInterestMonth > 0 Then
                                dblInterest = dblInterest + (intNewTDSInterestMonth * dblTDSAmt * (1.5 / 100))
                                intNewTDSMonthDifferent = intNewTDSMonthDifferent + intNewTDSInterestMonth
                            End If
                        End If
                    End If
                End If
            Else
                datNewTDSDueDate.ToString("dd/MM/yyyy")
                dblInterest = 0
                Exit Sub
            End If
            ' Rounds the total to two decimals and exits, so the phase 1 rules below never apply
            ' to a challan after 1 July 2010.
            dblInterest = Math.Round(dblInterest, 2)
            Exit Sub
        End If

        'Phase 1 Start

        If IsDate(strPaymentDate) = True Then

            datPaymentDate = strPaymentDate
            ' Phase 1 uses the same March test to choose the due date. Here only the months the
            ' challan is past its due date are charged, at 1% each, and a deduction later than the
            ' payment adds nothing.
            If strDeductionDate = "31/03/" & Right(strFY, 4) And strBookEntry = "Y" And strFY <= "2009-2010" Or intDeductionMonth = 3 And strFY >= "2010-2011" Then

                '-------TDSDueMonth differnce--------
                If strFY >= "2010-2011" And intDeductionMonth = 3 Then
                    intTDSDueDay = DatePart(DateInterval.Month, datThirtyEightDate) + 1
                    datNewTDSDueDate = "30/04/" & Right(strFY, 4)
                Else
                    intTDSDueDay = DatePart(DateInterval.Month, datThirtyEightDate) + 2
                    datNewTDSDueDate = DateAdd(DateInterval.Month, (+2), datThirtyEightDate)
                End If
                datNewTDSDueDate.ToString("dd/MM/yyyy")
                strNewTDSYear = DatePart(DateInterval.Year, datNewTDSDueDate)
                '---------------------------------------
                '-------TDSDueDays differnce--------
                intTDSInterestMonth = DatePart(DateInterval.Month, datTDSDueDate)
                ' In the March case the count is the challan month less the deduction month, with
                ' no inclusive +1. For example, deduction 31/03/2010 (due 31/05/2010) with challan
                ' 15/06/2010 gives 6 - 3 = 3 months. A challan on or before the due date gives 0.
                If datTDSDueDate > datNewTDSDueDate Then
                    If Val(strTDSYear) > Val(strTDSInterestYear) Then
                        intNewTDSDueMonths = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strTDSInterestYear))) - intDeductionMonth)
                    Else
                        intNewTDSDueMonths = intTDSInterestMonth - intDeductionMonth
                    End If
                Else
                    intNewTDSDueMonths = 0
                End If
                '---------------------------------------

            Else
                intTDSDueDay = DatePart(DateInterval.Month, datPaymentDate) + 1
                intTDSInterestMonth = DatePart(DateInterval.Month, datTDSDueDate)
                ' Other deductions fall due on the 7th of the following month, built the same way
                ' as in the later regime.
                datNewTDSDueDate = DateValue("07/" & DatePart(DateInterval.Month, DateAdd(DateInterval.Month, 1, datThirtyEightDate)) & "/" & DatePart(DateInterval.Year, DateAdd(DateInterval.Month, 1, datThirtyEightDate)))
                strNewTDSYear = DatePart(DateInterval.Year, datNewTDSDueDate)
                datNewTDSDueDate.ToString("dd/MM/yyyy")
                intTDSDueDay = DatePart(DateInterval.Day, datTDSDueDate)
                If datTDSDueDate > datNewTDSDueDate Then
                    ' A challan day past the deduction day also counts the month just started. For
                    ' example, deduction 10/04/2010 (due 07/05/2010) with challan 15/06/2010 gives
                    ' 6 - 4 + 1 = 3 months, but a challan on 05/06/2010 gives 6 - 4 = 2.
                    If intTDSDueDay > intDeductionDay Then
                        If Val(strTDSYear) > Val(strTDSInterestYear) Then
                            intNewTDSDueMonths = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strTDSInterestYear))) - intDeductionMonth + 1)
                        Else
                            intNewTDSDueMonths = intTDSInterestMonth - intDeductionMonth + 1
                        End If
                    Else
                        If Val(strTDSYear) > Val(strTDSInterestYear) Then
                            intNewTDSDueMonths = CInt(intTDSInterestMonth + (12 * (Val(strTDSYear) - Val(strTDSInterestYear))) - intDeductionMonth)
                        Else
                            intNewTDSDueMonths = intTDSInterestMonth - intDeductionMonth
                        End If
                    End If
                Else
                    intNewTDSDueMonths = 0
                End If
                'Append No of Months 
            End If

        Else
            datNewTDSDueDate.ToString("dd/MM/yyyy")
            dblInterest = 0
            Exit Sub
        End If
        ' Phase 1 interest is 1% per counted month on the floored amount, rounded to two decimals,
        ' so 3 months on 10,000 is 300. A count that is not positive leaves zero.
        If intNewTDSDueMonths > 0 Then
            intMonthDifferent = intMonthDifferent + intNewTDSDueMonths
            dblInterest = Math.Round(dblTDSAmt * (1.0 / 100) * intNewTDSDueMonths, 2)
        Else
            dblInterest = 0
            Exit Sub
        End If

' Common exit reached directly or by Resume from the handler below.
L0:
        Exit Sub
L1:
        ' The caller gets no signal other than this message box. dblInterest keeps whatever
        ' partial total it held when the error was raised.
        MsgBox("Error at CalculateTDSInterestForProfessional : " & Err.Description)
        Resume L0
    End Sub



End Module
