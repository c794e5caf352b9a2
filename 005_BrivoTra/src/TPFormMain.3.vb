''' <summary>
''' Offers a fixed set of income-tax deduction names in three forms: as ListBox items, as one quoted
''' comma-separated string, and as lookups from a name to a section code or an integer code.
''' LoaddeductionList fills the caller's ListBox and rebuilds strPredifinedDeductionList, so code
''' that reads that field must run after it at least once. FindSectionOfDeduction turns a selected
''' name into a section string. Find80GSectionCode and Find80CCESectionCode turn names into integers
''' from 0 upward. All lookups rely on the case labels repeating the list text character for
''' character, so renaming an entry in one place means renaming it everywhere.
''' </summary>
Module TPFormMain

    ''' <summary>
    ''' Holds Nothing until LoaddeductionList runs, then holds the names as 'A','B',...,'Z': each
    ''' wrapped in single quotes, joined by commas, with no trailing comma. It omits "Other
    ''' (Specify)" even though the ListBox shows it. The quotes are not escaped, so no name added
    ''' here may contain a single quote.
    ''' </summary>
    Public strPredifinedDeductionList As String

    ''' <summary>
    ''' Appends 33 items without clearing the box first, so calling it twice on the same ListBox
    ''' shows every name twice, while the string field is rebuilt rather than doubled. A Nothing
    ''' ListBox fails on the first Add.
    ''' </summary>
    Public Sub LoaddeductionList(ByVal lstMyList As ListBox)

        ' This order sets ListBox positions, which are not the codes from Find80CCESectionCode
        ' past position 14. For example, "Eligible Equity Shares or Debentures" sits at index 15
        ' here, but that function returns 16 for it. So SelectedIndex cannot stand in for the
        ' code.
        lstMyList.Items.Add("Fixed Deposit for 5 years or more (with a scheduled bank)")
        lstMyList.Items.Add("Life Insurance Premia")
        lstMyList.Items.Add("Public Provident Fund")
        lstMyList.Items.Add("Statutary Provident Fund")
        lstMyList.Items.Add("Recognised Provident Fund")
        lstMyList.Items.Add("National Saving Certificate")
        lstMyList.Items.Add("Accrued Interest on NSC")
        lstMyList.Items.Add("House Loan Repayment (HBA)")
        lstMyList.Items.Add("Unit Linked Insurance Plan")
        lstMyList.Items.Add("Group Insurance Scheme")
        lstMyList.Items.Add("IDBI Bonds")
        lstMyList.Items.Add("ICICI Bonds")
        lstMyList.Items.Add("Deferred Annuity Scheme")
        lstMyList.Items.Add("Approved Superannuation Fund")
        lstMyList.Items.Add("Tuition Fees")
        lstMyList.Items.Add("Eligible Equity Shares or Debentures")
        lstMyList.Items.Add("Units of Approved Mutual Fund")
        lstMyList.Items.Add("Central Government Security")
        lstMyList.Items.Add("Deposit Scheme by Central Government")
        lstMyList.Items.Add("Infrastructure Bonds")
        lstMyList.Items.Add("Contribution to Pension Funds u/s 80CCC")
        lstMyList.Items.Add("Mediclaim Insurance Premium")
        lstMyList.Items.Add("Maintenance & Treatment of Handicapped Dependent")
        lstMyList.Items.Add("Medical Treatment of Specified Disease")
        lstMyList.Items.Add("Repayment of Loan for Higher Education")
        lstMyList.Items.Add("Donations to Certain Funds, Charitable Institutions")
        lstMyList.Items.Add("Rent Paid for Residential Accomodtion")
        lstMyList.Items.Add("Donations for Scientific Research or Rural Development")
        lstMyList.Items.Add("Interest on Investments & Deposites")
        lstMyList.Items.Add("Permanent Physical Disability")
        lstMyList.Items.Add("Profits from industrial undertakings engaged in Infrastructure development, etc")
        lstMyList.Items.Add("Profits from industrial undertakings other than Infrastructure development")
        ' This entry has no case in FindSectionOfDeduction, so looking it up gives back "Other
        ' (Specify)" itself rather than a section.
        lstMyList.Items.Add("Other (Specify)")


        ' Plain assignment, not append, so each call starts the string afresh instead of adding to
        ' an earlier one.
        strPredifinedDeductionList = "'Fixed Deposit for 5 years or more (with a scheduled bank)',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Life Insurance Premia',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Public Provident Fund',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Statutary Provident Fund',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Recognised Provident Fund',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'National Saving Certificate',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Accrued Interest on NSC',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'House Loan Repayment (HBA)',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Unit Linked Insurance Plan',"

        strPredifinedDeductionList = strPredifinedDeductionList & "'Group Insurance Scheme',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'IDBI Bonds',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'ICICI Bonds',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Deferred Annuity Scheme',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Approved Superannuation Fund',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Tuition Fees',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Eligible Equity Shares or Debentures',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Units of Approved Mutual Fund',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Central Government Security',"

        strPredifinedDeductionList = strPredifinedDeductionList & "'Deposit Scheme by Central Government',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Infrastructure Bonds',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Contribution to Pension Funds u/s 80CCC',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Mediclaim Insurance Premium',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Maintenance & Treatment of Handicapped Dependent',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Medical Treatment of Specified Disease',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Repayment of Loan for Higher Education',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Donations to Certain Funds, Charitable Institutions',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Rent Paid for Residential Accomodtion',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Donations for Scientific Research or Rural Development',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Interest on Investments & Deposites',"


        strPredifinedDeductionList = strPredifinedDeductionList & "'Permanent Physical Disability',"
        strPredifinedDeductionList = strPredifinedDeductionList & "'Profits from industrial undertakings engaged in Infrastructure development, etc',"
        ' The last entry carries no trailing comma; an entry added after it needs a comma put on
        ' this one first.
        strPredifinedDeductionList = strPredifinedDeductionList & "'Profits from industrial undertakings other than Infrastructure development'"

    End Sub

    ''' <summary>
    ''' No As clause, so the declared return type is Object although the value is always a String.
    ''' The ByVal parameter doubles as the result, so input matching no label comes back unchanged.
    ''' For example, "Tuition Fees" gives "80CCE" and "Other (Specify)" gives "Other (Specify)", so
    ''' callers must tell a real section from an echoed name themselves.
    ''' </summary>
    Public Function FindSectionOfDeduction(ByVal strDeduction As String)

        Select Case strDeduction
            ' Every label from here through the 80CCC pension entry maps to the same "80CCE", so
            ' these 21 names cannot be told apart by their result.
            Case "Fixed Deposit for 5 years or more (with a scheduled bank)"
                strDeduction = "80CCE"
            Case "Life Insurance Premia"
                strDeduction = "80CCE"
            Case "Public Provident Fund"
                strDeduction = "80CCE"
            Case "Statutary Provident Fund"
                strDeduction = "80CCE"
            Case "Recognised Provident Fund"
                strDeduction = "80CCE"
            Case "National Saving Certificate"
                strDeduction = "80CCE"
            Case "Accrued Interest on NSC"
                strDeduction = "80CCE"
            Case "House Loan Repayment (HBA)"
                strDeduction = "80CCE"
            Case "Unit Linked Insurance Plan"
                strDeduction = "80CCE"
            Case "Group Insurance Scheme"
                strDeduction = "80CCE"
            Case "IDBI Bonds"
                strDeduction = "80CCE"
            Case "ICICI Bonds"
                strDeduction = "80CCE"
            Case "Deferred Annuity Scheme"
                strDeduction = "80CCE"
            Case "Approved Superannuation Fund"
                strDeduction = "80CCE"
            Case "Tuition Fees"
                strDeduction = "80CCE"
            Case "Eligible Equity Shares or Debentures"
                strDeduction = "80CCE"
            Case "Units of Approved Mutual Fund"
                strDeduction = "80CCE"
            Case "Central Government Security"
                strDeduction = "80CCE"
            Case "Deposit Scheme by Central Government"
                strDeduction = "80CCE"
            Case "Infrastructure Bonds"
                strDeduction = "80CCE"
            Case "Contribution to Pension Funds u/s 80CCC"
                strDeduction = "80CCE"
            ' From here on, each label maps to its own section string.
            Case "Mediclaim Insurance Premium"
                strDeduction = "80D"
            Case "Maintenance & Treatment of Handicapped Dependent"
                strDeduction = "80DD"
            Case "Medical Treatment of Specified Disease"
                strDeduction = "80DDB"
            Case "Repayment of Loan for Higher Education"
                strDeduction = "80E"
            Case "Donations to Certain Funds, Charitable Institutions"
                strDeduction = "80G"
            Case "Rent Paid for Residential Accomodtion"
                strDeduction = "80GG"
            Case "Donations for Scientific Research or Rural Development"
                strDeduction = "80GGA"
            Case "Interest on Investments & Deposites"
                strDeduction = "80L"
            Case "Permanent Physical Disability"
                strDeduction = "80U"
            Case "Profits from industrial undertakings engaged in Infrastructure development, etc"
                strDeduction = "80IA"
            Case "Profits from industrial undertakings other than Infrastructure development"
                strDeduction = "80IB"
        End Select

        Return strDeduction
    End Function

    ''' <summary>
    ''' Maps 14 donation labels, none of which are ListBox items here, to codes 0 through 13 in case
    ''' order. With no Case Else, an unmatched name leaves the Integer result at its default 0, the
    ''' same value as "National Defence Fund", so the result alone cannot show a failed match.
    ''' </summary>
    Public Function Find80GSectionCode(ByVal str80GInvestment As String) As Integer

        ' Codes rise by one per case, so a label added at the end would take 14.
        Select Case str80GInvestment
            Case "National Defence Fund"
                Find80GSectionCode = 0
            Case "Prime Minister's National Relief Fund"
                Find80GSectionCode = 1
            Case "Prime Minister's Armenia Earthquake Relief Fund"
                Find80GSectionCode = 2
            Case "Prime Minister's Drought Relief Fund"
                Find80GSectionCode = 3
            Case "National Children's Fund"
                Find80GSectionCode = 4
            Case "National Foundation for Communal Harmony"
                Find80GSectionCode = 5
            Case "Jawaharlal Nehru Memorial Fund"
                Find80GSectionCode = 6
            Case "Indira Gandhi Memorial Trust"
                Find80GSectionCode = 7
            Case "Rajiv Gandhi Foundation"
                Find80GSectionCode = 8
            Case "Approved University or Educational Institution of National Eminence"
                Find80GSectionCode = 9
            Case "Africa (Public Contribution-India) Fund"
                Find80GSectionCode = 10
            Case "Donations having no monitory ceiling"
                Find80GSectionCode = 11
            Case "Donations deductible 100% of Qualifying amount"
                Find80GSectionCode = 12
            Case "Donations deductible 50% of Qualifying amount"
                Find80GSectionCode = 13

        End Select

    End Function

    ''' <summary>
    ''' Maps 26 labels to codes 0 through 25. Five labels are not ListBox items: the post office
    ''' deposit, the two 80CCD entries, the 80CCF bond and "Other (Specify)". An unmatched name
    ''' returns the default 0, which is also the fixed-deposit code.
    ''' </summary>
    Public Function Find80CCESectionCode(ByVal str80CCEInvestment As String) As Integer
        Select Case str80CCEInvestment
            Case "Fixed Deposit for 5 years or more (with a scheduled bank)"
                Find80CCESectionCode = 0
            Case "Life Insurance Premia"
                Find80CCESectionCode = 1
            Case "Public Provident Fund"
                Find80CCESectionCode = 2
            Case "Statutary Provident Fund"
                Find80CCESectionCode = 3
            Case "Recognised Provident Fund"
                Find80CCESectionCode = 4
            Case "National Saving Certificate"
                Find80CCESectionCode = 5
            Case "Accrued Interest on NSC"
                Find80CCESectionCode = 6
            Case "House Loan Repayment (HBA)"
                Find80CCESectionCode = 7
            Case "Unit Linked Insurance Plan"
                Find80CCESectionCode = 8
            Case "Group Insurance Scheme"
                Find80CCESectionCode = 9
            Case "IDBI Bonds"
                Find80CCESectionCode = 10
            Case "ICICI Bonds"
                Find80CCESectionCode = 11
            Case "Deferred Annuity Scheme"
                Find80CCESectionCode = 12
            Case "Approved Superannuation Fund"
                Find80CCESectionCode = 13
            Case "Tuition Fees"
                Find80CCESectionCode = 14
            ' This label has no ListBox item, yet it takes code 15, so every later code here is
            ' one higher than that name's ListBox position.
            Case "Post Office Saving Bank (CTD)"
                Find80CCESectionCode = 15
            Case "Eligible Equity Shares or Debentures"
                Find80CCESectionCode = 16
            Case "Units of Approved Mutual Fund"
                Find80CCESectionCode = 17
            Case "Central Government Security"
                Find80CCESectionCode = 18
            Case "Deposit Scheme by Central Government"
                Find80CCESectionCode = 19
            Case "Infrastructure Bonds"
                Find80CCESectionCode = 20
            Case "Contribution to Pension Funds u/s 80CCC"
                Find80CCESectionCode = 21
            ' Codes 22 to 24 belong to names with no case in FindSectionOfDeduction, so passing
            ' them there returns the name itself.
            Case "Employees Contribution to Pension Scheme of Central Govt. u/s 80CCD"
                Find80CCESectionCode = 22
            Case "Contribution by the Central Govt. to Pension Scheme u/s 80CCD"
                Find80CCESectionCode = 23
            Case "Subscription to long-term infrastructure bond u/s 80CCF"
                Find80CCESectionCode = 24
            ' Returns 25, while the same text sits at index 32 in the ListBox filled above.
            Case "Other (Specify)"
                Find80CCESectionCode = 25
        End Select
    End Function

End Module
