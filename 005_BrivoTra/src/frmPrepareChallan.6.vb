' Builds a caret-delimited 24Q quarterly statement from the selected challans and the stored
' salary computations, then starts the FVU jar on it. It first loads the person-responsible
' details and assigns each employee a serial number in lnEmpIDCollection. It then writes the FH
' and BH header lines, one CD line per challan each followed by its DD lines, and, for Q4, one SD
' line per employee with that employee's S16 and C6A lines. Every line is prefixed with the
' running lnLineNumber and sent to file number 3 through PrintLine. Much of the input is shared
' class and form state, such as strChallanIDCollection, intDeductorAssesseeNo, lnChallanCount,
' strInFilePath and strOutFilePath, and these must hold the intended values before the method
' runs. A runtime error is logged, and control then jumps to a cleanup label that closes the
' reader and the file.
Imports System.Data.SqlClient

Partial Public Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the whole statement for one quarter and then starts the validator. strQuarter must be
    ''' one of "Q1" to "Q4": the Select Case on it sets the quarter dates and the sequence number
    ''' only for those four values and leaves them untouched otherwise. strAY is read by character
    ''' position. Its first four characters give the assessment-year start and the AY query
    ''' parameter, and its last two and its third and fourth characters build the year fields of the
    ''' batch header. cboFinancialYear.Text is read the same way: its first four characters are the
    ''' FY query parameter and its last four feed the Q4 dates.
    ''' </summary>
    Private Sub PrepareFVUFileFromComputation(ByVal strQuarter As String, ByVal strAY As String)

        ' From here on, any runtime error jumps to ChallanDetailsError, which logs it and resumes
        ' at ChallanDetailsEnd. Nothing is retried, so an error in the middle of writing leaves
        ' whatever lines were already printed, and the cleanup then closes the file.
        On Error GoTo ChallanDetailsError

        ' dsEmpIDCollection is filled twice into the same "IDCollection" table: first for the
        ' selected challans, then for the remaining employees. dsChallanDetails holds the challan
        ' rows that drive the CD and DD loops.
        Dim dsEmpIDCollection As New DataSet
        Dim dsChallanDetails As New DataSet


        ' With strAY "2015-16", the first four characters give "2015", so the string "01/04/2015"
        ' is parsed by DateValue. The current culture's day-month order decides whether it reads
        ' as 1 April. The same value is set again before each senior-citizen check.
        dtAYBeginDate = DateValue("01/04/" & Microsoft.VisualBasic.Left(strAY, 4))


        ' Only the first TDSAuthority row is read. Its person-responsible fields are copied into
        ' class-level strings, with DBNull turned into "", so later concatenations into the BH
        ' line never meet a null. Rows(0) is read again further down for DeductorType, PAOCode,
        ' DDONo and the ministry fields; those reads are reached only because this branch returns
        ' when the table is empty.
        If frmOrganisationIndex.TDSAuthority.Tables(0).Rows.Count > 0 Then

            strPRName = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PersonResponsibleName")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PersonResponsibleName"))
            strPRDesignation = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PersonResponsibleDesignation")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PersonResponsibleDesignation"))
            strAddr1 = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRFlatNo")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRFlatNo"))
            strAddr2 = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRBuilding")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRBuilding"))
            strADDr3 = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRRoad")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRRoad"))
            strAddr4 = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRArea")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRArea"))
            strCity = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRCity")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRCity"))
            strState = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRState")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRState"))
            strPIN = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRPIN")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRPIN"))
            strStd = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRSTD")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRSTD"))
            strTelephone = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRTelephoneNo")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRTelephoneNo"))
            strEmail = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PREmail")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PREmail"))
            strPRRemark = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRMobileNo")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRMobileNo"))
            strPRPAN = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRPAN")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRPAN"))

        Else
            ' With no authority row, the method returns before any employee query runs and before
            ' the save dialog, so nothing is written.
            MsgBox("Give the details of Person Responsible.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' strCINFilePath takes the path returned by TPFormMain.ImportChallanFile. CheckTANName
        ' receives it in its single-backslash form, before the doubling below.
        strCINFilePath = ""
        strCINFilePath = TPFormMain.ImportChallanFile


        CheckTANName(strCINFilePath, True)

        ' Each backslash is doubled, so C:\data\cin.csi becomes C:\\data\\cin.csi. Only this
        ' doubled form reaches the validator, as its last argument.
        strCINFilePath = Replace(strCINFilePath, "\", "\\")

        ' First batch: distinct employees whose quarterly rows in this financial year point at one
        ' of the selected challans. strChallanIDCollection is pasted into the IN list as it
        ' stands, so it must be a non-empty comma-separated list of numeric IDs; otherwise the
        ' query fails and the error handler ends the method.
        StrSql = "Select Distinct EmployeeID From [Employee Quarterly TDS Details]  Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY " & "  And ChallanID Is Not Null And " & _
                 " ChallanID In (" & strChallanIDCollection & ")" & " Order by EmployeeID"
        Dim sqlAdIDFY As New SqlDataAdapter(StrSql, cnTpForms)
        ' The FY parameter is the first four characters of the combo, so "2014-2015" matches rows
        ' whose FinancialYear equals "2014".
        sqlAdIDFY.SelectCommand.Parameters.AddWithValue("@FY", cboFinancialYear.Text.Substring(0, 4).ToString)

        sqlAdIDFY.Fill(dsEmpIDCollection, "IDCollection")

        ' strEDCollection holds the array index at which the second batch starts.
        Dim strEDCollection As Integer
        ' Serial numbers start at 1 and rise by one for each new EmployeeID. lnEmpSrNo carries
        ' over into the second batch, so that batch's numbers continue after the first batch's.
        lnEmpSrNo = 1
        ' strEmployeeIDCollection is built as a comma list; IDs 5, 9 and 12 give "5,9,12". The
        ' second query excludes exactly these IDs.
        strEmployeeIDCollection = Nothing

        If dsEmpIDCollection.Tables(0).Rows.Count > 0 Then

            ' ReDim with the row count n allocates indexes 0 to n.
            ReDim lnEmpIDCollection(dsEmpIDCollection.Tables(0).Rows.Count)

            For intRow = 0 To dsEmpIDCollection.Tables(0).Rows.Count - 1
                lnEmpID = dsEmpIDCollection.Tables(0).Rows(intRow).Item("EmployeeID")
                ' Comparing a String with Nothing is also true for "". The first ID therefore
                ' starts the list, and each later one is appended after a comma.
                If strEmployeeIDCollection = Nothing Then

                    strEmployeeIDCollection = lnEmpID

                Else
                    strEmployeeIDCollection = strEmployeeIDCollection & "," & lnEmpID

                End If
                ' The first row is compared with itself, so it keeps serial 1. Every later row is
                ' compared with the row before it.
                If intRow = 0 Then
                    lnPrevipusEmpSrNo = dsEmpIDCollection.Tables("IDCollection").Rows(intRow).Item("EmployeeID")
                Else
                    lnPrevipusEmpSrNo = dsEmpIDCollection.Tables("IDCollection").Rows(intRow - 1).Item("EmployeeID")
                End If


                ' The query selects DISTINCT IDs in order, so neighbouring IDs always differ and
                ' each row after the first gets the next number. IDs 5, 9 and 12 get serials 1, 2
                ' and 3; the equal branch is taken only for row 0.
                If (lnPrevipusEmpSrNo = lnEmpID) Then

                    lnEmpSrNo = lnEmpSrNo
                Else
                    lnEmpSrNo = lnEmpSrNo + 1

                End If

                ' Each slot pairs an EmployeeID with its serial. The DD loop searches this array
                ' to print the serial, and the Q4 SD loop walks it in index order.
                lnEmpIDCollection(intRow).lnEmployeeID = lnEmpID
                lnEmpIDCollection(intRow).lnSRNo = lnEmpSrNo

            Next

        End If
        ' Clear removes the rows but keeps the "IDCollection" table. The next Fill therefore lands
        ' in that same table, and Tables(0) then holds only the second batch.
        dsEmpIDCollection.Clear()


        ' Second batch: employees with any challan in this financial year who are not in the first
        ' batch. Appending them gives them serials after the first batch's. Because the Q4 loop
        ' walks lnEmpIDCollection, they can also get SD records, although no DD line is written
        ' for them in this statement.
        StrSql = "Select Distinct EmployeeID From [Employee Quarterly TDS Details]  Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY " & "  And ChallanID Is Not Null " & _
                 " And EmployeeID Not IN (" & strEmployeeIDCollection & ")" & " Order by EmployeeID"
        Dim sqlAdIDFY2 As New SqlDataAdapter(StrSql, cnTpForms)
        sqlAdIDFY2.SelectCommand.Parameters.AddWithValue("@FY", cboFinancialYear.Text.Substring(0, 4).ToString)

        sqlAdIDFY2.Fill(dsEmpIDCollection, "IDCollection")

        If dsEmpIDCollection.Tables(0).Rows.Count > 0 Then


            ' After the first loop, intRow equals the first batch's row count n. The array is
            ' therefore resized to indexes 0 to n+m-1 for m new rows, and the first n entries are
            ' kept.
            ReDim Preserve lnEmpIDCollection(intRow - 1 + dsEmpIDCollection.Tables(0).Rows.Count)

            ' The loop index continues from n, so new entries go after the first batch, and table
            ' row offsets subtract strEDCollection. With n = 2 and m = 2, indexes 2 and 3 read
            ' table rows 0 and 1.
            strEDCollection = intRow
            For intRow = strEDCollection To strEDCollection + dsEmpIDCollection.Tables(0).Rows.Count - 1
                lnEmpID = dsEmpIDCollection.Tables(0).Rows(intRow - strEDCollection).Item("EmployeeID")



                If strEmployeeIDCollection = Nothing Then

                    strEmployeeIDCollection = lnEmpID

                Else
                    strEmployeeIDCollection = strEmployeeIDCollection & "," & lnEmpID

                End If
                ' On the first new row, lnPrevipusEmpSrNo keeps an ID set during the first loop.
                ' This batch excludes those IDs, so the comparison fails and the serial goes up.
                ' If the first batch's serials are 1 and 2, IDs 3 and 7 here get 3 and 4.
                If intRow = strEDCollection Then
                    lnPrevipusEmpSrNo = lnPrevipusEmpSrNo
                Else
                    lnPrevipusEmpSrNo = dsEmpIDCollection.Tables("IDCollection").Rows(intRow - strEDCollection - 1).Item("EmployeeID")
                End If


                If (lnPrevipusEmpSrNo = lnEmpID) Then

                    lnEmpSrNo = lnEmpSrNo
                Else
                    lnEmpSrNo = lnEmpSrNo + 1

                End If

                lnEmpIDCollection(intRow).lnEmployeeID = lnEmpID
                lnEmpIDCollection(intRow).lnSRNo = lnEmpSrNo

            Next
        End If
        ' The ID dataset is released; from here on, the serials live only in lnEmpIDCollection.
        dsEmpIDCollection = Nothing

        ' The save dialog receives the deductor name and a tag such as "24Q3". When it returns
        ' False, the method stops before any record is written. Every PrintLine below writes to
        ' file number 3, so that file must be open once this call returns True.
        If Not frmAnnualReturn2.OpenSaveDialog(strDeductorName, "24" & strQuarter) Then
            Exit Sub
        End If
        ' Each quarter sets intFileSqNo to its number and sets the quarter bounds as dd/MM/yyyy
        ' strings. Q1 to Q3 take the year from the first four characters of the combo and Q4 from
        ' the last four. So "2014-2015" gives Q3 as "01/10/2014" to "31/12/2014" and Q4 as
        ' "01/01/2015" to "31/03/2015".
        Select Case strQuarter
            Case "Q1"
                intFileSqNo = 1
                strQuarterStartedDate = "01/04/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                strQuarterEndedDate = "30/06/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            Case "Q2"
                intFileSqNo = 2
                strQuarterStartedDate = "01/07/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                strQuarterEndedDate = "30/09/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            Case "Q3"
                intFileSqNo = 3
                strQuarterStartedDate = "01/10/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                strQuarterEndedDate = "31/12/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            Case "Q4"
                intFileSqNo = 4
                strQuarterStartedDate = "01/01/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                strQuarterEndedDate = "31/03/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
        End Select
        '************Record type 1 

        lnLineNumber = 1
        ' FH line: the line number, the fixed literals shown, today's date as eight digits in
        ' ddMMyyyy order, the quarter number as the sequence, the deductor TAN as typed, a fixed
        ' "1", and the assembly's product name followed by empty trailing fields. Every field ends
        ' with a caret, so an empty field is just two carets in a row.
        strWriteline = lnLineNumber & "^"
        strWriteline = strWriteline & "FH^SL1^R^"
        strWriteline = strWriteline & Format(Today, "ddMMyyyy") & "^"
        strWriteline = strWriteline & Val(intFileSqNo) & "^D^"
        strWriteline = strWriteline & frmOrganisationIndex.txtTAN.Text & "^"
        strWriteline = strWriteline & "1^"
        strWriteline = strWriteline & Application.ProductName & "^^^^^^^^"

        ' PrintLine writes the text followed by a line break. strWriteline is reset to Nothing so
        ' the next record starts from an empty string.
        PrintLine(3, strWriteline)
        strWriteline = Nothing


        'Record Type 2
        lnLineNumber = lnLineNumber + 1
        ' BH line: batch number 1, the challan count, the form tag "24Q", then empty fields.
        ' lnChallanCount is not computed in this method; it is written as it stands when the
        ' method runs.
        strWriteline = lnLineNumber & "^"
        strWriteline = strWriteline & "BH^1^"
        strWriteline = strWriteline & lnChallanCount & "^"
        strWriteline = strWriteline & "24Q^"
        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"


        ' For a regular statement (chkRegular ticked), this field holds the previous PRN from
        ' txtPRNPrevious. The same check box decides the Y or N written near the end of this line.
        If chkRegular.Checked = True Then
            strWriteline = strWriteline & txtPRNPrevious.Text & "^"
        Else
            strWriteline = strWriteline & "^"
        End If


        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"
        ' TAN and PAN are upper-cased here, unlike the TAN in the FH line.
        strWriteline = strWriteline & UCase(frmOrganisationIndex.txtTAN.Text) & "^^"
        strWriteline = strWriteline & UCase(frmOrganisationIndex.txtPAN.Text) & "^"
        ' Year fields from strAY: "2015-16" gives the assessment year "201516" (first four plus
        ' last two characters). It gives the financial year "201415" (the first four as a number
        ' minus one, then the third and fourth characters).
        strWriteline = strWriteline & Microsoft.VisualBasic.Left(strAY, 4) & Microsoft.VisualBasic.Right(strAY, 2) & "^"
        strWriteline = strWriteline & Val(Microsoft.VisualBasic.Left(strAY, 4)) - 1 & Mid(strAY, 3, 2) & "^"
        strWriteline = strWriteline & strQuarter & "^"

        ' The deductor name is taken from lblTANName as currently shown, followed by strBranch;
        ' neither is set in this method.
        strWriteline = strWriteline & lblTANName.Text & "^"
        strWriteline = strWriteline & strBranch & "^"

        strWriteline = strWriteline & frmOrganisationIndex.txtAddress1.Text & "^"
        strWriteline = strWriteline & frmOrganisationIndex.txtAddress2.Text & "^"
        strWriteline = strWriteline & frmOrganisationIndex.txtAddress3.Text & "^"
        strWriteline = strWriteline & frmOrganisationIndex.txtAddress4.Text & "^"

        ' The deductor's city, state code, PIN, email and phone are read directly from
        ' frmOrganisationIndex controls, so that form must hold the deductor's values when this
        ' runs. The state name is converted by TPFormMain.StateNameToCode.
        strWriteline = strWriteline & frmOrganisationIndex.cboCity.Text & "^"


        'State Code of Branch
        strWriteline = strWriteline & TPFormMain.StateNameToCode(frmOrganisationIndex.cboState.Text) & "^"
        strWriteline = strWriteline & frmOrganisationIndex.txtPIN.Text & "^"
        strWriteline = strWriteline & frmOrganisationIndex.txtEmail.Text & "^"


        strWriteline = strWriteline & frmOrganisationIndex.txtSTDCode.Text & "^"
        strWriteline = strWriteline & frmOrganisationIndex.txtPhone.Text & "^"
        strWriteline = strWriteline & "N^"

        Dim strPAOType As String
        ' A null DeductorType is passed to EncodeDeductorType as "". The letter returned in
        ' strPAOType decides, further down, which government fields are filled and which are left
        ' empty: state code, PAO code, DDO number, ministry and registration numbers.
        strPAOType = EncodeDeductorType(IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("DeductorType")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("DeductorType")))

        strWriteline = strWriteline & strPAOType & "^"

        ' Person-responsible block, in fixed order: name, designation, four address parts, city,
        ' state code, PIN, email, the PRMobileNo value held in strPRRemark, STD code and
        ' telephone, then a fixed "N".
        strWriteline = strWriteline & strPRName & "^"
        strWriteline = strWriteline & strPRDesignation & "^"
        strWriteline = strWriteline & strAddr1 & "^"
        strWriteline = strWriteline & strAddr2 & "^"
        strWriteline = strWriteline & strADDr3 & "^"
        strWriteline = strWriteline & strAddr4 & "^"
        strWriteline = strWriteline & strCity & "^"

        'State Code of PR
        strWriteline = strWriteline & TPFormMain.StateNameToCode(strState) & "^"

        strWriteline = strWriteline & strPIN & "^"
        strWriteline = strWriteline & strEmail & "^"
        strWriteline = strWriteline & strPRRemark & "^"
        strWriteline = strWriteline & strStd & "^"
        strWriteline = strWriteline & strTelephone & "^"
        strWriteline = strWriteline & "N^"


        '*****Sum of Amount Computation***

        StrSql = "Select Sum(Total) From Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And ChallanID In (" & strChallanIDCollection & ")"
        ' Sums Total over the selected challans filed under this assessment year, matching AY
        ' against the first four characters of strAY. A null sum, which means no matching rows,
        ' becomes 0 before formatting.
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows Then
            While sqlReaderTPForms.Read
                lnTotalChallanAmount = IIf(IsDBNull(sqlReaderTPForms(0)), 0, sqlReaderTPForms(0))
            End While
        End If
        sqlReaderTPForms.Close()
        lnTotSalaryofEmp = 0
        ' FormatNumber is called with two decimals, a leading digit, no parentheses and no
        ' grouping, so 12345.6 is written "12345.60" and -50 as "-50.00". Every FormatNumber call
        ' in this method uses these same arguments.
        strWriteline = strWriteline & FormatNumber(Val(lnTotalChallanAmount), 2, True, False, False) & "^^"

        '*****Total Salary of employees  {Record Type 8} {TDS on Salary}
        Select Case strQuarter
            ' Only Q4 fills the employee count and total salary fields of the BH line. The count
            ' is the number of distinct (ID, name, PAN) rows with ChallanFlag=2 and a non-zero
            ' challan in this financial year. The loop adds each one's gross total income into
            ' lnTotSalaryofEmp.
            Case "Q4"

                '*** Employee number  

                dsEmpBasicInfo.Clear()
                sqladEmpBasicInfo = Nothing
                StrSql = "Select Distinct EmployeeID,EmployeeName,EmployeePan From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY " & " And ChallanID Is Not Null And ChallanID <> 0 And ChallanFlag=2 "

                sqladEmpBasicInfo = New SqlDataAdapter(StrSql, cnTpForms)
                sqladEmpBasicInfo.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                sqladEmpBasicInfo.Fill(dsEmpBasicInfo, "EmpBasicInfo")

                If dsEmpBasicInfo.Tables(0).Rows.Count > 0 Then
                    strWriteline = strWriteline & dsEmpBasicInfo.Tables(0).Rows.Count & "^"
                Else
                    strWriteline = strWriteline & "0" & "^"
                End If

                lnGrossTotalIncome = 0
                lnTotSalaryofEmp = 0


                For j = 0 To dsEmpBasicInfo.Tables(0).Rows.Count - 1
                    lnGrossSalary = 0


                    lnGrossTotalIncome = 0

                    ' Professional tax summed over the monthly salary rows is taken as the 16(iii)
                    ' amount, and a null sum is read as 0.
                    StrSql = "Select Sum(PT) From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & dsEmpBasicInfo.Tables(0).Rows(j)(0).ToString & " And FY=@FY"
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    lnDed16iii = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar)
                    If lnDed16iii > 0 Then
                        intSec16Count = intSec16Count + 1
                    End If

                    ' Only the first computation row for the employee is read; an employee with no
                    ' row adds nothing to the total.
                    StrSql = "Select GrossSalary, ExempUs10, OtherDeduction, Dedus16iii,ReliefUs89,EntAll, Investment80CCE, LossFromHPandOtherIncome, StandardDeduction   from [Employee TDS Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & dsEmpBasicInfo.Tables(0).Rows(j)(0).ToString & " And " & " FY=@FY"

                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))

                    Dim sqlReaderSalary As SqlDataReader = sqlCmdTPForms.ExecuteReader
                    If sqlReaderSalary.Read Then
                        ' Worked example: gross 600000, ExempUs10 20000, EntAll 0, PT 2400 and
                        ' StandardDeduction 40000 give net salary 580000, deductions 42400 and
                        ' salary income 537600. LossFromHPandOtherIncome is added as stored, so a
                        ' stored -50000 gives a gross total income of 487600.
                        lnGrossSalary = Val(IIf(IsDBNull(sqlReaderSalary("GrossSalary")), 0, sqlReaderSalary("GrossSalary"))) - Val(IIf(IsDBNull(sqlReaderSalary("ExempUs10")), 0, sqlReaderSalary("ExempUs10")))

                        'Value(16ii) entered by employee

                        lnDed16ii = IIf(IsDBNull(sqlReaderSalary("EntAll")), 0, sqlReaderSalary("EntAll"))
                        If lnDed16ii > 0 Then

                            intSec16Count = intSec16Count + 1
                        End If

                        lnStandardDeduction = IIf(IsDBNull(sqlReaderSalary("StandardDeduction")), 0, sqlReaderSalary("StandardDeduction"))
                        ' As the SD record does, the computation's 16(iii) stands when no monthly PT was summed.
                        If lnDed16iii = 0 Then lnDed16iii = IIf(IsDBNull(sqlReaderSalary("Dedus16iii")), 0, sqlReaderSalary("Dedus16iii"))


                        lnTotalDeduction = Val(lnDed16ii) + Val(lnDed16iii) + lnStandardDeduction
                        lnIncomeUnderHeadSalary = Val(lnGrossSalary) - Val(lnTotalDeduction)


                        lnLoassFromHP = IIf(IsDBNull(sqlReaderSalary("LossFromHPandOtherIncome")), 0, sqlReaderSalary("LossFromHPandOtherIncome"))
                        lnGrossTotalIncome = Val(lnIncomeUnderHeadSalary) + Val(lnLoassFromHP)
                        lnTotSalaryofEmp = Val(lnTotSalaryofEmp) + Val(lnGrossTotalIncome)
                    End If
                    ' The reader is closed inside the loop so that the next command on cnTpForms
                    ' does not meet a reader that is still open.
                    sqlReaderSalary.Close()
                Next

            ' Outside Q4 the employee count is written as "0", and the salary total field below is
            ' left empty.
            Case Else
                strWriteline = strWriteline & "0" & "^"

        End Select


        If strQuarter = "Q4" Then
            strWriteline = strWriteline & FormatNumber(Val(lnTotSalaryofEmp), 2, True, False, False) & "^"
        Else
            strWriteline = strWriteline & "^"
        End If

        ' Fixed "N", then Y for a regular statement or N otherwise, then one empty field.
        strWriteline = strWriteline & "N^"

        If chkRegular.Checked = True Then
            strWriteline = strWriteline & "Y^"
        Else
            strWriteline = strWriteline & "N^"
        End If
        strWriteline = strWriteline & "^"

        'Deductor Mo Address CD Code
        If strPAOType = "S" Or strPAOType = "E" Or strPAOType = "H" Or strPAOType = "N" Then
            strWriteline = strWriteline & TPFormMain.StateNameToCode(IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRState")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PRState"))) & "^"
        Else
            strWriteline = strWriteline & "^"
        End If

        ' PAO code, DDO number and both registration numbers are filled only for types A, S, D, E,
        ' G, H, L and N. Any other type gets an empty field for each of them.
        If (strPAOType = "A" Or strPAOType = "S" Or strPAOType = "D" Or strPAOType = "E" Or strPAOType = "G" Or strPAOType = "H" Or strPAOType = "L" Or strPAOType = "N") Then
            strWriteline = strWriteline & IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PAOCode")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PAOCode")) & "^"
        Else
            strWriteline = strWriteline & "^"
        End If

        If (strPAOType = "A" Or strPAOType = "S" Or strPAOType = "D" Or strPAOType = "E" Or strPAOType = "G" Or strPAOType = "H" Or strPAOType = "L" Or strPAOType = "N") Then
            strWriteline = strWriteline & IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("DDONo")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("DDONo")) & "^"
        Else
            strWriteline = strWriteline & "^"
        End If

        ' The ministry code is written for types A, D, G, E, H, L and N, but not S. A null
        ' Ministry is passed to EncodeMinistryName as -1.
        If (strPAOType = "A" Or strPAOType = "D" Or strPAOType = "G" Or strPAOType = "E" Or strPAOType = "H" Or strPAOType = "L" Or strPAOType = "N") Then
            strWriteline = strWriteline & IIf(EncodeMinistryName(IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("Ministry")), -1, frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("Ministry"))) = "00", "^", EncodeMinistryName(IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("Ministry")), -1, frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("Ministry")))) & "^"
        Else
            strWriteline = strWriteline & "^"
        End If
        ' MinistryOtherName is written only when the encoded ministry is "99"; this test does not
        ' depend on the deductor type.
        If (EncodeMinistryName(IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("Ministry")), -1, frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("Ministry"))) = "99") Then
            strWriteline = strWriteline & IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("MinistryOtherName")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("MinistryOtherName")) & "^"
        Else
            strWriteline = strWriteline & "^"
        End If
        ' The PR PAN comes next, then the two registration numbers, then seven empty trailing
        ' fields before the BH line is written.
        strWriteline = strWriteline & strPRPAN & "^"

        If (strPAOType = "A" Or strPAOType = "S" Or strPAOType = "D" Or strPAOType = "E" Or strPAOType = "G" Or strPAOType = "H" Or strPAOType = "L" Or strPAOType = "N") Then
            strWriteline = strWriteline & IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PAORegistrationNo")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("PAORegistrationNo")) & "^"
        Else
            strWriteline = strWriteline & "^"
        End If

        If (strPAOType = "A" Or strPAOType = "S" Or strPAOType = "D" Or strPAOType = "E" Or strPAOType = "G" Or strPAOType = "H" Or strPAOType = "L" Or strPAOType = "N") Then
            strWriteline = strWriteline & IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("DDoRegistrationNo")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0).Item("DDoRegistrationNo")) & "^"
        Else
            strWriteline = strWriteline & "^"
        End If

        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"
        strWriteline = strWriteline & "^"


        PrintLine(3, strWriteline)
        strWriteline = Nothing

        '************Record type 3

        lnLineNumber = lnLineNumber + 1

        ' CD and DD section: one CD line per selected challan of this assessment year, each
        ' followed by one DD line per quarterly employee row linked to it. The line counter keeps
        ' running across all these records.
        sqlAdChallan = Nothing

        ' dsChallanDetails is cleared before filling. Challans are chosen by the same ID list and
        ' by the first four characters of strAY, as in the total computed for the BH line.
        dsChallanDetails.Clear()


        'Capture ChallanDetails from Challan Table
        StrSql = "Select * From Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And ChallanID in (" & strChallanIDCollection & ")"

        sqlAdChallan = New SqlDataAdapter(StrSql, cnTpForms)
        sqlAdChallan.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))
        sqlAdChallan.Fill(dsChallanDetails, "ChallanDetails")
        StrSql = Nothing

        For i = 0 To dsChallanDetails.Tables("ChallanDetails").Rows.Count - 1
            strWriteline = lnLineNumber & "^"
            ' i + 1 is the challan's serial in the statement. The DD lines for this challan repeat
            ' that serial, which ties them to their CD line.
            strWriteline = strWriteline & "CD^" & "1^" & i + 1 & "^" 'Sr No. of Challan Details
            ' Counts the employee rows for this challan in this financial year and quarter. The DD
            ' query below uses the same filters plus an ORDER BY, so this count matches the number
            ' of DD lines that follow.
            StrSql = "Select Count(*) From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & "FinancialYear=@FY And Quarter=@Quarter ANd ChallanID=" & dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChallanID").ToString

            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ' If(strQuarter, "") sends "" when strQuarter is Nothing; a parameter whose value is
            ' Nothing would be reported by SqlClient as not supplied.
            sqlCmdTPForms.Parameters.AddWithValue("@Quarter", If(strQuarter, ""))

            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read
                    lnEmployeeCountForChallan = IIf(IsDBNull(sqlReaderTPForms(0)), 0, sqlReaderTPForms(0))
                End While
            End If
            sqlReaderTPForms.Close()

            strWriteline = strWriteline & lnEmployeeCountForChallan & "^"  'No. Of Employees

            ' A challan with a positive Total is written with "N" here and gets its own payment
            ' date further on. A zero or negative Total is written with "Y" and gets the quarter's
            ' end date through ConvertDate, for example "31/12/2014" for Q3 of "2014-2015".
            If Val(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Total")) > 0 Then
                strWriteline = strWriteline & "N" & "^"   'TDS Deposited
            Else
                strWriteline = strWriteline & "Y" & "^"   'TDS Deposited
            End If


            strWriteline = strWriteline & "^"
            strWriteline = strWriteline & "^"
            strWriteline = strWriteline & "^"
            strWriteline = strWriteline & "^"
            strWriteline = strWriteline & "^"

            ' Challan serial, transfer voucher number and BSR code come from the challan row, with
            ' DBNull read as "". Each is followed by an empty field.
            strWriteline = strWriteline & IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChallanSrNo")), "", dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChallanSrNo")) & "^^"

            strWriteline = strWriteline & IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("TransferVoucherNo")), "", dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("TransferVoucherNo")) & "^^"


            strWriteline = strWriteline & IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("BSRCode")), "", dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("BSRCode")) & "^^"

            If Val(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Total")) > 0 Then
                ' A positive Total with a null DateOfPayment leaves the date field empty.
                If Not IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("DateOfPayment")) Then
                    strWriteline = strWriteline & ConvertDate(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("DateOfPayment")) & "^"
                Else
                    strWriteline = strWriteline & "^"
                End If
            Else
                strWriteline = strWriteline & ConvertDate(strQuarterEndedDate) & "^"
            End If

            strWriteline = strWriteline & "^^"

            strWriteline = strWriteline & dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("SectionCode") & "^"

            '''  For Amount to be deposited to the Credit of the Central Government in respect of ..
            strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("IncomeTax")), 0, dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("IncomeTax"))), 2, True, False, False) & "^"  'income tax
            ' Along with the income tax field just before them, these are the challan row's own
            ' surcharge, education cess, interest, other and total amounts. Nulls are read as 0,
            ' and the total is followed by an extra empty field.
            strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Surcharge")), 0, dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Surcharge"))), 2, True, False, False) & "^" 'surcharge
            strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("EducationCess")), 0, dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("EducationCess"))), 2, True, False, False) & "^" 'Education cess
            strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Interest")), 0, dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Interest"))), 2, True, False, False) & "^" 'Interest
            strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Other")), 0, dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Other"))), 2, True, False, False) & "^" 'Other 
            strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Total")), 0, dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Total"))), 2, True, False, False) & "^^" 'Total

            'Capture Employee  TDS, Surcharge ,EC, from Employee Quarterly TDS Details

            StrSql = "Select Sum(TotalTDS) As TDSDeposited,Sum(TotalTDS) AS TDSDeducted , Sum(TDS) AS TDSTotal,Sum(Surcharge) As TotalSurcharge,Sum(EducationCess) AS TotalEC From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY And " & "Quarter=@Quarter And ChallanID=" & dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChallanID").ToString
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read
                    Dim lnTotalTDS As Double = IIf(IsDBNull(sqlReaderTPForms("TDSTotal")), 0, sqlReaderTPForms("TDSTotal"))
                    lnTotalTDS = lnTotalTDS + IIf(IsDBNull(sqlReaderTPForms("TotalSurcharge")), 0, sqlReaderTPForms("TotalSurcharge"))
                    lnTotalTDS = lnTotalTDS + IIf(IsDBNull(sqlReaderTPForms("TotalEC")), 0, sqlReaderTPForms("TotalEC"))
                    strWriteline = strWriteline & FormatNumber(Math.Round(lnTotalTDS, 2), 2, True, False, False) & "^"
                    strWriteline = strWriteline & FormatNumber((Math.Round(IIf(IsDBNull(sqlReaderTPForms("TDSTotal")), 0, sqlReaderTPForms("TDSTotal")), 2)), 2, True, False, False) & "^"
                    strWriteline = strWriteline & FormatNumber((Math.Round(IIf(IsDBNull(sqlReaderTPForms("TotalSurcharge")), 0, sqlReaderTPForms("TotalSurcharge")), 2)), 2, True, False, False) & "^"
                    strWriteline = strWriteline & FormatNumber((Math.Round(IIf(IsDBNull(sqlReaderTPForms("TotalEC")), 0, sqlReaderTPForms("TotalEC")), 2)), 2, True, False, False) & "^"
                    strWriteline = strWriteline & FormatNumber(Math.Round(lnTotalTDS, 2), 2, True, False, False) & "^"
                End While
            End If
            sqlReaderTPForms.Close()

            ' Interest and Other are repeated from the challan row after the employee sums.
            strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Interest")), 0, dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Interest"))), 2, True, False, False) & "^"
            strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Other")), 0, dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("Other"))), 2, True, False, False) & "^"

            ''Cheque Number BSR Code Date of Tranfer Vouhcher Provisional Receipt No be updated . When Deposit By is Transfer Voucher .
            If dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChqNo").ToString = "" And dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChallanSrNo").ToString = "" Then
                strWriteline = strWriteline & "0" & "^"
            Else
                strWriteline = strWriteline & IIf(IsDBNull(dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChqNo")), "", dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChqNo")) & "^"
            End If

            If dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChqNo").ToString = "" And dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChallanSrNo").ToString = "" Then
                strWriteline = strWriteline & "Y" & "^^"
            Else
                strWriteline = strWriteline & "N" & "^^"
            End If

            ' TPFormMain.strFinancialYear is compared as text, which orders years correctly only
            ' while every value has the same "YYYY-YYYY" shape. From "2012-2013" on, this field is
            ' "0.00"; for "2010-2011" and "2011-2012" it is empty, and earlier years also get an
            ' empty field. One more empty field follows in every case.
            If TPFormMain.strFinancialYear >= "2010-2011" Then
                If TPFormMain.strFinancialYear >= "2012-2013" Then
                    strWriteline = strWriteline & "0.00" & "^"
                Else
                    strWriteline = strWriteline & "" & "^"
                End If
                If TPFormMain.strFY >= "2013-2014" Then
                    strWriteline = strWriteline & "^" 'TRF Flag
                Else
                    strWriteline = strWriteline & "^" 'TRF Flag
                End If
            Else
                strWriteline = strWriteline & "^"
                strWriteline = strWriteline & "^" 'TRF Flag
            End If

            PrintLine(3, strWriteline)
            strWriteline = Nothing
            '****************end of record No 3
            lnLineNumber = lnLineNumber + 1


            '**Starting Record employee details for each challan

            sqlADEmployeeDetail = Nothing
            ' dsEmployeeDetail is cleared before each challan, so the "EMPTDSDetails" table holds
            ' only that challan's rows. lnEmpSrNo is reset to 1 for each challan.
            dsEmployeeDetail.Clear()

            StrSql = "Select * From [Employee Quarterly TDS Details] " & "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY And Quarter=@Quarter And ChallanID=" & dsChallanDetails.Tables("ChallanDetails").Rows(i).Item("ChallanID").ToString & " Order By EmployeeID"
            sqlADEmployeeDetail = New SqlDataAdapter(StrSql, cnTpForms)
            sqlADEmployeeDetail.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlADEmployeeDetail.SelectCommand.Parameters.AddWithValue("@Quarter", If(strQuarter, ""))

            sqlADEmployeeDetail.Fill(dsEmployeeDetail, "EMPTDSDetails")
            lnEmpSrNo = 1

            For j = 0 To dsEmployeeDetail.Tables("EMPTDSDetails").Rows.Count - 1
                strWriteline = lnLineNumber & "^"
                strWriteline = strWriteline & "DD^1^"
                ' Each DD line carries the challan serial i + 1 and its own serial j + 1 within
                ' that challan, and the second number restarts for each challan. The second
                ' employee row of the third challan is written as 3 and 2.
                strWriteline = strWriteline & (i + 1) & "^"
                strWriteline = strWriteline & j + 1 & "^"


                strWriteline = strWriteline & "O^"
                lnEmpID = dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EmployeeID")

                ' Linear search of lnEmpIDCollection for this EmployeeID. When the ID is found,
                ' its serial is used. When it is not found, lnEmpSrNo keeps the value from the row
                ' before, or 1 on a challan's first row.
                For intRow = 0 To lnEmpIDCollection.Length - 1
                    If lnEmpID = lnEmpIDCollection(intRow).lnEmployeeID Then
                        lnEmpSrNo = lnEmpIDCollection(intRow).lnSRNo
                        Exit For
                    End If
                Next


                strWriteline = strWriteline & lnEmpSrNo & "^^^"

                ' The PAN is written as stored; the placeholder-PAN check further down works on a
                ' trimmed, upper-cased copy.
                strWriteline = strWriteline & IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EmployeePan")), "", dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EmployeePan")) & "^^"

                strWriteline = strWriteline & "^"
                strWriteline = strWriteline & IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EmployeeName")), "", dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EmployeeName")) & "^"

                'Calculate Section
                strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("TDS")), 0, dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("TDS"))), 2, True, False, False) & "^" 'Income Tax
                ' Per-row total of TDS, surcharge and education cess, rounded to two places. It is
                ' written twice: as total TDS and as TDS deducted.
                Dim lnTotalEmptDSDetailsTDS As Double = IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("TDS")), 0, dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("TDS"))
                strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("Surcharge")), 0, dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("Surcharge"))), 2, True, False, False) & "^" 'surcharge
                lnTotalEmptDSDetailsTDS = lnTotalEmptDSDetailsTDS + IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("Surcharge")), 0, dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("Surcharge"))
                strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EducationCess")), 0, dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EducationCess"))), 2, True, False, False) & "^" 'Education cess
                lnTotalEmptDSDetailsTDS = lnTotalEmptDSDetailsTDS + IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EducationCess")), 0, dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EducationCess"))
                strWriteline = strWriteline & FormatNumber(Val(Math.Round(lnTotalEmptDSDetailsTDS, 2)), 2, True, False, False) & "^^" 'TotalTDS
                strWriteline = strWriteline & FormatNumber(Val(Math.Round(lnTotalEmptDSDetailsTDS, 2)), 2, True, False, False) & "^^^" 'TDS Deducted

                StrSql = "Select SalaryPayable From [Monthly Salary Details] Where EmployeeID=" & dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EmployeeID").ToString & " And FY=@FY And SalMonth=@SalMonth"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("MonthName"))
                lnTaxableAmount = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar)

                strWriteline = strWriteline & FormatNumber(Val(IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("AmountPaid")), 0, dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("AmountPaid"))), 2, True, False, False) & "^" 'amount Paid / credited
                ' A row with no payment date gets two empty fields and no deduction date. With a
                ' payment date, reason "A" or "B" leaves the deduction date empty, and any other
                ' reason writes DeductionDate through ConvertDate.
                If Not IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("DateofPayment")) Then
                    strWriteline = strWriteline & ConvertDate(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("DateofPayment")) & "^"  'Date of payment/credit
                    ' This test reads the row's own ReasonForNonDeduction, the one written below.
                    strReasonForNonDeduction = dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("ReasonForNonDeduction").ToString
                    If strReasonForNonDeduction = "A" Or strReasonForNonDeduction = "B" Then
                        strWriteline = strWriteline & "^"
                    Else
                        strWriteline = strWriteline & ConvertDate(IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("DeductionDate")), "", dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("DeductionDate"))) & "^"
                    End If
                Else
                    strWriteline = strWriteline & "^^"
                End If

                ' The deposit date is written only when DeductionDate is present. Four empty
                ' fields follow it in either case.
                If Not IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("DeductionDate")) Then
                    strWriteline = strWriteline & ConvertDate(IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("DepositDate")), "", dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("DepositDate"))) & "^^^^^"  'Income tax deposited in Govt
                Else
                    strWriteline = strWriteline & "^^^^^"
                End If
                'Reason for non deduction

                Dim strpan As String = UCase(Trim(IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EmployeePan")), "", dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("EmployeePan"))))
                ' The comparison uses the trimmed, upper-cased PAN, so " panapplied " also
                ' matches. Any of the three placeholder values forces reason "C", whatever
                ' ReasonForNonDeduction holds; otherwise the stored reason is written, or "" when
                ' it is null.
                If strpan = "PANAPPLIED" OrElse strpan = "PANNOTAVBL" OrElse strpan = "PANINVALID" Then
                    strWriteline = strWriteline & "C" & "^^^"   'Certificate No. or Grounds of Lower Rate of Tax Deduction or Non-Deduction
                Else
                    strWriteline = strWriteline & IIf(IsDBNull(dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("ReasonForNonDeduction")), "", dsEmployeeDetail.Tables("EMPTDSDetails").Rows(j).Item("ReasonForNonDeduction")) & "^^^"    'Certificate No. or Grounds of Lower Rate of Tax Deduction or Non-Deduction
                End If
                ' Six empty trailing fields close the DD line before it is written and the counter
                ' moves on.
                strWriteline = strWriteline & "^"
                strWriteline = strWriteline & "^"
                strWriteline = strWriteline & "^"
                strWriteline = strWriteline & "^"
                strWriteline = strWriteline & "^"
                strWriteline = strWriteline & "^"

                PrintLine(3, strWriteline)
                strWriteline = Nothing

                '*******End of  Record type 4

                lnLineNumber = lnLineNumber + 1

            Next
        Next


        '************Record type 8


        If strQuarter = "Q4" Then
            ' Q4 only: walks lnEmpIDCollection in index order, so SD records follow serial order,
            ' first batch then second. An entry gets an SD record only when it has quarterly rows
            ' with ChallanFlag=2 in this financial year. Entries without such rows are skipped
            ' without touching the line counter.
            For j = 0 To lnEmpIDCollection.Length - 1

                dsEmpBasicInfo.Clear()
                sqladEmpBasicInfo = Nothing
                StrSql = "Select Distinct EmployeeID,EmployeeName,EmployeePan From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY " & " And ChallanFlag=2 And EmployeeID =" & lnEmpIDCollection(j).lnEmployeeID & "  Order By EmployeeID"
                sqladEmpBasicInfo = New SqlDataAdapter(StrSql, cnTpForms)
                sqladEmpBasicInfo.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))

                sqladEmpBasicInfo.Fill(dsEmpBasicInfo, "EmpBasicInfo")

                ' Every per-employee amount and counter is zeroed, so nothing carries over from
                ' the previous employee or from the BH pass, which used the same variables.
                ' intSec16Count in particular restarts at 0 here.
                If dsEmpBasicInfo.Tables(0).Rows.Count > 0 Then

                    lnGrossSalary = 0
                    lnDed16ii = 0
                    lnDed16iii = 0
                    lnTotalDeduction = 0
                    lnIncomeUnderHeadSalary = 0
                    lnInvestmentof80CCE = 0
                    lnOtherDeduction = 0
                    lnShortFall = 0
                    lnSurcharge = 0
                    lnDeductionTotal = 0  ' Also for Total Deduction under Chapter VI-A
                    lnTotalTaxableAmount = 0
                    lnTaxOnTotalIncome = 0
                    lnAgrrTDS = 0 ' to be populated from daywise tds table for the employee for financial year
                    lnRelief89 = 0
                    intSec16Count = 0  ' Used to find the count of 16ia,ii,iii
                    lnStandardDeduction = 0

                    ' SD line: the employee's serial from the array, a fixed "A", then the PAN
                    ' from column 2 and the name from column 1 of the first EmpBasicInfo row. The
                    ' category letter worked out below comes next.
                    strWriteline = lnLineNumber & "^"
                    strWriteline = strWriteline & "SD^1^"
                    lnEmpSrNo = lnEmpIDCollection(j).lnSRNo

                    strWriteline = strWriteline & lnEmpSrNo & "^A^^"
                    strWriteline = strWriteline & IIf(IsDBNull(dsEmpBasicInfo.Tables(0).Rows(0)(2)), "", dsEmpBasicInfo.Tables(0).Rows(0)(2)) & "^^"
                    strWriteline = strWriteline & IIf(IsDBNull(dsEmpBasicInfo.Tables(0).Rows(0)(1)), "", dsEmpBasicInfo.Tables(0).Rows(0)(1)) & "^"
                    Dim strDOB As String = ""
                    Dim strSex As String = ""

                    ' Sex and DOB come from EmployeeInfo keyed by intDeductorId, not by the
                    ' assessee number used elsewhere. If several rows match, the last one read
                    ' wins; if none match, both stay "".
                    StrSql = "Select Sex,DOB,FirstName From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And EmployeeId=" & dsEmpBasicInfo.Tables(0).Rows(0)(0).ToString & ""

                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
                    If sqlReaderTPForms.HasRows Then

                        While sqlReaderTPForms.Read()

                            strDOB = IIf(IsDBNull(sqlReaderTPForms(1)), "", sqlReaderTPForms(1))
                            strSex = IIf(IsDBNull(sqlReaderTPForms(0)), "", sqlReaderTPForms(0))


                        End While
                    End If
                    sqlReaderTPForms.Close()


                    dtAYBeginDate = DateValue("01/04/" & Microsoft.VisualBasic.Left(strAY, 4))

                    ' The blank pattern, the empty string and a value that is no date all mean no
                    ' birth date, and the category then comes from Sex alone.
                    If strDOB <> "  /  /    " And strDOB <> "" Then

                        If IsDate(strDOB) Then
                            dtDOB = CDate(strDOB)

                            ' The senior-citizen test compares the date of birth with the start of
                            ' the assessment year. "S" takes precedence over Sex, so a senior
                            ' woman is written as "S", not "W".
                            If TPFormMain.CheckSeniorCitizen(DateValue(Format(dtDOB, "dd/MM/yyyy")), DateValue(CStr(dtAYBeginDate)), False) = True Then


                                strWriteline = strWriteline & "S^"    'sex  S-Senior Citizen G-Male W-Female

                            Else
                                ' Only a Sex value equal to "Female" gives "W"; every other value,
                                ' "" included, gives "G".
                                strWriteline = strWriteline & IIf(strSex = "Female", "W", "G") & "^"    'sex  S-Senior Citizen G-Male W-Female
                            End If
                        Else
                            strWriteline = strWriteline & IIf(strSex = "Female", "W", "G") & "^"    'sex  S-Senior Citizen G-Male W-Female
                        End If
                    Else
                        strWriteline = strWriteline & IIf(strSex = "Female", "W", "G") & "^"    'sex  S-Senior Citizen G-Male W-Female
                    End If

                    '***Get From and To for the Employee
                    sqlADSalPeriod = Nothing
                    dsESalpaeriod.Clear()


                    ' With no salary month saved, the period is the whole year, April to March.
                    StrSql = "Select Distinct MonthID From [Monthly Salary Details] Where EmployeeID=" & dsEmpBasicInfo.Tables(0).Rows(0)(0).ToString & " And FY=@FY And MonthID Is Not Null Order By MonthID ASC"

                    sqlADSalPeriod = New SqlDataAdapter(StrSql, cnTpForms)
                    sqlADSalPeriod.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    sqlADSalPeriod.Fill(dsESalpaeriod, "Salaryperiod")

                    ' Takes the MonthID of the first and last distinct salary months, so months 4
                    ' to 9 give from 4 and to 9. FindSalaryPeriodFrom and FindSalaryPeriodTo turn
                    ' these IDs into the period strings.
                    Dim intFromMonth As Integer = If(dsESalpaeriod.Tables(0).Rows.Count > 0, dsESalpaeriod.Tables(0).Rows(0).Item("MonthID"), 0)
                    Dim intToMonth As Integer = If(dsESalpaeriod.Tables(0).Rows.Count > 0, dsESalpaeriod.Tables(0).Rows(dsESalpaeriod.Tables(0).Rows.Count - 1).Item("MonthID"), 11)

                    strFromSalaryPeriod = FindSalaryPeriodFrom(intFromMonth)

                    ' intEndingMonth is class-level state that this method does not set. When it
                    ' is 12, the end is fixed at "3103" plus the combo's last four characters,
                    ' giving "31032015" for "2014-2015".
                    If intEndingMonth = 12 Then
                        strToSalaryPeriod = "3103" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    Else
                        strToSalaryPeriod = FindSalaryPeriodTo(intToMonth)
                    End If

                    strWriteline = strWriteline & strFromSalaryPeriod & "^"
                    strWriteline = strWriteline & strToSalaryPeriod & "^"


                    ' These locals are Long, so each computation value read into them becomes a
                    ' whole number. VB rounds half to even, so a stored 1234.5 becomes 1234, and
                    ' every SD amount below is built from these whole numbers.
                    Dim lnEmpGrossSalary As Long = 0
                    Dim lnEmpExemptions As Long = 0
                    Dim lnEmpOtherDeduction As Long = 0
                    Dim lnEmpDed16iii As Long = 0
                    Dim lnEmpRelief89 As Long = 0
                    Dim lnEmpDed16ii As Long = 0
                    Dim lnEmpLossFromHP As Long = 0
                    Dim lnEmp80CCE As Long = 0
                    Dim lnEmpStandardDeduction As Long = 0
                    StrSql = "Select GrossSalary, ExempUs10, OtherDeduction, Dedus16iii,ReliefUs89,EntAll, Investment80CCE, LossFromHPandOtherIncome, StandardDeduction   from [Employee TDS Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & dsEmpBasicInfo.Tables(0).Rows(0)(0).ToString & " And " & " FY=@FY"

                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))

                    Dim sqlReaderEmpComputation As SqlDataReader = sqlCmdTPForms.ExecuteReader
                    If sqlReaderEmpComputation.Read Then
                        lnEmpGrossSalary = IIf(IsDBNull(sqlReaderEmpComputation("GrossSalary")), 0, sqlReaderEmpComputation("GrossSalary"))
                        lnEmpExemptions = IIf(IsDBNull(sqlReaderEmpComputation("ExempUs10")), 0, sqlReaderEmpComputation("ExempUs10"))
                        lnEmpOtherDeduction = IIf(IsDBNull(sqlReaderEmpComputation("OtherDeduction")), 0, sqlReaderEmpComputation("OtherDeduction"))
                        lnEmpDed16iii = IIf(IsDBNull(sqlReaderEmpComputation("Dedus16iii")), 0, sqlReaderEmpComputation("Dedus16iii"))
                        lnEmpRelief89 = IIf(IsDBNull(sqlReaderEmpComputation("ReliefUs89")), 0, sqlReaderEmpComputation("ReliefUs89"))
                        lnEmpDed16ii = IIf(IsDBNull(sqlReaderEmpComputation("EntAll")), 0, sqlReaderEmpComputation("EntAll"))

                        lnEmpStandardDeduction = IIf(IsDBNull(sqlReaderEmpComputation("StandardDeduction")), 0, sqlReaderEmpComputation("StandardDeduction"))


                        lnEmpLossFromHP = IIf(IsDBNull(sqlReaderEmpComputation("LossFromHPandOtherIncome")), 0, sqlReaderEmpComputation("LossFromHPandOtherIncome"))
                        lnEmp80CCE = IIf(IsDBNull(sqlReaderEmpComputation("Investment80CCE")), 0, sqlReaderEmpComputation("Investment80CCE"))

                    End If

                    sqlReaderEmpComputation.Close()


                    ' Net salary is GrossSalary minus ExempUs10, followed by an empty field.
                    strWriteline = strWriteline & FormatNumber(Val(lnEmpGrossSalary - lnEmpExemptions), 2, True, False, False) & "^^" 'Net Salary
                    ' intSec16Count counts the non-zero items among EntAll (16(ii)),
                    ' StandardDeduction (16(ia)) and the 16(iii) figure. It therefore equals the
                    ' number of S16 lines written for this employee.
                    If lnEmpDed16ii > 0 Then
                        intSec16Count = intSec16Count + 1

                    End If
                    If lnEmpStandardDeduction > 0 Then  '16ia
                        intSec16Count = intSec16Count + 1

                    End If

                    ' Professional tax summed over the monthly rows replaces the computation's
                    ' Dedus16iii whenever the sum is above zero. A zero or null sum keeps
                    ' Dedus16iii.
                    StrSql = "Select Sum(PT) From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & dsEmpBasicInfo.Tables(0).Rows(0)(0).ToString & " And " & " FY=@FY"
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    lnDed16iii = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar)
                    sqlReaderTPForms.Close()

                    If lnDed16iii > 0 Then
                        lnEmpDed16iii = lnDed16iii


                    End If


                    If lnEmpDed16iii > 0 Then  '16iii
                        intSec16Count = intSec16Count + 1

                    End If

                    '16count
                    strWriteline = strWriteline & intSec16Count & "^"


                    'Duduction for Income
                    lnTotalDeduction = Val(lnEmpDed16ii) + Val(lnEmpDed16iii) + lnEmpStandardDeduction
                    ' The total deduction here is the sum of the S16 records below: 16(ii), 16(iii)
                    ' and the 16(ia) standard deduction.
                    strWriteline = strWriteline & FormatNumber(Val(lnTotalDeduction), 2, True, False, False) & "^"  'Total Deduction 

                    ' Income under the head salary is net salary minus lnTotalDeduction. Adding
                    ' LossFromHPandOtherIncome as stored gives the gross total income.
                    lnIncomeUnderHeadSalary = Val(lnEmpGrossSalary - lnEmpExemptions) - Val(lnTotalDeduction)
                    strWriteline = strWriteline & FormatNumber(Val(lnIncomeUnderHeadSalary), 2, True, False, False) & "^"  'Income/loss under head Salary

                    strWriteline = strWriteline & FormatNumber(Val(lnEmpLossFromHP), 2, True, False, False) & "^"  'Loss from House Property
                    lnGrossTotalIncome = Val(lnIncomeUnderHeadSalary) + Val(lnEmpLossFromHP)
                    strWriteline = strWriteline & FormatNumber(Val(lnGrossTotalIncome), 2, True, False, False) & "^"
                    strWriteline = strWriteline & "^"


                    ' The Chapter VI-A total adds Investment80CCE and OtherDeduction as read.
                    ' Taxable income is gross total income minus this total.
                    lnDeductionTotal = Val(lnEmp80CCE) + Val(lnEmpOtherDeduction)

                    ' intChapVIACount must equal the number of C6A lines written later. That is
                    ' one for 80CCE; one more for combo years before "2013-2014" when 80CCE
                    ' exceeds 100000, for the split line; and one for other deductions.
                    intChapVIACount = 0
                    If lnEmp80CCE > 0 Then
                        intChapVIACount = intChapVIACount + 1

                        If cboFinancialYear.Text < "2013-2014" AndAlso lnEmp80CCE > 100000 Then
                            intChapVIACount = intChapVIACount + 1
                        End If
                    End If

                    If lnEmpOtherDeduction > 0 Then
                        intChapVIACount = intChapVIACount + 1

                    End If

                    strWriteline = strWriteline & intChapVIACount & "^"  'no of entries under chapter VI A

                    strWriteline = strWriteline & FormatNumber(Val(lnDeductionTotal), 2, True, False, False) & "^"
                    lnTotalTaxableAmount = Val(lnGrossTotalIncome) - Val(lnDeductionTotal)
                    strWriteline = strWriteline & FormatNumber(Val(lnTotalTaxableAmount), 2, True, False, False) & "^"

                    '*** Taking from the backend .

                    StrSql = "Select * From [Employee TDS Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & dsEmpBasicInfo.Tables(0).Rows(0)(0).ToString & " And FY=@FY"
                    ' Reads every computation row for the employee, and the last one read decides
                    ' the tax. YtoDTDSType 0 takes EstimatedTDSValue, any other value takes
                    ' YtoDTDSValue, and nulls give 0.
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    If sqlReaderTPForms.HasRows Then
                        While sqlReaderTPForms.Read
                            Select Case sqlReaderTPForms("YtoDTDSType")
                                Case 0
                                    lnTaxOnTotalIncome = IIf(IsDBNull(sqlReaderTPForms("EstimatedTDSValue")), 0, sqlReaderTPForms("EstimatedTDSValue"))
                                Case 1
                                    lnTaxOnTotalIncome = IIf(IsDBNull(sqlReaderTPForms("YtoDTDSValue")), 0, sqlReaderTPForms("YtoDTDSValue"))
                                Case Else
                                    lnTaxOnTotalIncome = IIf(IsDBNull(sqlReaderTPForms("YtoDTDSValue")), 0, sqlReaderTPForms("YtoDTDSValue"))
                            End Select


                        End While


                    End If

                    sqlReaderTPForms.Close()
                    ' The tax is split into tax * 100 / 103 and the remainder, which is written as
                    ' the education cess; surcharge is fixed at 0. A tax of 10300 gives fields
                    ' 10000.00, 0.00 and 300.00. With relief 500, net tax payable is 10300 - 500 =
                    ' 9800.
                    strWriteline = strWriteline & FormatNumber(Val((lnTaxOnTotalIncome / 103) * 100), 2, True, False, False) & "^"
                    lnSurcharge = 0
                    strWriteline = strWriteline & FormatNumber(Val(lnSurcharge), 2, True, False, False) & "^"  'Surcharge
                    lnEducationCess = lnTaxOnTotalIncome - Val((lnTaxOnTotalIncome / 103) * 100)
                    strWriteline = strWriteline & FormatNumber(Val(lnEducationCess), 2, True, False, False) & "^"  'Education Cess

                    strWriteline = strWriteline & FormatNumber(Val(lnEmpRelief89), 2, True, False, False) & "^"
                    lnNetTaxPayable = Val((lnTaxOnTotalIncome / 103) * 100) + Val(lnSurcharge) + Val(lnEducationCess) - Val(lnEmpRelief89) 'Net Tax Payable

                    strWriteline = strWriteline & FormatNumber(Val(lnNetTaxPayable), 2, True, False, False) & "^"  'Net Tax Payable

                    ' Aggregate TDS is the employee's TotalTDS over all four quarters of the year
                    ' with ChallanFlag=2 and a non-zero challan, not only over the challans
                    ' selected for this statement.
                    StrSql = "Select Sum(TotalTDS) From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & dsEmpBasicInfo.Tables(0).Rows(0)(0).ToString & " And FinancialYear=@FY And Quarter In ('Q1','Q2','Q3','Q4') And ChallanID Is Not Null And ChallanID <> 0 And ChallanFlag=2"
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
                    If sqlReaderTPForms.HasRows Then
                        While sqlReaderTPForms.Read
                            lnAgrrTDS = IIf(IsDBNull(sqlReaderTPForms(0)), 0, sqlReaderTPForms(0))
                        End While
                    End If
                    sqlReaderTPForms.Close()

                    strWriteline = strWriteline & FormatNumber(Val(lnAgrrTDS), 2, True, False, False) & "^"  'Aggr TDS
                    ' Shortfall is net tax payable minus aggregate TDS and can be negative: 9800
                    ' payable against 10000 deducted writes -200.00.
                    lnShortFall = Val(lnNetTaxPayable) - Val(lnAgrrTDS)
                    strWriteline = strWriteline & FormatNumber(Val(lnShortFall), 2, True, False, False) & "^^^^"  'shortfall
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    ' The rest of the SD line is fixed: empty fields with "N", "0", "N", "0" and
                    ' "N" at set places. Each field's position depends on the number of carets
                    ' before it, so the count of carets here must stay as it is.
                    strWriteline = strWriteline & "N" & "^"
                    strWriteline = strWriteline & "0" & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "N" & "^"
                    strWriteline = strWriteline & "0" & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "N" & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"
                    strWriteline = strWriteline & "^"

                    PrintLine(3, strWriteline)
                    strWriteline = Nothing

                    lnLineNumber = lnLineNumber + 1

                    ' S16 and C6A serials restart at 1 for each employee and are numbered in the
                    ' order the lines are written.
                    intS16RecNo = 0
                    intChapterVIARecordNo = 0
                    '********************Record Type 16 works on Sec 16 Computation and that too is applicable for Q4 Only********************'

                    If intSec16Count > 0 Then

                        ' S16 lines are written in the order 16(ii), 16(iii), 16(ia), and zero
                        ' items are skipped. With EntAll 0, 16(iii) 2400 and standard deduction
                        ' 50000, two lines follow: serial 1 for 16(iii) with 2400.00 and serial 2
                        ' for 16(ia) with 50000.00.
                        If lnEmpDed16ii > 0 Then '16ii
                            intS16RecNo = intS16RecNo + 1

                            strWriteline = lnLineNumber & "^"
                            strWriteline = strWriteline & "S16^" & "1^"
                            strWriteline = strWriteline & lnEmpSrNo & "^" & intS16RecNo & "^"
                            strWriteline = strWriteline & "16(ii)^"
                            strWriteline = strWriteline & FormatNumber(Val(lnEmpDed16ii), 2, True, False, False) & "^"
                            PrintLine(3, strWriteline)
                            strWriteline = Nothing

                            '*******End of  Record type 16 and 17 for employee

                            lnLineNumber = lnLineNumber + 1
                        End If

                        If lnEmpDed16iii > 0 Then '16iii
                            intS16RecNo = intS16RecNo + 1

                            strWriteline = lnLineNumber & "^"
                            strWriteline = strWriteline & "S16^" & "1^"
                            strWriteline = strWriteline & lnEmpSrNo & "^" & intS16RecNo & "^"
                            strWriteline = strWriteline & "16(iii)^"
                            strWriteline = strWriteline & FormatNumber(Val(lnEmpDed16iii), 2, True, False, False) & "^"
                            PrintLine(3, strWriteline)
                            strWriteline = Nothing

                            '*******End of  Record type 16 and 17 for  employee

                            lnLineNumber = lnLineNumber + 1
                        End If

                        If lnEmpStandardDeduction > 0 Then '16ia
                            intS16RecNo = intS16RecNo + 1

                            strWriteline = lnLineNumber & "^"
                            strWriteline = strWriteline & "S16^" & "1^"
                            strWriteline = strWriteline & lnEmpSrNo & "^" & intS16RecNo & "^"
                            strWriteline = strWriteline & "16(ia)^"
                            strWriteline = strWriteline & FormatNumber(Val(lnEmpStandardDeduction), 2, True, False, False) & "^"
                            PrintLine(3, strWriteline)
                            strWriteline = Nothing

                            '*******End of  Record type 16 and 17

                            lnLineNumber = lnLineNumber + 1
                        End If
                    End If

                    If intChapVIACount > 0 Then         '*****Record Type 18***** 
                        ' The 80CCE line is capped at 150000 for combo years from "2014-2015" on
                        ' and at 100000 before that. An 80CCE of 120000 is written whole in
                        ' "2014-2015" and as 100000.00 in "2012-2013".
                        If lnEmp80CCE > 0 Then
                            'Chapter 80 CCE
                            intChapterVIARecordNo = intChapterVIARecordNo + 1

                            strWriteline = lnLineNumber & "^"
                            strWriteline = strWriteline & "C6A^" & "1^"
                            strWriteline = strWriteline & lnEmpSrNo & "^" & intChapterVIARecordNo & "^"

                            strWriteline = strWriteline & "80CCE^"

                            If cboFinancialYear.Text >= "2014-2015" Then
                                strWriteline = strWriteline & FormatNumber(Val(IIf(lnEmp80CCE > 150000, 150000, lnEmp80CCE)), 2, True, False, False) & "^"
                            Else
                                strWriteline = strWriteline & FormatNumber(Val(IIf(lnEmp80CCE > 100000, 100000, lnEmp80CCE)), 2, True, False, False) & "^"

                            End If

                            PrintLine(3, strWriteline)
                            strWriteline = Nothing

                            '*******End of  Record Type 18  Ended*****

                            lnLineNumber = lnLineNumber + 1
                        End If

                        'for financial year less then 2013-2014
                        If cboFinancialYear.Text < "2013-2014" Then
                            ' For combo years before "2013-2014", the part of 80CCE above 100000
                            ' gets its own C6A line. It is labelled 80CCG when
                            ' TPFormMain.strFinancialYear is "2012-2013" or later and 80CCF
                            ' otherwise. So 120000 gives 100000.00 on the 80CCE line and 20000.00
                            ' here.
                            If lnEmp80CCE > 100000 Then
                                intChapterVIARecordNo = intChapterVIARecordNo + 1

                                strWriteline = lnLineNumber & "^"
                                strWriteline = strWriteline & "C6A^" & "1^"
                                strWriteline = strWriteline & lnEmpSrNo & "^" & intChapterVIARecordNo & "^"

                                ''parts of 80CCE
                                If TPFormMain.strFinancialYear >= "2012-2013" Then
                                    strWriteline = strWriteline & "80CCG^"
                                Else
                                    strWriteline = strWriteline & "80CCF^"

                                End If

                                strWriteline = strWriteline & FormatNumber(Val(lnEmp80CCE - 100000), 2, True, False, False) & "^"

                                PrintLine(3, strWriteline)
                                strWriteline = Nothing

                                '*******End of  Record Type 18  Ended*****

                                lnLineNumber = lnLineNumber + 1
                            End If
                        End If


                        ' OtherDeduction is written as one C6A line labelled OTHERS, taking the
                        ' next serial after any 80CCE lines.
                        If lnEmpOtherDeduction > 0 Then
                            'OTHERS
                            intChapterVIARecordNo = intChapterVIARecordNo + 1

                            strWriteline = lnLineNumber & "^"
                            strWriteline = strWriteline & "C6A^" & "1^"
                            strWriteline = strWriteline & lnEmpSrNo & "^" & intChapterVIARecordNo & "^"

                            'chap VIA 
                            strWriteline = strWriteline & "OTHERS^"

                            strWriteline = strWriteline & FormatNumber(Val(lnEmpOtherDeduction), 2, True, False, False) & "^"

                            PrintLine(3, strWriteline)
                            strWriteline = Nothing

                            '*******End of  Record Type 18  Ended*****

                            lnLineNumber = lnLineNumber + 1
                        End If

                    End If
                End If


            Next
        End If

        ' All records are written, and file 3 is closed here, before the validator process starts.
        FileClose(3)
        ' The validator version is chosen by TPFormMain.strFinancialYear: "6.0" from "2010-2011"
        ' on, "2.156" before that. The version picks both the jar folder and the version argument.
        If TPFormMain.strFinancialYear >= "2010-2011" Then
            strFVUVersion = "6.0"
        Else
            strFVUVersion = "2.156"
        End If

        ' The error file name is appended to strErrorDirPath as plain text, so that path must
        ' already end with a separator.
        strErrorDirPath += "error.txt"

        ' Every ".txt" in strOutFilePath is replaced with ".fvu"; a path without ".txt" is passed
        ' on unchanged.
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu")

        Dim strFVUPath As String

        Dim strArguments = ""
        ' The arguments are seven quoted values in fixed order: input file, error file, output
        ' file, "0", the version, "0", and the doubled-backslash CIN path.
        If strFVUVersion = "6.0" Then
            strFVUPath = Application.StartupPath & "\FVU Current\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"
            strArguments = """" & strInFilePath & """ " & """" & strErrorDirPath & """ " & """" & strOutFilePath & """ """ & "0" & """ """ & "6.0" & """ """ & "0" & """ """ & strCINFilePath & """ "
        ElseIf strFVUVersion = "2.156" Then
            strFVUPath = Application.StartupPath & "\FVU Previous\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"
            strArguments = """" & strInFilePath & """ " & """" & strErrorDirPath & """ " & """" & strOutFilePath & """ """ & "0" & """ """ & "2.156" & """ """ & "0" & """ """ & strCINFilePath & """ "

        End If

        ' With UseShellExecute and a .jar file name, the shell opens the jar with whatever program
        ' is associated with .jar. The method does not wait for the process, so it returns while
        ' validation may still be running.
        Dim pi As New Process
        pi.StartInfo.UseShellExecute = True
        pi.StartInfo.Arguments = strArguments
        pi.StartInfo.FileName = strFVUPath
        pi.Start()

' Reached both after a normal run and from the error handler through Resume. It drops the command,
' closes any reader still set and closes file 3.
ChallanDetailsEnd:

        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()


        FileClose(3)

        Exit Sub

ChallanDetailsError:

        ' LogError receives the error text and this method's name. Resume then moves execution to
        ' the cleanup label instead of raising the error to the caller.
        LogError(Err.Description, "PrepareFVUFileFromComputation", True)
        Resume ChallanDetailsEnd
    End Sub

End Class
