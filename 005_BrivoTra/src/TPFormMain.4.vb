' Converts between display text and numeric codes for deduction sections, salary components, state
' codes and months. Each conversion is a standalone Select Case lookup and shares no state with
' the others, except that ConvertMonthToInt reads the module-level intMonthRange to pick which
' month starts its numbering. Text lookups fall back to a fixed catch-all number when nothing
' matches. The code and month lookups instead return the type's default value, so callers must
' handle Nothing or 0 for out-of-range input.
Partial Module TPFormMain

    ''' <summary>
    ''' Maps a deduction section label to its number. The assigned numbers skip 2 and 3, so the
    ''' results are not a contiguous range.
    ''' </summary>
    Public Function FindDeductionNo(ByVal strSection As String) As Integer
        Select Case strSection
            Case "80CCE"
                FindDeductionNo = 1
            Case "80D"
                FindDeductionNo = 4
            Case "80DD"
                FindDeductionNo = 5
            Case "80DDB"
                FindDeductionNo = 6
            Case "80E"
                FindDeductionNo = 7
            Case "80G"
                FindDeductionNo = 8
            Case "80GG"
                FindDeductionNo = 9
            Case "80GGA"
                FindDeductionNo = 10
            Case "80L"
                FindDeductionNo = 11
            Case "80U"
                FindDeductionNo = 12
            Case "80IA"
                FindDeductionNo = 13
            Case "80IB"
                FindDeductionNo = 14
            ' Any unlisted section, including an empty string or a near miss such as "80c", lands
            ' here. So 28 is a shared bucket rather than a sign of a match.
            Case Else
                FindDeductionNo = 28
        End Select
    End Function


    ''' <summary>
    ''' Maps a salary component's display text to an index. The indexes are not contiguous: 9–11 and
    ''' 26–36 are never returned, and the last listed entry jumps to 37.
    ''' </summary>
    Public Function FindSalaryComponent(ByVal strSalComponent As String) As Integer
        Select Case strSalComponent
            ' The text must match exactly, including the trailing asterisk. "Basic Pay" without it
            ' falls through to the Else branch and yields 25 rather than 0.
            Case "Basic Pay*"
                FindSalaryComponent = 0
            Case "Dearness Allowance"
                FindSalaryComponent = 1
            Case "Conveyance Allowance"
                FindSalaryComponent = 2
            Case "Bonus"
                FindSalaryComponent = 3
            Case "Commission"
                FindSalaryComponent = 4
            Case "City Compensatory Allowance"
                FindSalaryComponent = 5
            Case "Children Education Allowance"
                FindSalaryComponent = 6
            Case "Children Hostel Expenditure Allowance"
                FindSalaryComponent = 7
            Case "Counter-insurgency Allowance"
                FindSalaryComponent = 8
            Case "Entertainment Allowance"
                FindSalaryComponent = 12
            Case "Fixed Medical Allowance"
                FindSalaryComponent = 13
            Case "Highly Active Field Area Allowance"
                FindSalaryComponent = 14
            Case "Island Duty Allowance"
                FindSalaryComponent = 15
            Case "Leave Encashment"
                FindSalaryComponent = 16
            Case "Lunch/Tiffin Allowance"
                FindSalaryComponent = 17
            Case "Transport Duty (monthly) Allowance"
                FindSalaryComponent = 18
            Case "Underground Allowance"
                FindSalaryComponent = 19
            Case "Special Compensatory Allowance"
                FindSalaryComponent = 20
            Case "Compensatory Field Area Allowance"
                FindSalaryComponent = 21
            Case "Compensatory Modified Field Area Allowance"
                FindSalaryComponent = 22
            Case "High altitude (uncongenial climate) Allowance"
                FindSalaryComponent = 23
            Case "Arrears"
                FindSalaryComponent = 24
            Case "Employers contribution towards approved superannuation fund"
                FindSalaryComponent = 37
            ' Unrecognised components all share 25, which is distinct from the 24 returned for
            ' "Arrears".
            Case Else
                FindSalaryComponent = 25
        End Select
    End Function


    ''' <summary>
    ''' Has no declared return type, so it returns an Object holding the state name. The input must
    ''' be the two-digit, zero-padded code: "1" does not match "01".
    ''' </summary>
    Public Function DecodeState(ByVal strState As String)
        Select Case strState
            Case "01" : DecodeState = "ANDAMAN AND NICOBAR ISLANDS"
            Case "02" : DecodeState = "ANDHRA PRADESH"
            Case "03" : DecodeState = "ARUNACHAL PRADESH"
            Case "04" : DecodeState = "ASSAM"
            Case "05" : DecodeState = "BIHAR"
            Case "06" : DecodeState = "CHANDIGARH"
            Case "07" : DecodeState = "DADRA AND NAGAR HAVELI"
            Case "08" : DecodeState = "DAMAN AND DIU"
            Case "09" : DecodeState = "DELHI"
            Case "10" : DecodeState = "GOA"
            Case "11" : DecodeState = "GUJARAT"
            Case "12" : DecodeState = "HARYANA"
            Case "13" : DecodeState = "HIMACHAL PRADESH"
            Case "14" : DecodeState = "JAMMU AND KASHMIR"
            Case "15" : DecodeState = "KARNATAKA"
            Case "16" : DecodeState = "KERALA"
            Case "17" : DecodeState = "LAKHSWADEEP"
            Case "18" : DecodeState = "MADHYA PRADESH"
            Case "19" : DecodeState = "MAHARASHTRA"
            Case "20" : DecodeState = "MANIPUR"
            Case "21" : DecodeState = "MEGHALAYA"
            Case "22" : DecodeState = "MIZORAM"
            Case "23" : DecodeState = "NAGALAND"
            Case "24" : DecodeState = "ORISSA"
            Case "25" : DecodeState = "PONDICHERRY"
            Case "26" : DecodeState = "PUNJAB"
            Case "27" : DecodeState = "RAJASTHAN"
            Case "28" : DecodeState = "SIKKIM"
            Case "29" : DecodeState = "TAMILNADU"
            Case "30" : DecodeState = "TRIPURA"
            Case "31" : DecodeState = "UTTAR PRADESH"
            Case "32" : DecodeState = "WEST BENGAL"
            Case "33" : DecodeState = "CHHATTISGARH"
            Case "34" : DecodeState = "UTTARANCHAL"
            Case "35" : DecodeState = "JHARKHAND"
            ' A code outside 01–35 and 99 matches no case. The function then returns Nothing, so
            ' callers concatenating or comparing the result must allow for that.
            Case "99" : DecodeState = "Others"
        End Select
    End Function


    ''' <summary>
    ''' Turns a 1–12 month number into a three-letter uppercase abbreviation, e.g. 7 gives "JUL". A
    ''' value outside 1–12 reaches End Function unassigned and returns Nothing.
    ''' </summary>
    Public Function ConvertMonthToString(ByVal intMonth As Integer) As String

        Select Case intMonth
            Case 1
                ConvertMonthToString = "JAN"
            Case 2
                ConvertMonthToString = "FEB"
            Case 3
                ConvertMonthToString = "MAR"
            Case 4
                ConvertMonthToString = "APR"
            Case 5
                ConvertMonthToString = "MAY"
            Case 6
                ConvertMonthToString = "JUN"
            Case 7
                ConvertMonthToString = "JUL"
            Case 8
                ConvertMonthToString = "AUG"
            Case 9
                ConvertMonthToString = "SEP"
            Case 10
                ConvertMonthToString = "OCT"
            Case 11
                ConvertMonthToString = "NOV"
            Case 12
                ConvertMonthToString = "DEC"
        End Select

    End Function


    ''' <summary>
    ''' Renumbers a calendar month as a position within a twelve-month cycle whose starting month
    ''' depends on intMonthRange. Input outside 1–12 hits no Return and yields the Integer default
    ''' of 0.
    ''' </summary>
    Public Function ConvertMonthToInt(ByVal intMonth As Integer) As Integer

        ' When intMonthRange is 1, March is position 1 and each later month follows in order. For
        ' example, 12 gives 10, and January and February wrap round to 11 and 12.
        If intMonthRange = 1 Then

            Select Case intMonth
                Case 1
                    Return 11
                Case 2
                    Return 12
                Case 3
                    Return 1
                Case 4
                    Return 2
                Case 5
                    Return 3
                Case 6
                    Return 4
                Case 7
                    Return 5
                Case 8
                    Return 6
                Case 9
                    Return 7
                Case 10
                    Return 8
                Case 11
                    Return 9
                Case 12
                    Return 10
            End Select

        Else

            ' For any other intMonthRange, April is position 1. For example, 4 gives 1, 3 gives 12
            ' and 1 gives 10.
            Select Case intMonth
                Case 1
                    Return 10
                Case 2
                    Return 11
                Case 3
                    Return 12
                Case 4
                    Return 1
                Case 5
                    Return 2
                Case 6
                    Return 3
                Case 7
                    Return 4
                Case 8
                    Return 5
                Case 9
                    Return 6
                Case 10
                    Return 7
                Case 11
                    Return 8
                Case 12
                    Return 9
            End Select

        End If

    End Function

End Module
