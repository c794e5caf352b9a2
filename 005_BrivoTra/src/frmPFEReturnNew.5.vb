' Marks each employee row of the ECR spreadsheet that qualifies under one of two benefit rules and
' totals the amounts being claimed. LoadABRYEligibility first reads arrears paid in the selected
' month, the deductor's salary structure, and each employee's salary and PF data. It then walks
' the sheet rows, matching each to its data row by UAN. For each row it removes PF-applicable
' arrear amounts from the wages, tests the organisation-level rule and then the employee-flag
' rule, and colours column 2 green or white. Columns 7 to 9 of qualifying rows are summed into
' three text boxes; any runtime error shows a message and restores the cursor.
Partial Public Class frmPFEReturnNew
    Inherits System.Windows.Forms.Form

    Private Sub LoadABRYEligibility()
        On Error GoTo ErrorHandler
        'Execute this function to identify eligibility of employee based on past 
        Dim dtsQuery As New DataSet
        Dim dtsArrear As DataTable
        dtsArrear = New DataTable
        Dim intArrMId As Integer
        StrSql = "Select EmployeeId ,WorhinkDays,Unpaidleaves From [Employee Attaindence Register]  Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString _
             & "' And AY=@FY And  Upper([MonthName])=@Month"
        Dim adbQuery As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adbQuery.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
        adbQuery.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
        adbQuery.Fill(dtsQuery, "EmpAtt")

        Dim dtsArrears As DataTable
        dtsArrears = dtsQuery.Tables("EmpAtt")
        Dim dtsArrearsDetails As New DataSet
        ' Loads arrears paid in the selected month and year. The FY parameter is the first four
        ' characters of the combo text, so "2020-2021" becomes "2020". The month is matched
        ' against an upper-cased column, so it only matches if cboMonth holds upper-case text such
        ' as "MAR".
        StrSql = "Select * From [Employee Arrears Details]  Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString _
             & "' And ArrearPaidFY=@FY And  Upper([ArrearPaidMonth])=@Month"
        Dim adbArrearsDetails As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adbArrearsDetails.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
        adbArrearsDetails.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
        adbArrearsDetails.Fill(dtsArrearsDetails, "EmpArrear")
        Dim dtsArrearMonths As DataTable
        dtsArrearMonths = dtsArrearsDetails.Tables("EmpArrear")
        Dim dtsSalaryStructure As New DataSet
        Dim dtsQuery1 As DataTable
        ' Takes the salary heads from the latest structure whose year is not after the one chosen
        ' in frmOrganisationIndex, not this form's year combo. Later code only checks which heads
        ' have PFApplicable=1.
        StrSql = "Select SalaryDetails,PFApplicable From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And  FinancialYear =(Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And FinancialYear <=@FY)"
        Dim adbSalaryStructure As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adbSalaryStructure.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        adbSalaryStructure.Fill(dtsSalaryStructure, "SalStructure")
        dtsQuery1 = dtsSalaryStructure.Tables("SalStructure")

        Dim adbSalaryDetails As New SqlClient.SqlDataAdapter


        Dim aRow As DataRow
        Dim intArrWORKDAY As Long
        intArrWORKDAY = 0

        Dim ArrPFamount As Long
        ArrPFamount = 0

        Dim dblBasicDA As Long

        dblBasicDA = 0

        Dim dtsPF1Details As New DataSet
        Dim adbPF1Details As SqlClient.SqlDataAdapter
        Dim strEligibleForABRY As String
        Dim strUAN As String
        Dim strAadhaarNo As String
        Dim dblPFDeducted As Double
        Dim lngEPFWages As Long
        Dim dblTotalEmplShare As Double
        Dim dblTotalEPSContribution As Double
        Dim dblTotalEmplrShare As Double
        ' Builds one row per employee who has a salary row for the month with a non-null PF of
        ' zero or more and who belongs to this deductor. Only employees whose PFVPF record has
        ' PFApplicable=1 are kept. DOB falls back to an empty value when null.
        StrSql = "select A.*,B.* from " & _
      " ( " & _
        " select IsNull(p.DOB,'')as DOB,p.UAN,p.AadhaarName,p.AadhaarNo,p.EligibleForABRY ,p.EmployeeId,Replace(IsNull(ltrim(rtrim(FirstName)),'') + ' ' + IsNull(ltrim(rtrim(MiddleName)),'') + ' ' + IsNull(ltrim(rtrim(LastName)),''),'  ',' ') as FullName  ,p.FatherName,p.JoinDate,p.Sex,p.LeavingDate,q.* " & _
        "from [EmployeeInfo] p " & _
        " Right Join " & _
        "(Select EmployeeId as EmpId,Round(Wages,0) as Wages,GrossSalary, IsNull(PF,0) as PFDeducted From [Monthly Salary Details]  Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString _
             & "' And FY=@FY And  Upper(SalMonth)=@Month And PF >= 0 And PF Is Not Null " _
         & " And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q " & _
        " on p.EmployeeId = q.EmpId " & _
        "where p.DeductorId = '" & intDeductorId.ToString & "' " & _
      " ) as A " & _
      " Left Join " & _
      " (select * from [Employee PFVPF Details] where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' " & _
      " ) as B " & _
      " on A.EmployeeId =  B.EmployeeID " & _
      " Where B.PFApplicable = 1 " & _
      " order by UAN"

        adbPF1Details = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adbPF1Details.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
        adbPF1Details.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
        dtsPF1Details.Clear()
        adbPF1Details.Fill(dtsPF1Details, "PFDetails")
        ' Totals start at zero on each call because the Double locals are freshly declared, so
        ' reloading never doubles the figures.
        For i As Integer = 0 To sprECR_Sheet1.NonEmptyRowCount - 1
            ' Column 1 of the sheet holds the UAN. Only the first matching data row is used. If no
            ' row matches, indexing the empty result raises an error and control passes to
            ' ErrorHandler, which ends the loop.
            aRow = dtsPF1Details.Tables(0).Select("UAN ='" & sprECR_Sheet1.Cells(i, 1).Text & "'")(0)
            Me.Cursor = Cursors.WaitCursor
            If IIf(IsDBNull(aRow("DOB")) = True, Date.Now, aRow("DOB")) <> Nothing Then
                If IsDate(IIf(IsDBNull(aRow("DOB")) = True, Date.Now, aRow("DOB"))) = True Then
                    If Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(aRow("DOB")) = True, Date.Now, aRow("DOB"))), CDate(mskDateFrom.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12 < 0 Then
                    End If
                End If
            End If

            ' EmpID is the alias given to the salary row's EmployeeId inside the joined query.
            intArrMId = Val(aRow("EmpID").ToString)
            ' The three arrear accumulators are reset for every employee, so one employee's
            ' arrears never carry into the next row.
            If dtsArrearMonths.Select("EmployeeID=" & intArrMId.ToString).Length > 0 Then
                intArrWORKDAY = 0
                dblBasicDA = 0
                ArrPFamount = 0
                Dim j As Integer
                Dim aArrearRow As DataRow
                ' Several arrear rows for the same employee, such as arrears for several past
                ' months paid together, are all added up.
                For j = 0 To Val(dtsArrearMonths.Select("EmployeeID=" & intArrMId.ToString).Length) - 1
                    aArrearRow = dtsArrearMonths.Select("EmployeeID=" & intArrMId.ToString)(j)
                    Dim intC As Short
                    For intC = 0 To dtsArrearMonths.Columns.Count - 1
                        ' The named columns are bookkeeping fields and are skipped. ArrearPF feeds
                        ' ArrPFamount. Every other column is treated as a salary head amount and
                        ' added to intArrWORKDAY.
                        Select Case dtsArrearMonths.Columns(intC).ColumnName
                            Case "DeductorAssesseeNo"
                            Case "EmployeeID"
                            Case "ArrearMonth"
                            Case "ArrearFY"
                            Case "ArrearPaidMonth"
                            Case "ArrearPaidFY"
                            Case "ArrearsFromMonth"
                            Case "ArrearsFromFY"
                            Case "ArrearsToMonth"
                            Case "ArrearsToFY"
                            Case "TotalArrearsMonth"
                            Case "ArrearsForDays"
                            Case "ArrearsPfWages"
                            Case "ArrearPF"
                                ArrPFamount = ArrPFamount + Val(aArrearRow(dtsArrearMonths.Columns(intC).ColumnName).ToString)
                            Case Else
                                ' A head counts towards dblBasicDA only when the salary structure
                                ' lists a row with that exact name and PFApplicable=1.
                                If dtsSalaryStructure.Tables("SalStructure").Select("SalaryDetails='" & dtsArrearMonths.Columns(intC).ColumnName & "' And PFApplicable=1").Length > 0 Then
                                    dblBasicDA = dblBasicDA + Val(aArrearRow(dtsArrearMonths.Columns(intC).ColumnName).ToString)
                                End If
                                intArrWORKDAY = intArrWORKDAY + Val(aArrearRow(dtsArrearMonths.Columns(intC).ColumnName).ToString)
                        End Select
                    Next intC

                Next j
            Else
                intArrWORKDAY = 0
                dblBasicDA = 0
                ArrPFamount = 0
            End If
            ''THIS FOLLOWING CONDITION WAS APPLICABLE FOR MARCH,2020 MONTHLY ECR TILL 20% COMPULSARY DEDUCTION WAS INTRODUCED.
            strUAN = aRow("UAN").ToString
            strAadhaarNo = aRow("AadhaarNo").ToString
            ' A stored 1 (the bit column reads back as True) marks the employee as flagged.
            strEligibleForABRY = IIf(aRow("EligibleForABRY").ToString = "1" Or aRow("EligibleForABRY").ToString = "True", True, False)

            dblPFDeducted = Math.Round(Val(aRow("PFDeducted").ToString))
            ' Arrear amounts on PF-applicable heads are removed so that only the current month's
            ' wages are tested. For example, wages of 18000 with 4000 of such arrears give 14000,
            ' which falls under the 15000 limit. Conversion to Long rounds the result.
            lngEPFWages = Math.Round(Val(aRow("Wages").ToString), 0) - dblBasicDA

            ' When no PF was deducted and the employee qualifies under neither rule, the EPF wages
            ' are set to zero.
            If Not (dblPFDeducted = 0 And lngEPFWages < 15000 And blnOrgEligibleForPMGKY = True And strUAN <> Nothing And strAadhaarNo <> Nothing And (cboFinancialYear.Text = "2019-2020" Or cboFinancialYear.Text = "2020-2021") And (cboMonth.Text = "MAR" Or cboMonth.Text = "APR" Or cboMonth.Text = "MAY" Or cboMonth.Text = "JUN" Or cboMonth.Text = "JUL" Or cboMonth.Text = "AUG")) _
                AndAlso Not (dblPFDeducted = 0 And lngEPFWages < 15000 And strEligibleForABRY = True And strUAN <> Nothing And strAadhaarNo <> Nothing And (cboFinancialYear.Text = "2020-2021" And (cboMonth.Text = "OCT" Or cboMonth.Text = "NOV" Or cboMonth.Text = "DEC" Or cboMonth.Text = "JAN" Or cboMonth.Text = "FEB" Or cboMonth.Text = "MAR") Or cboFinancialYear.Text >= "2021-2022")) _
                AndAlso dblPFDeducted = 0 Then
                lngEPFWages = 0
            End If

            ' The organisation-level scheme covers March to August of years 2019-2020 and
            ' 2020-2021, except March of 2020-2021 when it closes the list (March 2021). Only the
            ' employee share is claimed here.
            If dblPFDeducted = 0 And lngEPFWages < 15000 And blnOrgEligibleForPMGKY = True And strUAN <> Nothing And strAadhaarNo <> Nothing And (cboFinancialYear.Text = "2019-2020" Or cboFinancialYear.Text = "2020-2021") And (cboMonth.Text = "MAR" Or cboMonth.Text = "APR" Or cboMonth.Text = "MAY" Or cboMonth.Text = "JUN" Or cboMonth.Text = "JUL" Or cboMonth.Text = "AUG") And Not (cboFinancialYear.Text = "2020-2021" And cboMonth.Text = "MAR" And cboMonth.SelectedIndex > 0) Then
                ' Under the organisation rule only column 7 is added, to the employee-share total.
                sprECR_Sheet1.Cells(i, 2).BackColor = Color.LightGreen
                dblTotalEmplShare = dblTotalEmplShare + Val(sprECR_Sheet1.Cells(i, 7).Value)
            ElseIf dblPFDeducted = 0 And lngEPFWages < 15000 And strEligibleForABRY = True And strUAN <> Nothing And strAadhaarNo <> Nothing And (cboFinancialYear.Text = "2020-2021" And (cboMonth.Text = "OCT" Or cboMonth.Text = "NOV" Or cboMonth.Text = "DEC" Or cboMonth.Text = "JAN" Or cboMonth.Text = "FEB" Or cboMonth.Text = "MAR") Or cboFinancialYear.Text >= "2021-2022") Then
                sprECR_Sheet1.Cells(i, 2).BackColor = Color.LightGreen
                ' Under this rule, columns 7, 8 and 9 are added to the employee-share, EPS and
                ' employer-share totals.
                dblTotalEmplShare = dblTotalEmplShare + Val(sprECR_Sheet1.Cells(i, 7).Value)
                dblTotalEPSContribution = dblTotalEPSContribution + Val(sprECR_Sheet1.Cells(i, 8).Value)
                dblTotalEmplrShare = dblTotalEmplrShare + Val(sprECR_Sheet1.Cells(i, 9).Value)
            Else
                ' Resetting to white clears any green left on the row by an earlier run for a
                ' different month.
                sprECR_Sheet1.Cells(i, 2).BackColor = Color.White
            End If
        Next i
        ' The totals are written rounded to two decimal places, and text boxes of columns that
        ' were never added to show 0.
        txtTotalEmployeeShareAc1Benefit.Text = Math.Round(dblTotalEmplShare, 2)
        txtTotalEPSContributionAc10Benefit.Text = Math.Round(dblTotalEPSContribution, 2)
        txtEmployerShare1Ac1Benefit.Text = Math.Round(dblTotalEmplrShare, 2)
21:     Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmPFEReturnNew - LoadABRYEligibility " & Err.Description)
        ' Resume 21 clears the error and continues at the cursor reset, after which the method
        ' exits; totals are not written to the text boxes in that case.
        Resume 21
    End Sub
End Class
