' Turns small numbers, state codes, status labels and period names into the text, numbers or date
' ranges used elsewhere in the module. Two-digit amounts become English words, and the tens case
' calls back into the same function for its units digit. A financial year and a period label give
' a pair of dates, returned through ByRef arguments, plus a "#date# AND #date#" criteria string.
' The only state read from outside is UK_Culture, used to parse dates. The two state-list fillers
' add a fixed list of 35 names to a combo box or a list box.
Imports System.IO.File
Imports FarPoint.Win.Spread

Imports Microsoft.Win32
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Partial Module TPFormMain
    ''' <summary>
    ''' Returns the English words for an amount from 0 to 99; any larger Byte has three digits and
    ''' matches none of the cases, so nothing is assigned. It splits a two-digit number into its
    ''' tens and units characters, looks up teens directly, and otherwise joins a tens word to a
    ''' recursive call for the units digit.
    ''' </summary>
    Public Function AmtPartToWords(ByVal Amt As Byte) As String
        Dim strLeft As String, strRight As String, intAmtLen As Byte
        Dim strResult As String

        Try
            ' Str puts a leading space before a non-negative number, so Trim is needed before the
            ' length is two for 10 to 99.
            If Len(Trim(Str(Amt))) = 2 Then
                If Amt = 10 Then
                    AmtPartToWords = "Ten"
                    Exit Function
                Else
                    ' strLeft and strRight hold the tens and units digits as one-character
                    ' strings, for example "4" and "7" for 47.
                    strLeft = Microsoft.VisualBasic.Left(Trim(Str(Amt)), 1)
                    strRight = Microsoft.VisualBasic.Right(Trim(Str(Amt)), 1)
                    intAmtLen = 2
                End If
            End If
            ' intAmtLen is still zero for any one-digit value, because only the two-digit branch
            ' sets it to 2, so 0 to 9 are looked up here.
            If intAmtLen < 2 Then
                Select Case Amt
                    Case 0
                        strResult = "Zero"
                    Case 1
                        strResult = "One"
                    Case 2
                        strResult = "Two"
                    Case 3
                        strResult = "Three"
                    Case 4
                        strResult = "Four"
                    Case 5
                        strResult = "Five"
                    Case 6
                        strResult = "Six"
                    Case 7
                        strResult = "Seven"
                    Case 8
                        strResult = "Eight"
                    Case 9
                        strResult = "Nine"
                End Select
            Else
                Select Case Amt
                    Case 11
                        strResult = "Eleven"
                    Case 12
                        strResult = "Twelve"
                    Case 13
                        strResult = "Thirteen"
                    Case 14
                        strResult = "Fourteen"
                    Case 15
                        strResult = "Fifteen"
                    Case 16
                        strResult = "Sixteen"
                    Case 17
                        strResult = "Seventeen"
                    Case 18
                        strResult = "Eighteen"
                    Case 19
                        strResult = "Nineteen"
                    ' Any two-digit value other than 10 to 19 reaches here, and its tens word is
                    ' chosen from the character in strLeft.
                    Case Else
                        Select Case strLeft
                            Case "2"
                                strResult = "Twenty"
                            Case "3"
                                strResult = "Thirty"
                            Case "4"
                                strResult = "Forty"
                            Case "5"
                                strResult = "Fifty"
                            Case "6"
                                strResult = "Sixty"
                            Case "7"
                                strResult = "Seventy"
                            Case "8"
                                strResult = "Eighty"
                            Case "9"
                                strResult = "Ninety"
                        End Select
                        ' strRight is a string compared with the number 0, so "0" counts as zero:
                        ' 40 gives "Forty", while 47 gives "Forty" & " " & AmtPartToWords(7),
                        ' which is "Forty Seven".
                        If strRight <> 0 Then
                            strResult = strResult & " " & AmtPartToWords(Val(strRight))
                        End If
                End Select
            End If
            ' For 10 the function has already exited with "Ten", so only the other values are
            ' assigned here.
            AmtPartToWords = strResult

        Catch ex As Exception
            ' On an exception the message is logged with the method name and shown in a dialog,
            ' and no result is assigned.
            Errors.LogError(ex.Message, "AmtPartToWords", True)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "TaxPro EnterPrize Error")
        End Try
    End Function
    ''' <summary>
    ''' Maps a two-character code from "01" to "36", or "99", to an upper-case name. The return type
    ''' is not declared, so it returns Object. A code without its leading zero, such as "1", matches
    ''' no case and gives back nothing. Some names here are spelled differently from the AddState
    ''' lists, for example "TAMIL NADU" against "TAMILNADU", so they cannot be assumed to match
    ''' those item texts.
    ''' </summary>
    Public Function CodeToStateName(ByVal strState As String)
        Select Case strState
            Case "01"
                CodeToStateName = "ANDAMAN & NICOBAR"
            Case "02"
                CodeToStateName = "ANDHRA PRADESH"
            Case "03"
                CodeToStateName = "ARUNACHAL PRADESH"
            Case "04"
                CodeToStateName = "ASSAM"
            Case "05"
                CodeToStateName = "BIHAR"
            Case "06"
                CodeToStateName = "CHANDIGARH"
            Case "07"
                CodeToStateName = "DADRA AND NAGER HAVELI"
            Case "08"
                CodeToStateName = "DAMAN & DIU"
            Case "09"
                CodeToStateName = "DELHI"
            Case "10"
                CodeToStateName = "GOA"
            Case "11"
                CodeToStateName = "GUJARAT"
            Case "12"
                CodeToStateName = "HARYANA"
            Case "13"
                CodeToStateName = "HIMACHAL PRADESH"
            Case "14"
                CodeToStateName = "JAMMU & KASHMIR"
            Case "15"
                CodeToStateName = "KARNATAKA"
            Case "16"
                CodeToStateName = "KERALA"
            Case "17"
                CodeToStateName = "LAKHSWADEEP"
            Case "18"
                CodeToStateName = "MADHYA PRADESH"
            Case "19"
                CodeToStateName = "MAHARASHTRA"
            Case "20"
                CodeToStateName = "MANIPUR"
            Case "21"
                CodeToStateName = "MEGHALAYA"
            Case "22"
                CodeToStateName = "MIZORAM"
            Case "23"
                CodeToStateName = "NAGALAND"
            Case "24"
                CodeToStateName = "ORISSA"
            Case "25"
                CodeToStateName = "PONDICHERRY"
            Case "26"
                CodeToStateName = "PUNJAB"
            Case "27"
                CodeToStateName = "RAJASTHAN"
            Case "28"
                CodeToStateName = "SIKKIM"
            Case "29"
                CodeToStateName = "TAMIL NADU"
            Case "30"
                CodeToStateName = "TRIPURA"
            Case "31"
                CodeToStateName = "UTTAR PRADESH"
            Case "32"
                CodeToStateName = "WEST BENGAL"
            Case "33"
                CodeToStateName = "CHHATTISGARH"
            Case "34"
                CodeToStateName = "UTTARANCHAL"
            Case "35"
                CodeToStateName = "JHARKHAN"
            Case "36"
                CodeToStateName = "TELANGANA"
            Case "99"
                CodeToStateName = "OVERSEAS"
        End Select
    End Function
    ''' <summary>
    ''' Sets dtBeginDate and dtEndDate for a period inside a financial year running from 1 April to
    ''' 31 March, then returns the pair as a "#MM/dd/yyyy# AND #MM/dd/yyyy#" criteria string. There
    ''' is no Try block, so a FormatException from ParseExact reaches the caller.
    ''' </summary>
    Public Function GetDateRangeForPeriod(ByVal strFY As String, ByVal strPeriod As String, ByRef dtBeginDate As DateTime, ByRef dtEndDate As DateTime) As String
        Dim strCriteria As String, strFirstYear As String, strSecondYear As String
        ' The first four characters give the starting year and the last four the closing year, so
        ' a strFY like "2015-2016" yields "2015" and "2016".
        strFirstYear = Microsoft.VisualBasic.Left(strFY, 4)
        strSecondYear = Microsoft.VisualBasic.Right(strFY, 4)
        Select Case strPeriod
            ' When the period equals the financial-year string itself, the whole year is used,
            ' 01/04 of the first year to 31/03 of the second.
            Case strFY
                dtBeginDate = DateTime.ParseExact("01/04/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
                dtEndDate = DateTime.ParseExact("31/03/" & strSecondYear, "dd/MM/yyyy", UK_Culture)
            Case "H1"
                dtBeginDate = DateTime.ParseExact("01/04/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
                dtEndDate = DateTime.ParseExact("30/09/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
            Case "H2"
                dtBeginDate = DateTime.ParseExact("01/10/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
                dtEndDate = DateTime.ParseExact("31/03/" & strSecondYear, "dd/MM/yyyy", UK_Culture)
            Case "Quarter 1"
                dtBeginDate = DateTime.ParseExact("01/04/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
                dtEndDate = DateTime.ParseExact("30/06/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
            Case "Quarter 2"
                dtBeginDate = DateTime.ParseExact("01/07/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
                dtEndDate = DateTime.ParseExact("30/09/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
            Case "Quarter 3"
                dtBeginDate = DateTime.ParseExact("01/10/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
                dtEndDate = DateTime.ParseExact("31/12/" & strFirstYear, "dd/MM/yyyy", UK_Culture)
            Case "Quarter 4"
                ' Only the fourth quarter, like H2's end date and the full year's end date, falls
                ' in the second year: for "2015-2016" it runs from 01/01/2016 to 31/03/2016.
                dtBeginDate = DateTime.ParseExact("01/01/" & strSecondYear, "dd/MM/yyyy", UK_Culture)
                dtEndDate = DateTime.ParseExact("31/03/" & strSecondYear, "dd/MM/yyyy", UK_Culture)
            Case Else
                ' Any other label must be a month written as "MMM, yyyy", for example "Feb, 2016",
                ' or ParseExact throws.
                dtBeginDate = DateTime.ParseExact(strPeriod, "MMM, yyyy", UK_Culture)
                ' The end is the day before the first of the next month, so "Feb, 2016" ends on
                ' 29/02/2016 and "Jan, 2016" on 31/01/2016.
                dtEndDate = dtBeginDate.AddMonths(1).AddDays(-1)
        End Select
        ' The "/" in the format is the current culture's date separator, and month comes before
        ' day, so the fourth quarter of "2015-2016" gives "#01/01/2016# AND #03/31/2016#" where
        ' "/" is the separator.
        strCriteria = "#" & Format(dtBeginDate, "MM/dd/yyyy") & "# AND #" & Format(dtEndDate, "MM/dd/yyyy") & "#"
        GetDateRangeForPeriod = strCriteria
    End Function
    ''' <summary>
    ''' Maps a status label to a number from 0 to 13, matching the text exactly and by case.
    ''' </summary>
    Public Function ResolveStatus(ByVal strStatus As String) As Integer
        Select Case strStatus
            Case "Individual"
                ResolveStatus = 0
            Case "HUF"
                ResolveStatus = 1
            Case "Firm"
                ResolveStatus = 2
            Case "Professional Firm"
                ResolveStatus = 3
            Case "Unregistered Firm"
                ResolveStatus = 4
            Case "AOP"
                ResolveStatus = 5
            Case "AOP (Trusts)"
                ResolveStatus = 6
            Case "BOI"
                ResolveStatus = 7
            Case "Artificial Juridical Person"
                ResolveStatus = 8
            Case "Co-operative Society"
                ResolveStatus = 9
            Case "Public Company"
                ResolveStatus = 10
            Case "Private Company"
                ResolveStatus = 11
            Case "Local Authority"
                ResolveStatus = 12
            Case "Foreign Company"
                ResolveStatus = 13
            ' An unknown or misspelled label gives 0, the same as "Individual", so callers cannot
            ' tell the two apart.
            Case Else
                ResolveStatus = 0
        End Select
    End Function

    ''' <summary>
    ''' Appends the 35 names without clearing the control first, so calling it twice on the same
    ''' combo box lists each name twice. The list has no TELANGANA or OVERSEAS entry, though
    ''' CodeToStateName returns both.
    ''' </summary>
    Public Sub AddState(ByVal CmbState As ComboBox)
        CmbState.Items.Add("ANDAMAN AND NICOBAR ISLANDS")
        CmbState.Items.Add("ANDHRA PRADESH")
        CmbState.Items.Add("ARUNACHAL PRADESH")
        CmbState.Items.Add("ASSAM")
        CmbState.Items.Add("BIHAR")
        CmbState.Items.Add("CHANDIGARH")
        CmbState.Items.Add("DADRA AND NAGAR HAVELI")
        CmbState.Items.Add("DAMAN AND DIU")
        CmbState.Items.Add("DELHI")
        CmbState.Items.Add("GOA")
        CmbState.Items.Add("GUJARAT")
        CmbState.Items.Add("HARYANA")
        CmbState.Items.Add("HIMACHAL PRADESH")
        CmbState.Items.Add("JAMMU AND KASHMIR")
        CmbState.Items.Add("KARNATAKA")
        CmbState.Items.Add("KERALA")
        CmbState.Items.Add("LAKHSWADEEP")
        CmbState.Items.Add("MADHYA PRADESH")
        CmbState.Items.Add("MAHARASHTRA")
        CmbState.Items.Add("MANIPUR")
        CmbState.Items.Add("MEGHALAYA")
        CmbState.Items.Add("MIZORAM")
        CmbState.Items.Add("NAGALAND")
        CmbState.Items.Add("ORISSA")
        CmbState.Items.Add("PONDICHERRY")
        CmbState.Items.Add("PUNJAB")
        CmbState.Items.Add("RAJASTHAN")
        CmbState.Items.Add("SIKKIM")
        CmbState.Items.Add("TAMILNADU")
        CmbState.Items.Add("TRIPURA")
        CmbState.Items.Add("UTTAR PRADESH")
        CmbState.Items.Add("WEST BENGAL")
        CmbState.Items.Add("CHHATISHGARH")
        CmbState.Items.Add("UTTARANCHAL")
        CmbState.Items.Add("JHARKHAND")
    End Sub

    ''' <summary>
    ''' Adds the same 35 names in the same order as the ComboBox overload, but to a ListBox. It also
    ''' appends without clearing.
    ''' </summary>
    Public Sub AddState(ByRef MyListControl As ListBox)
        MyListControl.Items.Add("ANDAMAN AND NICOBAR ISLANDS")
        MyListControl.Items.Add("ANDHRA PRADESH")
        MyListControl.Items.Add("ARUNACHAL PRADESH")
        MyListControl.Items.Add("ASSAM")
        MyListControl.Items.Add("BIHAR")
        MyListControl.Items.Add("CHANDIGARH")
        MyListControl.Items.Add("DADRA AND NAGAR HAVELI")
        MyListControl.Items.Add("DAMAN AND DIU")
        MyListControl.Items.Add("DELHI")
        MyListControl.Items.Add("GOA")
        MyListControl.Items.Add("GUJARAT")
        MyListControl.Items.Add("HARYANA")
        MyListControl.Items.Add("HIMACHAL PRADESH")
        MyListControl.Items.Add("JAMMU AND KASHMIR")
        MyListControl.Items.Add("KARNATAKA")
        MyListControl.Items.Add("KERALA")
        MyListControl.Items.Add("LAKHSWADEEP")
        MyListControl.Items.Add("MADHYA PRADESH")
        MyListControl.Items.Add("MAHARASHTRA")
        MyListControl.Items.Add("MANIPUR")
        MyListControl.Items.Add("MEGHALAYA")
        MyListControl.Items.Add("MIZORAM")
        MyListControl.Items.Add("NAGALAND")
        MyListControl.Items.Add("ORISSA")
        MyListControl.Items.Add("PONDICHERRY")
        MyListControl.Items.Add("PUNJAB")
        MyListControl.Items.Add("RAJASTHAN")
        MyListControl.Items.Add("SIKKIM")
        MyListControl.Items.Add("TAMILNADU")
        MyListControl.Items.Add("TRIPURA")
        MyListControl.Items.Add("UTTAR PRADESH")
        MyListControl.Items.Add("WEST BENGAL")
        MyListControl.Items.Add("CHHATISHGARH")
        MyListControl.Items.Add("UTTARANCHAL")
        MyListControl.Items.Add("JHARKHAND")
    End Sub
End Module
