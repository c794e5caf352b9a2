' Builds a financial-year label from a date, computes a rounded monthly loan instalment, and sorts
' salary components and deductions into listed names versus "other specified" ones. The
' financial-year function reads the shared intMonthRange, which sets whether the year starts in
' March or April. Both classifiers compare the whole name with fixed strings, so any name not
' written exactly as listed counts as other.
Partial Module TPFormMain

    ''' <summary>
    ''' Returns vbNullString when strDate is not a valid date; otherwise returns "start-end", built
    ''' from the date's calendar year and the year next to it.
    ''' </summary>
    Function FindFynancialYear(ByVal strDate As String) As String
        Dim lngYear As Long
        If IsDate(strDate) = False Then Return vbNullString

        ' With intMonthRange 1 the year runs March to February, so 15 Feb 2020 gives "2019-2020"
        ' and 10 Mar 2020 gives "2020-2021"; any other value makes it run April to March.
        If intMonthRange = 1 Then
            Select Case UCase(MonthName(Month(strDate), True))
                Case "JAN", "FEB"
                    lngYear = Year(strDate)
                    lngYear = lngYear - 1
                    FindFynancialYear = lngYear.ToString & "-" & Year(strDate).ToString
                Case "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"
                    lngYear = Year(strDate)
                    lngYear = lngYear + 1
                    FindFynancialYear = Year(strDate).ToString & "-" & lngYear.ToString
            End Select
        Else
            ' April start: 31 Mar 2020 gives "2019-2020" and 1 Apr 2020 gives "2020-2021".
            Select Case UCase(MonthName(Month(strDate), True))
                Case "JAN", "FEB", "MAR"
                    lngYear = Year(strDate)
                    lngYear = lngYear - 1
                    FindFynancialYear = lngYear.ToString & "-" & Year(strDate).ToString
                Case "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"
                    lngYear = Year(strDate)
                    lngYear = lngYear + 1
                    FindFynancialYear = Year(strDate).ToString & "-" & lngYear.ToString
            End Select
        End If
    End Function

    Function EMIInstallment(ByVal LoanAmount As Double, ByVal InterestRate As Double, ByVal Installment As Long) As Double
        'Monthly Interest Rate = Rate/1200
        '           OR
        'Monthly Interest Rate = Rate/12 = Monthly Rate/100 = Monthly Rate in Whole Number/%

        If InterestRate > 0 Then
            ' Converts an annual percentage to a monthly fraction, so 12 becomes 1 and then 0.01;
            ' a zero or negative rate is passed on unchanged.
            InterestRate = InterestRate / 12
            InterestRate = InterestRate / 100
        End If

        ' Pmt returns a negative payment for a positive loan amount, so it is negated.
        ' FormatNumber rounds to two decimals with no digit grouping. For example, 100000 at 12
        ' percent over 12 instalments gives 8884.88.
        EMIInstallment = FormatNumber(-1 * Pmt(InterestRate, Installment, LoanAmount), 2, TriState.False, TriState.False, TriState.False)

    End Function

    ''' <summary>
    ''' Returns False only for the listed standard components, including "Basic Pay*" with its
    ''' asterisk, and True for any other name, including an empty one.
    ''' </summary>
    Function IsOtherSpecifiedItems(ByVal strSalComponent As String) As Boolean
        Select Case strSalComponent
            Case "Basic Pay*", "Dearness Allowance", "Conveyance Allowance", "Bonus", "Commission", "City Compensatory Allowance", "Children Education Allowance", "Arrears", "High altitude (uncongenial climate) Allowance", "Compensatory Modified Field Area Allowance", "Compensatory Field Area Allowance", "Special Compensatory Allowance", "Underground Allowance", "Transport Duty (monthly) Allowance", "Lunch/Tiffin Allowance", "Leave Encashment", "Island Duty Allowance", "Highly Active Field Area Allowance", "Fixed Medical Allowance", "Children Hostel Expenditure Allowance", "Counter-insurgency Allowance", "Entertainment Allowance", "Transport Allowance", "Grade Pay", "HRA"
                Return False
            Case Else
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Returns False for the listed deductions, spelled exactly as written here, and True for
    ''' everything else.
    ''' </summary>
    Function IsOtherSpecifiedDeduction(ByVal strDeduction As String) As Boolean
        Select Case strDeduction
            Case "Fixed Deposit for 5 years or more (with a scheduled bank)", "Life Insurance Premia", "Public Provident Fund", "Statutary Provident Fund", "Recognised Provident Fund", "National Saving Certificate", "Accrued Interest on NSC", "House Loan Repayment (HBA)", "Unit Linked Insurance Plan", "Group Insurance Scheme",
                   "IDBI Bonds", "ICICI Bonds", "Deferred Annuity Scheme", "Approved Superannuation Fund",
                   "Tuition Fees", "Eligible Equity Shares or Debentures", "Units of Approved Mutual Fund", "Central Government Security", "Deposit Scheme by Central Government", "Infrastructure Bonds", "Contribution to Pension Funds u/s 80CCC",
                   "Mediclaim Insurance Premium", "Maintenance & Treatment of Handicapped Dependent", "Medical Treatment of Specified Disease",
                   "Repayment of Loan for Higher Education", "Donations to Certain Funds, Charitable Institutions", "Rent Paid for Residential Accomodtion", "Donations for Scientific Research or Rural Development",
                    "Interest on Investments & Deposites", "Permanent Physical Disability", "Profits from industrial undertakings engaged in Infrastructure development, etc",
                    "Profits from industrial undertakings other than Infrastructure development"
                Return False
            Case Else
                Return True
        End Select
    End Function

End Module
