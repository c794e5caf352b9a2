' Builds the monthly provident fund return grid sprECR_Sheet1 for the selected financial year and
' month. It reads attendance, the arrears paid that month, the deductor's salary structure and
' each PF-applicable employee's monthly salary, then writes one row per employee. Each wage figure
' is the month's amount minus the arrears paid in it, and every contribution column is derived
' from that net figure, the PF actually deducted and a 15000 ceiling. The combos cboFinancialYear
' and cboMonth, the connection cnTpForms and the deductor numbers intDeductorAssesseeNo and
' intDeductorId must all be set before the call, because they decide which data is read.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.IO.File
Imports System.Web.HttpUtility
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop

''' <summary>
''' Partial class definition of form frmPFEReturnNew and its functions.
''' </summary>
Partial Public Class frmPFEReturnNew
    Inherits System.Windows.Forms.Form

#Region "Constant Local variables"
#End Region


#Region "Global Forms Functions"


    ''' <summary>
    ''' Fills columns 1 to 11 of one grid row per employee; columns 4 to 9 all depend on lngNetPF,
    ''' so the order of the blocks below matters.
    ''' </summary>
    Private Sub LoadEmpPFDetailsNew()
        ' Any runtime error jumps to L15, which reports it and resumes at L14; rows already
        ' written stay in the grid and the remaining rows are skipped.
        On Error GoTo L15
        Dim rsEmpAttDtls As New DataSet
        Dim taEmpAtt As SqlClient.SqlDataAdapter
        Dim dtEmpAtt As New DataTable
        Dim ReadEmpAtt As DataRow
        Dim empAttIndex As Integer
        ' The year parameter is the first four characters of the combo, so "2021-2022" queries AY
        ' 2021; the month is matched against the upper-cased stored name, so cboMonth must hold
        ' upper-case text such as "MAR".
        StrSql = "Select EmployeeId ,WorhinkDays,Unpaidleaves From [Employee Attaindence Register]  Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "' And AY=@AY And  Upper([MonthName])=@MonthName"
        taEmpAtt = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        taEmpAtt.SelectCommand.Parameters.AddWithValue("@AY", Strings.Left(cboFinancialYear.Text, 4))
        taEmpAtt.SelectCommand.Parameters.AddWithValue("@MonthName", cboMonth.Text)
        taEmpAtt.Fill(rsEmpAttDtls, "EmpAtt")
        dtEmpAtt = rsEmpAttDtls.Tables("EmpAtt")

        Dim rsEmpArrear As New DataSet
        Dim dtEmpArrear As New DataTable
        Dim taEmpArrear As SqlClient.SqlDataAdapter
        Dim ReadEmpArrear As DataRow
        Dim empArrearindex As Integer
        Dim intFieldNo As Short
        ' Arrears are selected by the year and month in which they were paid, not the period they
        ' relate to, so they are subtracted from this month's figures further down.
        StrSql = "Select * From [Employee Arrears Details]  Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "' And ArrearPaidFY=@ArrearPaidFY And  Upper([ArrearPaidMonth])=@ArrearPaidMonth"
        taEmpArrear = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        taEmpArrear.SelectCommand.Parameters.AddWithValue("@ArrearPaidFY", Strings.Left(cboFinancialYear.Text, 4))
        taEmpArrear.SelectCommand.Parameters.AddWithValue("@ArrearPaidMonth", cboMonth.Text)
        taEmpArrear.Fill(rsEmpArrear, "EmpArrear")
        dtEmpArrear = rsEmpArrear.Tables("EmpArrear")

        Dim rsTotalSalStructure As New DataSet
        Dim dtTotalSalStructure As New DataTable
        Dim taTotalSalStructure As SqlClient.SqlDataAdapter
        Dim ReadTotalSalStructureDetails As DataRow

        ' Takes the structure of the latest financial year not after the selected one, so a year
        ' with no structure of its own reuses the previous one; this query reads the year from
        ' frmOrganisationIndex's combo, not this form's.
        StrSql = "Select SalaryDetails,PFApplicable From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And  FinancialYear =(Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And FinancialYear <=@FinancialYear)"
        taTotalSalStructure = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        taTotalSalStructure.SelectCommand.Parameters.AddWithValue("@FinancialYear", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        taTotalSalStructure.Fill(rsTotalSalStructure, "SalStructure")
        dtTotalSalStructure = rsTotalSalStructure.Tables("SalStructure")

        Dim rsPFDetails As DataSet
        Dim adtPFDetails As New SqlClient.SqlDataAdapter
        Dim ReadPFDetails As DataRow
        Dim intCnt As Integer
        Dim intRowNo As Integer
        Dim dblAge As Double = 0
        Dim lngGrossSalary As Long = 0
        Dim lngConsiderdGross As Long = 0
        Dim lngTotalArrears As Long = 0
        Dim lngWages As Long = 0
        Dim lngPF As Long = 0
        Dim lngNetPF As Long = 0
        rsPFDetails = New DataSet

        ' Only employees with a salary row for the month, a non-null PF of zero or more and
        ' PFApplicable = 1 in their PF/VPF details are returned, ordered by UAN so the grid
        ' follows that order.
        StrSql = "select A.*,B.* from  (  select IsNull(p.DOB,'')as DOB,p.UAN,p.AadhaarName,p.AadhaarNo,p.EligibleForABRY ,p.EmployeeId,Replace(IsNull(ltrim(rtrim(FirstName)),'') + ' ' + IsNull(ltrim(rtrim(MiddleName)),'') + ' ' + IsNull(ltrim(rtrim(LastName)),''),'  ',' ') as FullName  ,p.FatherName,p.JoinDate,p.Sex,p.LeavingDate,q.* from [EmployeeInfo] p  Right Join (Select EmployeeId as EmpId,Round(Wages,0) as Wages,GrossSalary, IsNull(PF,0) as PFDeducted From [Monthly Salary Details]  Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "' And FY=@FY And  Upper(SalMonth)=@SalMonth And PF >= 0 And PF Is Not Null  And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q  on p.EmployeeId = q.EmpId where p.DeductorId = '" & intDeductorId.ToString & "'  ) as A  Left Join  (select * from [Employee PFVPF Details] where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "'  ) as B  on A.EmployeeId =  B.EmployeeID  Where B.PFApplicable = 1  order by UAN"
        adtPFDetails = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adtPFDetails.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
        adtPFDetails.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
        rsPFDetails.Clear()
        adtPFDetails.Fill(rsPFDetails, "PFDetails")
        ' With no salary rows the grid is reset to 15 empty rows and the method leaves before the
        ' wait cursor is ever set.
        If rsPFDetails.Tables(0).Rows.Count = 0 Then
            MsgBox("Salary Details is not present for this Month")
            sprECR_Sheet1.RowCount = 15
            Exit Sub
        Else
            ' Ten spare rows are added; the check inside the loop adds one more row whenever the
            ' current row reaches the last one.
            sprECR_Sheet1.RowCount = rsPFDetails.Tables(0).Rows.Count + 10

            For intRowNo = 0 To rsPFDetails.Tables(0).Rows.Count - 1
                Me.Cursor = Cursors.WaitCursor
                If intRowNo >= sprECR_Sheet1.RowCount - 1 Then
                    sprECR_Sheet1.RowCount = sprECR_Sheet1.RowCount + 1
                End If
                ReadPFDetails = rsPFDetails.Tables(0).Rows.Item(intRowNo)
                ' Age is reset for each employee, so a missing or non-date DOB leaves it at 0 and
                ' the age-58 rules below never apply to that row.
                dblAge = 0
                If IIf(IsDBNull(ReadPFDetails("DOB")), Now, ReadPFDetails("DOB")) <> vbNullString Then
                    If IsDate(IIf(IsDBNull(ReadPFDetails("DOB")), Now, ReadPFDetails("DOB"))) = True Then
                        ' Whole months from DOB to mskDateFrom divided by 12, e.g. 700 months
                        ' gives 58.33 years.
                        dblAge = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(ReadPFDetails("DOB")), Now, ReadPFDetails("DOB"))), CDate(mskDateFrom.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                    End If
                End If
                ' EmpID is the employee id from the salary subquery; it keys the arrears and
                ' attendance lookups.
                intCnt = Val(ReadPFDetails("EmpID").ToString)
                If rsEmpArrear.Tables("EmpArrear").Select("EmployeeID=" & intCnt.ToString).Length > 0 Then
                    lngConsiderdGross = 0
                    lngNetPF = 0
                    lngTotalArrears = 0
                    ' All arrears rows paid to this employee in the month are summed together, so
                    ' two arrears payments both reduce gross and wages.
                    For empArrearindex = 0 To Val(rsEmpArrear.Tables("EmpArrear").Select("EmployeeID=" & intCnt.ToString).Length) - 1
                        ReadEmpArrear = rsEmpArrear.Tables("EmpArrear").Select("EmployeeID=" & intCnt.ToString)(empArrearindex)
                        For intFieldNo = 0 To dtEmpArrear.Columns.Count - 1
                            Select Case dtEmpArrear.Columns(intFieldNo).ColumnName
                                ' Identification and period columns are not money and must not be
                                ' added to any total.
                                Case "DeductorAssesseeNo", "EmployeeID", "ArrearMonth", "ArrearFY", "ArrearPaidMonth", "ArrearPaidFY", "ArrearsFromMonth", "ArrearsFromFY", "ArrearsToMonth", "ArrearsToFY", "TotalArrearsMonth", "ArrearsForDays", "ArrearsPfWages"
                                    'Do Nothing
                                Case "ArrearPF"
                                    lngTotalArrears = lngTotalArrears + Val(ReadEmpArrear(dtEmpArrear.Columns(intFieldNo).ColumnName).ToString)
                                Case Else
                                    ' A salary component column counts toward PF wages only if the
                                    ' structure lists it by that exact column name with
                                    ' PFApplicable = 1; every component still counts toward gross
                                    ' on the next step.
                                    If dtTotalSalStructure.Select("SalaryDetails='" & dtEmpArrear.Columns(intFieldNo).ColumnName & "' And PFApplicable=1").Length > 0 Then
                                        lngNetPF = lngNetPF + Val(ReadEmpArrear(dtEmpArrear.Columns(intFieldNo).ColumnName).ToString)
                                    End If
                                    lngConsiderdGross = lngConsiderdGross + Val(ReadEmpArrear(dtEmpArrear.Columns(intFieldNo).ColumnName).ToString)
                            End Select
                        Next
                    Next
                Else
                    ' Without arrears the totals are zeroed so the previous employee's amounts
                    ' never carry over.
                    lngConsiderdGross = 0
                    lngNetPF = 0
                    lngTotalArrears = 0
                End If


                sprECR_Sheet1.Cells(intRowNo, 1).Text = ReadPFDetails("UAN").ToString
                Dim strUAN, strAadhaarNo As String
                Dim blnABRYEligibility As String
                strUAN = ReadPFDetails("UAN").ToString
                strAadhaarNo = ReadPFDetails("AadhaarNo").ToString
                ' A stored 1 (the bit column reads back as True) counts as eligible; any other
                ' value is treated as not eligible.
                blnABRYEligibility = IIf(ReadPFDetails("EligibleForABRY").ToString = "1" Or ReadPFDetails("EligibleForABRY").ToString = "True", True, False)
                ' Column 2 shows either the name as recorded against the Aadhaar or first, middle
                ' and last names joined with double spaces collapsed.
                If chkUseAadhaarName.Checked Then
                    sprECR_Sheet1.Cells(intRowNo, 2).Text = ReadPFDetails("AadhaarName").ToString
                Else
                    sprECR_Sheet1.Cells(intRowNo, 2).Text = ReadPFDetails("FullName").ToString
                End If

                Dim lngPFDeductedInCurMonth As Double = Math.Round(Val(ReadPFDetails("PFDeducted").ToString))
                ' Gross excludes arrears, e.g. gross 25000 with 3000 of arrears paid this month
                ' shows 22000.
                sprECR_Sheet1.Cells(intRowNo, 3).Text = Math.Round(Val(ReadPFDetails("GrossSalary").ToString) - lngConsiderdGross, 0)

                ' lngNetPF is reused here: it held the PF-applicable arrears and now becomes this
                ' month's PF wages, e.g. wages 18000 less 2000 of such arrears gives 16000.
                lngNetPF = Math.Round(Val(ReadPFDetails("Wages").ToString), 0) - lngNetPF

                ' When no PF was deducted, wages below 15000 are still reported if the employee
                ' has a UAN and Aadhaar number and either the organisation flag applies for MAR to
                ' AUG of the two listed years, or the employee's own flag applies from OCT
                ' 2020-2021 onward; the year tests compare strings, so they rely on the
                ' "YYYY-YYYY" format.
                If lngPFDeductedInCurMonth = 0 And lngNetPF < 15000 And blnOrgEligibleForPMGKY And strUAN <> "" And strAadhaarNo <> "" And (cboFinancialYear.Text = "2019-2020" Or cboFinancialYear.Text = "2020-2021") And (cboMonth.Text = "MAR" Or cboMonth.Text = "APR" Or cboMonth.Text = "MAY" Or cboMonth.Text = "JUN" Or cboMonth.Text = "JUL" Or cboMonth.Text = "AUG") Then
                    sprECR_Sheet1.Cells(intRowNo, 4).Text = lngNetPF
                ElseIf lngPFDeductedInCurMonth = 0 And lngNetPF < 15000 And blnABRYEligibility And strUAN <> "" And strAadhaarNo <> "" And ((cboFinancialYear.Text = "2020-2021" And (cboMonth.Text = "OCT" Or cboMonth.Text = "NOV" Or cboMonth.Text = "DEC" Or cboMonth.Text = "JAN" Or cboMonth.Text = "FEB" Or cboMonth.Text = "MAR")) Or cboFinancialYear.Text >= "2021-2022") Then
                    sprECR_Sheet1.Cells(intRowNo, 4).Text = lngNetPF
                Else
                    ' Setting lngNetPF to 0 here makes every later wage and contribution column
                    ' come out as 0 for an employee with no PF deducted who does not qualify
                    ' above.
                    If lngPFDeductedInCurMonth = 0 Then
                        sprECR_Sheet1.Cells(intRowNo, 4).Text = 0
                        lngNetPF = 0
                    Else
                        sprECR_Sheet1.Cells(intRowNo, 4).Text = lngNetPF
                    End If
                End If

                ' Column 5 is zeroed from 58 upward, the same as column 8 below.
                If dblAge >= 58 Then
                    sprECR_Sheet1.Cells(intRowNo, 5).Text = "0"
                Else
                    ' Column 5 is capped at 15000, so wages of 16000 show 15000 and wages of 12000
                    ' show 12000.
                    If lngNetPF > 15000 Then
                        sprECR_Sheet1.Cells(intRowNo, 5).Text = "15000"
                    ElseIf lngNetPF <= 15000 Then
                        sprECR_Sheet1.Cells(intRowNo, 5).Text = lngNetPF
                    End If
                End If

                ' Column 6 applies the same 15000 cap but is not zeroed by age.
                If lngNetPF > 15000 Then
                    sprECR_Sheet1.Cells(intRowNo, 6).Text = "15000"
                Else
                    sprECR_Sheet1.Cells(intRowNo, 6).Text = lngNetPF
                End If

                ' The deducted PF is used when present; otherwise the branch rate is applied to
                ' the wages.
                If lngPFDeductedInCurMonth > 0 Then
                    If lngNetPF > 15000 Then
                        ' Above the ceiling 1.16% of the excess is taken off, e.g. wages 20000
                        ' with 2400 deducted gives 2400 - 58 = 2342.
                        sprECR_Sheet1.Cells(intRowNo, 7).Text = Math.Round(lngPFDeductedInCurMonth) - Math.Round((lngNetPF - 15000) * 0.0116, 0)
                    Else
                        sprECR_Sheet1.Cells(intRowNo, 7).Text = Math.Round(lngPFDeductedInCurMonth)
                    End If
                Else
                    If lngNetPF > 15000 Then
                        sprECR_Sheet1.Cells(intRowNo, 7).Text = Math.Round(lngNetPF * dblBranchPFContributionRate / 100) - Math.Round((lngNetPF - 15000) * 0.0116, 0)
                    Else
                        sprECR_Sheet1.Cells(intRowNo, 7).Text = Math.Round(lngNetPF * dblBranchPFContributionRate / 100)
                    End If
                End If

                ' From age 58 column 8 is 0 and column 9 receives the whole contribution.
                If dblAge >= 58 Then
                    sprECR_Sheet1.Cells(intRowNo, 8).Text = "0"
                    If lngPFDeductedInCurMonth > 0 Then
                        sprECR_Sheet1.Cells(intRowNo, 9).Text = Math.Round(lngPFDeductedInCurMonth)
                    Else
                        sprECR_Sheet1.Cells(intRowNo, 9).Text = Math.Round(lngNetPF * dblBranchPFContributionRate / 100)
                    End If
                ElseIf lngNetPF > 15000 Then
                    If cboFinancialYear.Text >= "2021-2022" Then
                        ' Above the ceiling column 8 is 1250 plus 1.16% of the excess, e.g. wages
                        ' 20000 gives 1250 + 58 = 1308.
                        sprECR_Sheet1.Cells(intRowNo, 8).Text = Math.Round(1250 + ((lngNetPF - 15000) * 0.0116), 0, MidpointRounding.AwayFromZero)
                    Else
                        ' Before 2021-2022 the base is 1249.5 and Math.Round uses its default
                        ' round-half-to-even, so results can differ from the later rule by one.
                        sprECR_Sheet1.Cells(intRowNo, 8).Text = Math.Round(1249.5 + ((lngNetPF - 15000) * 0.0116), 0)
                    End If
                    If lngPFDeductedInCurMonth > 0 Then
                        ' Column 9 takes off the flat 1250 only, not the excess part added to
                        ' column 8.
                        sprECR_Sheet1.Cells(intRowNo, 9).Text = Math.Round(lngPFDeductedInCurMonth) - 1250
                    Else
                        sprECR_Sheet1.Cells(intRowNo, 9).Text = Math.Round(lngNetPF * dblBranchPFContributionRate / 100) - 1250
                    End If
                ElseIf lngNetPF <= 15000 Then

                    If cboFinancialYear.Text >= "2021-2022" Then
                        ' At or below the ceiling column 8 is 8.33% of wages, e.g. 12000 * 0.0833
                        ' = 999.6, rounded to 1000.
                        sprECR_Sheet1.Cells(intRowNo, 8).Text = Math.Round(lngNetPF * 0.0833, 0, MidpointRounding.AwayFromZero)
                    Else
                        sprECR_Sheet1.Cells(intRowNo, 8).Text = Math.Round(lngNetPF * 0.0833)
                    End If
                    ' Column 9 is the contribution less column 8's amount, e.g. 1440 deducted on
                    ' 12000 wages gives 1440 - 1000 = 440.
                    If lngPFDeductedInCurMonth > 0 Then
                        If cboFinancialYear.Text >= "2021-2022" Then
                            sprECR_Sheet1.Cells(intRowNo, 9).Text = Math.Round(lngPFDeductedInCurMonth) - Math.Round(lngNetPF * 0.0833, 0, MidpointRounding.AwayFromZero)
                        Else
                            sprECR_Sheet1.Cells(intRowNo, 9).Text = Math.Round(lngPFDeductedInCurMonth) - Math.Round(lngNetPF * 0.0833)
                        End If
                    Else
                        If cboFinancialYear.Text >= "2021-2022" Then
                            sprECR_Sheet1.Cells(intRowNo, 9).Text = Math.Round(lngNetPF * dblBranchPFContributionRate / 100) - Math.Round(lngNetPF * 0.0833, 0, MidpointRounding.AwayFromZero)
                        Else
                            sprECR_Sheet1.Cells(intRowNo, 9).Text = Math.Round(lngNetPF * dblBranchPFContributionRate / 100) - Math.Round(lngNetPF * 0.0833)
                        End If
                    End If
                End If

                ' Column 10 takes unpaid leaves from the first attendance row for the employee, or
                ' "0" when there is none.
                If rsEmpAttDtls.Tables("EmpAtt").Select("EmployeeID=" & intCnt.ToString).Length > 0 Then
                    ReadEmpAtt = rsEmpAttDtls.Tables("EmpAtt").Select("EmployeeID=" & intCnt.ToString)(0)
                    sprECR_Sheet1.Cells(intRowNo, 10).Text = ReadEmpAtt("Unpaidleaves").ToString
                Else
                    sprECR_Sheet1.Cells(intRowNo, 10).Text = "0"
                End If

                ' Column 11 is always written as "0".
                sprECR_Sheet1.Cells(intRowNo, 11).Text = "0"

                ' This repeats the column 4 test so the name cell turns light green exactly when
                ' wages were reported although no PF was deducted.
                If lngPFDeductedInCurMonth = 0 And lngNetPF < 15000 And blnOrgEligibleForPMGKY And strUAN <> "" And strAadhaarNo <> "" And (cboFinancialYear.Text = "2019-2020" Or cboFinancialYear.Text = "2020-2021") And (cboMonth.Text = "MAR" Or cboMonth.Text = "APR" Or cboMonth.Text = "MAY" Or cboMonth.Text = "JUN" Or cboMonth.Text = "JUL" Or cboMonth.Text = "AUG") Then
                    sprECR_Sheet1.Cells(intRowNo, 2).BackColor = Color.LightGreen
                ElseIf lngPFDeductedInCurMonth = 0 And lngNetPF < 15000 And blnABRYEligibility And strUAN <> "" And strAadhaarNo <> "" And ((cboFinancialYear.Text = "2020-2021" And (cboMonth.Text = "OCT" Or cboMonth.Text = "NOV" Or cboMonth.Text = "DEC" Or cboMonth.Text = "JAN" Or cboMonth.Text = "FEB" Or cboMonth.Text = "MAR")) Or cboFinancialYear.Text >= "2021-2022") Then
                    sprECR_Sheet1.Cells(intRowNo, 2).BackColor = Color.LightGreen
                Else
                    sprECR_Sheet1.Cells(intRowNo, 2).BackColor = Color.White
                End If

            Next
        End If
' Both the normal end and the error path pass through here, so the wait cursor set in the loop is
' always reset.
L14:
        Me.Cursor = Cursors.Default
        Exit Sub
' Err.Description is shown in the message and Resume L14 clears the error state before leaving.
L15:
        MsgBox("Error at frmPFEReturnNew - LoadEMPPFDetailsNew " & Err.Description)
        Resume L14
    End Sub

#End Region

End Class
