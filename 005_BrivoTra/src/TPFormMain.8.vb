Partial Module TPFormMain


    ''' <summary>
    ''' Turns a three-character payment code into a display label of the form "code - description".
    ''' A code not listed matches no Case, and the function then returns Nothing rather than a
    ''' string.
    ''' </summary>
    Public Function EncodeNatureOfPayment(ByVal strCode As String) As Object
        Select Case strCode
            Case "193"
                Return "193 - Interest on Securities"
            Case "194"
                Return "194 - Dividend"
            Case "195"
                Return "195 - Other sums payable to a non-resident"

            Case "4BB"
                Return "4BB - Winning from Horse race"
            Case "4EE"
                Return "4EE - Payments in respect of Deposits under National Saving Schemes"
            Case "6CA"
                Return "6CA - Alcoholic liquor for human consumption"
            Case "6CB"
                Return "6CB - Timber obtained under forest lease"
            Case "6CC"
                Return "6CC - Timber obtained other than forest lease"
            Case "6CD"
                Return "6CD - Any other forest produce not being timber or tendu leaves"
            Case "6CE"
                Return "6CE - Scrap"
            Case "6CF"
                Return "6CF - Parking Lot"
            Case "6CG"
                Return "6CG - Toll Plaza"
            Case "6CH"
                Return "6CH - Mining and Quarrying"
            Case "6CI"
                Return "6CI - Tendu Leaves"
            Case "92A"
                Return "92A - Payment to Govt. Employees other than Union Govt. employees"
            Case "92B"
                Return "92B - Payment of Employees other than Govt. Employees"


            Case "94A"
                Return "94A - Interest other than Interest on Securities"
            Case "94B"
                Return "94B - Winning from lotteries and crossword puzzles"
            Case "94C"
                Return "94C - Payment of contractors and sub-contractors"
            Case "94D"
                Return "94D - Insurence commission"
            Case "94E"
                Return "94E - Payments to non-resident Sportsmen/Sport Associations"
            Case "94F"
                Return "94F - Payments on account of Re-purchase of Units by Mutual Funds of UTI"
            Case "94G"
                Return "94G - Commission,prize etc. on sale of Lottery tickets"
            Case "94H"
                Return "94H - Commission or Brokerage"
            Case "94I"
                Return "94I - Rent"
            Case "94J"
                Return "94J - Fees for Professional or Technical Services"
            Case "94K"
                Return "94K - Income Payable to a resident assesse in respect of units of a specified Mutual Fund or of the Units of the UTI"
            Case "94L"
                Return "94L - Payment of Compensation on Acquisition of Certain Immovable property"

            Case "96A"
                Return "96A - Income in respect of Units of non-residents"
            Case "96B"
                Return "96B - Payments in respect of Units to an Offshore Fund"
            Case "96C"
                Return "96C - Income from foreign currency Bonds or Shares of Indian company payable to a non-resident"
            Case "96D"
                Return "96D - Income of Foreign Institutional investors from securities"

        End Select
    End Function


    ''' <summary>
    ''' Builds the encoded string one character at a time. Characters in sValidChars pass through
    ''' unchanged, a space becomes "+", and any other character becomes "%" plus the hex of its Asc
    ''' code. For example, "a b#" gives "a+b%23". An empty input skips the loop, so the result is
    ''' Nothing rather than "".
    ''' </summary>
    Public Function URLEncode(ByVal sRawURL As String) As String
        Try
            'Declare the variables needed in the procedure:
            Dim i As Integer
            Dim sTmp As String
            Dim sValidChars As String
            Dim sCurChr As String
            Dim sTmpHex As String

            If Len(sRawURL) > 0 Then

                'Create a string holding all the valid characters:
                sValidChars = "1234567890" & _
                      "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & _
                      "abcdefghijklmnopqrstuvwxyz" & _
                      ":/.?=_-$(){}~&"

                For i = 1 To Len(sRawURL)

                    'Isolate the current character in sRawURL that the For...Next loop is working with:

                    sCurChr = Mid(sRawURL, i, 1)

                    'Test the current character in sRawURL against the valid characters:

                    If InStr(1, sValidChars, sCurChr) = 0 Then
                        ' Asc gives the character's code, and Hex writes it without leading zeros,
                        ' so the length test below decides whether padding is needed.
                        sTmpHex = Hex(Asc(sCurChr))

                        ' A space has code 32, which is hex "20", and is written as "+" instead of
                        ' "%20".
                        If sTmpHex = "20" Then
                            sCurChr = "+"
                        ElseIf Len(sTmpHex) = 1 Then
                            ' Codes below 16 give a single hex digit; the zero keeps the escape at
                            ' two digits, e.g. a tab (9) becomes "%09".
                            sCurChr = "%0" & sTmpHex
                        Else
                            sCurChr = "%" & sTmpHex
                        End If
                    End If

                    sTmp = sTmp & sCurChr
                Next i

                URLEncode = sTmp

            End If
        Catch ex As Exception
            ' Any error while encoding is logged and the caller gets an empty string instead of an
            ' exception.
            LogError(ex.Message, "URLEncode", True)
            Return ""
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Decides senior status by comparing the birth date with the assessment-year start date
    ''' shifted back by a number of years. From financial year "2011-2012" on, the cut-off is 60
    ''' years, and 80 years also sets blnVerySinior. Earlier years use 65 years only and leave
    ''' blnVerySinior False. For example, with a start of 1-Apr-2012, a birth date of 1-Apr-1952 or
    ''' earlier is senior, and 1-Apr-1932 or earlier is very senior.
    ''' </summary>
    Public Function CheckSeniorCitizen(ByVal dtDOB As Date, ByVal dtAYBeginDate As Date, Optional ByRef blnVerySinior As Boolean = False) As Boolean
        If Not IsDate(dtDOB) Then
            Return False
        End If

        ' Reset first, so a ByRef flag left True by an earlier call cannot leak into this result.
        blnVerySinior = False

        ' Rebuilds the date from its day/month/year text, which drops any time of day before the
        ' date comparisons.
        dtDOB = DateValue(Format(dtDOB, "dd/MM/yyyy"))

        ' strFinancialYear is compared as text; with the fixed "yyyy-yyyy" shape, later years sort
        ' after "2011-2012" character by character.
        If strFinancialYear >= "2011-2012" Then
            If dtDOB <= DateAdd("yyyy", -60, dtAYBeginDate) Then
                ' The result is set through the function name instead of Return, so the 80-year
                ' check below still runs.
                CheckSeniorCitizen = True
                If dtDOB <= DateAdd("yyyy", -80, dtAYBeginDate) Then
                    blnVerySinior = True
                End If
            Else
                Return False
            End If
        Else
            If dtDOB <= DateAdd("yyyy", -65, dtAYBeginDate) Then
                Return True
            Else
                Return False
            End If
        End If


    End Function

    ''' <summary>
    ''' Checks a ten-character PAN layout: positions 1-5 and 10 must be letters and positions 6-9
    ''' digits. The result starts True and is set False at the first bad position, which ends the
    ''' loop. Characters after the tenth are never examined. For example, "ABCPE1234F" passes.
    ''' </summary>
    Public Function CheckPan(ByVal strPAN As String) As Boolean
        Dim i As Integer
        Dim strPanCharacter As String
        CheckPan = True

        If strPAN = "" Then
            Return False
        End If

        For i = 1 To 10
            Select Case i
                Case 1 To 5, 10
                    ' Position 4 must also be one of a fixed set of uppercase letters. Because
                    ' this test uses no UCase, a lowercase "p" fails here even though the letter
                    ' test below would accept it.
                    If i = 4 Then
                        strPanCharacter = Mid(strPAN, i, 1)
                        If strPanCharacter = "P" Or strPanCharacter = "H" Or strPanCharacter = "C" Or strPanCharacter = "F" Or strPanCharacter = "A" Or strPanCharacter = "T" Or strPanCharacter = "B" Or strPanCharacter = "L" Or strPanCharacter = "J" Or strPanCharacter = "G" Then
                            CheckPan = True
                        Else
                            CheckPan = False
                            Exit For
                        End If
                    End If
                    If Asc(UCase(Mid(strPAN, i, 1))) >= 65 And Asc(UCase(Mid(strPAN, i, 1))) <= 90 Then
                        'Character is ok
                    Else
                        CheckPan = False
                        Exit For
                    End If
                Case 6 To 9
                    ' IsNumeric on a single character accepts only a digit here, so "ABCPE12X4F"
                    ' fails at position 8.
                    If Not IsNumeric(Mid(strPAN, i, 1)) Then
                        CheckPan = False
                        Exit For
                    End If
            End Select
        Next
    End Function


    ''' <summary>
    ''' Checks a ten-character TAN layout: four letters, five digits, then one letter, with letters
    ''' accepted in either case. For example, "abcd12345e" passes. The result starts True and turns
    ''' False at the first wrong position.
    ''' </summary>
    Public Function ValidateTAN(ByVal strTAN As String) As Boolean
        Dim i As Integer
        ValidateTAN = True

        If strTAN = "" Then
            Return False
        End If

        For i = 1 To 10
            Select Case i
                Case 1 To 4, 10
                    If Asc(UCase(Mid(strTAN, i, 1))) >= 65 And Asc(UCase(Mid(strTAN, i, 1))) <= 90 Then
                        'Character is ok
                    Else
                        ValidateTAN = False
                        Exit For
                    End If
                Case 5 To 9
                    If Not IsNumeric(Mid(strTAN, i, 1)) Then
                        ValidateTAN = False
                        Exit For
                    End If
            End Select
        Next
    End Function

    ''' <summary>
    ''' Shifts every character code up by 127. DecryptString subtracts the same 127 from each code.
    ''' </summary>
    Public Function EncryptString(ByVal strIn As String) As String
        Dim i As Integer
        Dim strReturn As String

        strReturn = ""
        For i = 1 To Len(strIn)
            strReturn = strReturn & Chr(Asc(Mid(strIn, i, 1)) + 127)
        Next
        Return strReturn

    End Function

    Public Function DecryptString(ByVal strIn As String) As String
        Dim i As Integer
        Dim strReturn As String

        strReturn = ""
        For i = 1 To Len(strIn)
            strReturn = strReturn & Chr(Asc(Mid(strIn, i, 1)) - 127)
        Next
        Return strReturn

    End Function

    ''' <summary>
    ''' Finds a report object by name and sets its text. The object must be a Crystal Reports
    ''' TextObject, otherwise the CType cast raises an InvalidCastException.
    ''' </summary>
    Public Sub SetCrText(ByRef crReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal strTextObjectName As String, ByVal strTextToSet As String)
        With crReport.ReportDefinition
            CType(.ReportObjects(strTextObjectName), CrystalDecisions.CrystalReports.Engine.TextObject).Text = strTextToSet
        End With
    End Sub

    ''' <summary>
    ''' Sets suppression on the named text object: True hides it when the report is printed, and
    ''' False shows it.
    ''' </summary>
    Public Sub Suppress(ByRef crReprot As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal strTextObject As String, ByVal blnSetFlag As Boolean)
        CType(crReprot.ReportDefinition.ReportObjects(strTextObject), CrystalDecisions.CrystalReports.Engine.TextObject).ObjectFormat.EnableSuppress = blnSetFlag
    End Sub

    ''' <summary>
    ''' Enlarges a text box in place: multiline, 100 pixels taller, highlighted, and brought in
    ''' front of neighbouring controls so it can overlap them. ResizeTextObject undoes only the
    ''' height and colour, to a fixed 20 pixels and white; Multiline stays on.
    ''' </summary>
    Public Sub ExtendTextObject(ByRef txtText As TextBox)
        txtText.Multiline = True
        txtText.Height = txtText.Height + 100
        txtText.BackColor = Color.AliceBlue
        txtText.BringToFront()
    End Sub

    Public Sub ResizeTextObject(ByRef txtText As TextBox)
        txtText.Height = 20
        txtText.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Saves the control's colour in the single shared strColor before highlighting it. Only one
    ''' colour is held, so each call must be followed by RestoreBackSetting before another control
    ''' is highlighted, or the first colour is lost.
    ''' </summary>
    Public Sub SetBackSetting(ByRef myControl As Control)
        strColor = myControl.BackColor
        myControl.BackColor = Color.AliceBlue
    End Sub

    Public Sub RestoreBackSetting(ByRef myControl As Control)
        myControl.BackColor = strColor
    End Sub

    ''' <summary>
    ''' Expands the short three-character codes into full section numbers, e.g. "94A" to "194A",
    ''' "4BB" to "194BB" and "94L" to "194LA". Any code not listed, such as "6CA" or "92A", is
    ''' returned unchanged.
    ''' </summary>
    Public Function DecodeSectionCode(ByVal strSection As String) As Object
        Select Case strSection
            Case "193"
                Return "193"
            Case "194"
                Return "194"
            Case "94A"
                Return "194A"
            Case "94B"
                Return "194B"
            Case "4BB"
                Return "194BB"
            Case "94C"
                Return "194C"
            Case "94D"
                Return "194D"
            Case "4EE"
                Return "194EE"
            Case "94F"
                Return "194F"
            Case "94G"
                Return "194G"
            Case "94H"
                Return "194H"
            Case "94I"
                Return "194I"
            Case "94J"
                Return "194J"
            Case "94L"
                Return "194LA"
            Case "94E"
                Return "194E"
            Case "195"
                Return "195"
            Case "96A"
                Return "196A"
            Case "96B"
                Return "196B"
            Case "96C"
                Return "196C"
            Case "96D"
                Return "196D"
            Case Else
                Return strSection
        End Select
    End Function

    ''' <summary>
    ''' Splits the amount into Indian groups: crore (10,000,000), lakh (100,000), thousand, hundred
    ''' and a remainder below 100. Each non-zero group is worded by AmtPartToWords and followed by
    ''' its unit name. For example, 12,345,678 gives the parts 1, 23, 45, 6 and 78. Zero and
    ''' negative amounts give "".
    ''' </summary>
    Public Function AmtToWords(ByVal Amount As Long) As String

        Try
            Dim lRupees As Long
            Dim sCount As Long
            Dim strWords As String


            If Amount < 0 Then
                Return ""
            End If

            strWords = ""

            lRupees = Amount

            ' The / operator divides as floating point and Int takes the whole part. The crore
            ' count is not capped, so it can exceed 99 for large amounts.
            sCount = Int(lRupees / 10000000)
            If sCount > 0 Then
                strWords = AmtPartToWords(sCount)
                strWords = strWords & " Crore "
            End If
            ' Subtracting the counted groups leaves the lower digits for the next unit; a count of
            ' zero subtracts nothing.
            lRupees = lRupees - sCount * 10000000


            sCount = Int(lRupees / 100000)
            If sCount > 0 Then
                strWords = strWords & AmtPartToWords(sCount)
                strWords = strWords & " Lakh "
            End If
            lRupees = lRupees - sCount * 100000

            sCount = Int(lRupees / 1000)
            If sCount > 0 Then
                strWords = strWords & AmtPartToWords(sCount)
                strWords = strWords & " Thousand "
            End If
            lRupees = lRupees - sCount * 1000

            sCount = Int(lRupees / 100)
            If sCount > 0 Then
                strWords = strWords & AmtPartToWords(sCount)
                strWords = strWords & " Hundred "
            End If
            lRupees = lRupees - sCount * 100

            ' Only the remainder below 100 adds no unit name. When it is zero the text ends with
            ' the previous unit and its trailing space, e.g. 500 ends in " Hundred ".
            If lRupees > 0 Then
                strWords = strWords & AmtPartToWords(lRupees)
                strWords = strWords
            End If

            Return strWords
        Catch ex As Exception
            ' After logging, the error is also shown in a message box, and the function then
            ' returns Nothing.
            LogError(ex.Message, "", True)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "TaxPro EnterPrize Error")
            Exit Function
        End Try

    End Function

End Module
