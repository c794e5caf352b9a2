' Regenerates the selected year's provident fund annual return for the current assessee inside one
' SQL transaction. It first clears that year's contribution and summary rows. It then reads every
' PF-applicable employee who joined by the period end. For each one, it inserts a contribution row
' per month listed in the contribution grid, using the previous month's salary row, and splits PF
' between a pension amount and a difference amount according to age and the year thresholds. It
' ends with one summary row per employee carrying the contribution total and leaving date, and
' commits only if every step succeeds.
#Region "References..."
Imports TaxPro
Imports System.Data.SqlClient
Imports System
Imports Microsoft.Office.Interop
Imports TaxProUpdate.fileupdate
Imports RestSharp
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web

#End Region

Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the annual return for the selected year: clears the year's earlier records, then
    ''' writes one contribution row per paid month and one summary row per eligible employee.
    ''' </summary>
    Private Sub btnBulkMonPayDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBulkMonPayDet.Click

        ' Choosing No returns before any connection or transaction work, so nothing is deleted.
        If MsgBox("This will Delete all Previous Employee Monthly Payment Details and Generate new one !!", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim dacontribution As New SqlDataAdapter
        Dim dscontribution As New DataSet
        Dim dtcontribution As New DataTable
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim drArr() As DataRow = Nothing
        Dim drow As DataRow
        Dim intEmpId As Integer = 0
        Dim intAgeYear As Integer
        Dim blnJoinGreater As Boolean
        Dim blnPfTo15000 As Boolean
        Dim strContriMonth As String
        Dim address1, address2 As String
        address1 = String.Empty
        address2 = String.Empty
        ' An empty text box compares equal to Nothing, so an empty second line is left out of the
        ' stored address.
        If frmOrganisationIndex.txtAddress1.Text <> Nothing Then
            Me.txtEsttAddr1.Text = frmOrganisationIndex.txtAddress1.Text
            address1 = Me.txtEsttAddr1.Text
            If frmOrganisationIndex.txtAddress2.Text <> Nothing Then
                address1 = Me.txtEsttAddr1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            End If
        End If
        If frmOrganisationIndex.txtAddress3.Text <> Nothing Then
            Me.txtEsttAddr2.Text = frmOrganisationIndex.txtAddress3.Text
            address2 = Me.txtEsttAddr2.Text
            If frmOrganisationIndex.txtAddress4.Text <> Nothing Then
                address2 = Me.txtEsttAddr2.Text & "," & frmOrganisationIndex.txtAddress4.Text
            End If
        End If

        Dim trnReturn As SqlTransaction = Nothing
        Try
            ' Every command and adapter below is enlisted in this transaction. SqlClient rejects a
            ' command on a connection with a pending local transaction unless its Transaction
            ' property is set.
            trnReturn = cnTpForms.BeginTransaction()
            Dim cmdInfo As New SqlCommand
            ' Clears the selected year for this assessee; earlier years' returns stay.
            StrSql = "Delete From [Annual Return Contribution Info] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY = @FY"
            StrSql = StrSql & vbCrLf & "Delete From AnnualReturn2BasicInfo Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear = @FY"
            cmdInfo = New SqlCommand(StrSql, cnTpForms)
            cmdInfo.Transaction = trnReturn
            ' The year key is the first four characters of the combo text, so "2015-2016" becomes
            ' "2015". The same key is used for deleting, reading salaries and inserting.
            cmdInfo.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4))
            cmdInfo.ExecuteNonQuery()

            StrSql = ""

            Dim datefrom As Date
            ' The assignment parses the masked text with the current culture's date rules and
            ' throws into the Catch block if the text is not a date.
            datefrom = Me.mskCurrencyPeriodFrom.Text

            ' The WHERE condition on A.DeductorID removes any B row without a matching employee,
            ' so the right join keeps only matched employees. Only PF-applicable rows for this
            ' assessee are read, and employees who joined after the period end are excluded.
            StrSql = "Select A.FirstName + ' ' + A.MiddleName + ' ' + A.LastName as Name,A.EmployeeID,A.FatherName,A.LeavingDate, B.PFAccountNo,B.PFApplicable,A.DOB " & _
                    "From [EmployeeInfo] A Right Join " & _
                    "(Select Distinct PFAccountNo,EmployeeID As EmpID,PFApplicable From [Employee PFVPF Details] Where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' And PFApplicable = 1 ) B On A.EmployeeID=B.EmpID " & _
                    " Where A.DeductorID = '" & intDeductorId.ToString & "' AND Convert(datetime,A.JoinDate,103) <= Convert(datetime,@PeriodTo,103) Order By A.FirstName"
            da = New SqlDataAdapter(StrSql, cnTpForms)
            da.SelectCommand.Transaction = trnReturn
            da.SelectCommand.Parameters.AddWithValue("@PeriodTo", mskCurrncyPeriodTo.Text)
            ' Clearing before Fill keeps only this run's employees in table 0.
            dscontribution.Clear()
            da.Fill(dscontribution, "EmpDetails")
            Dim strLeavingDate As String
            For intRow As Integer = 0 To dscontribution.Tables(0).Rows.Count - 1
                ' blnJoinGreater doubles as the include flag for the employee. blnPfTo15000 is
                ' reset here only, once per employee, so after one month sets it, it stays True
                ' for that employee's later months.
                blnJoinGreater = True
                blnPfTo15000 = False
                drow = dscontribution.Tables(0).Rows(intRow)
                intEmpId = Val(IIf(IsDBNull(drow.Item("EmployeeID")) = True, "", drow.Item("EmployeeID")))
                strLeavingDate = IIf(IsDBNull(drow.Item("LeavingDate")) = True, "", drow.Item("LeavingDate"))
                'Skip the loop if Leaving date is before 01-Mar of that FY
                If IsDate(strLeavingDate) = True Then
                    ' For the year "2015-2016" an employee whose leaving date falls before
                    ' 01/03/2015 gets no contribution rows and no summary row.
                    If DateValue(strLeavingDate) < DateValue("01/03/" & cboFinancialYear.Text.Substring(0, 4)) Then
                        blnJoinGreater = False
                    End If
                End If
                If blnJoinGreater = True Then
                    If IIf(IsDBNull(drow.Item("DOB")) = True, Date.Now, drow.Item("DOB")) <> Nothing Then
                        If IsDate(IIf(IsDBNull(drow.Item("DOB")) = True, Date.Now, drow.Item("DOB"))) = True Then
                            ' Age is counted in completed years at 01 Apr of the selected year;
                            ' a null DOB becomes today and gives an age below 58.
                            Dim dtDob As Date = DateValue(IIf(IsDBNull(drow.Item("DOB")) = True, Date.Now, drow.Item("DOB")))
                            Dim dtAgeAt As Date = DateSerial(CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)), 4, 1)
                            ' DateDiff counts calendar-year boundaries, so one year is taken off
                            ' when the birthday falls after 01 Apr. For example, DOB 10/06/1957 at
                            ' 01/04/2015 gives 58 - 1 = 57.
                            intAgeYear = DateDiff(DateInterval.Year, dtDob, dtAgeAt)
                            If DateAdd(DateInterval.Year, intAgeYear, dtDob) > dtAgeAt Then intAgeYear -= 1
                        End If
                    End If

                    StrSql = ""
                    ' All salary rows up to and including the selected year are read. This lets
                    ' April pick up the previous year's March row; the filters below narrow each
                    ' month to one year.
                    StrSql = "Select Wages,PF,SalMonth,FY From [Monthly Salary Details] " & _
                             "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY <= @FY  And EmployeeID=" & intEmpId.ToString & " Order by MonthID"
                    da = New SqlDataAdapter(StrSql, cnTpForms)
                    da.SelectCommand.Transaction = trnReturn
                    da.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(CboFinancialYear.Text, 4))
                    ' Clearing drops the previous employee's salary rows before this employee's
                    ' are loaded.
                    ds.Clear()
                    da.Fill(ds, "ContributionDetails")
                    Dim i As Integer = 0
                    Dim dbltotalcontri As Double = 0
                    ' Column 0 of the grid supplies the month labels. The loop stops before the
                    ' last non-empty row, and the grid's row order decides the order of the
                    ' inserted months.
                    For i = 0 To sprContribution_Sheet1.NonEmptyRowCount - 2
                        Dim strVar As String
                        strVar = sprContribution_Sheet1.Cells(i, 0).Text.Trim
                        Select Case strVar
                            Case "APR"
                                ' Each contribution month takes the salary of the month before it.
                                ' APR reads MAR of the previous year key; for "2015-2016" it
                                ' filters FY = '2014'. Every other month reads the selected year
                                ' key.
                                drArr = ds.Tables(0).Select("SalMonth = 'MAR' And FY = '" & (CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "'")
                                strContriMonth = "APR"
                                ' The string comparison orders equal-length "YYYY-YYYY" texts by
                                ' year. APR to SEP set the flag from "2015-2016" on, and OCT to
                                ' MAR from "2014-2015" on. So for 2014-2015, a grid ordered APR to
                                ' MAR uses the 541 branch through SEP and the 1250 branch from
                                ' OCT.
                                If cboFinancialYear.Text >= "2015-2016" Then blnPfTo15000 = True
                            Case "MAY"
                                drArr = ds.Tables(0).Select("SalMonth = 'APR' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "MAY"
                                If cboFinancialYear.Text >= "2015-2016" Then blnPfTo15000 = True
                            Case "JUN"
                                drArr = ds.Tables(0).Select("SalMonth = 'MAY' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "JUN"
                                If cboFinancialYear.Text >= "2015-2016" Then blnPfTo15000 = True
                            Case "JUL"
                                drArr = ds.Tables(0).Select("SalMonth = 'JUN' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "JUL"
                                If cboFinancialYear.Text >= "2015-2016" Then blnPfTo15000 = True
                            Case "AUG"
                                drArr = ds.Tables(0).Select("SalMonth = 'JUL' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "AUG"
                                If cboFinancialYear.Text >= "2015-2016" Then blnPfTo15000 = True
                            Case "SEP"
                                drArr = ds.Tables(0).Select("SalMonth = 'AUG' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "SEP"
                                If cboFinancialYear.Text >= "2015-2016" Then blnPfTo15000 = True
                            Case "OCT"
                                drArr = ds.Tables(0).Select("SalMonth = 'SEP' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "OCT"
                                If cboFinancialYear.Text >= "2014-2015" Then blnPfTo15000 = True
                            Case "NOV"
                                drArr = ds.Tables(0).Select("SalMonth = 'OCT' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "NOV"
                                If cboFinancialYear.Text >= "2014-2015" Then blnPfTo15000 = True
                            Case "DEC"
                                drArr = ds.Tables(0).Select("SalMonth = 'NOV' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "DEC"
                                If cboFinancialYear.Text >= "2014-2015" Then blnPfTo15000 = True
                            Case "JAN"
                                drArr = ds.Tables(0).Select("SalMonth = 'DEC' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "JAN"
                                If cboFinancialYear.Text >= "2014-2015" Then blnPfTo15000 = True
                            Case "FEB"
                                drArr = ds.Tables(0).Select("SalMonth = 'JAN' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "FEB"
                                If cboFinancialYear.Text >= "2014-2015" Then blnPfTo15000 = True
                            Case "MAR"
                                drArr = ds.Tables(0).Select("SalMonth = 'FEB' And FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")
                                strContriMonth = "MAR"
                                If cboFinancialYear.Text >= "2014-2015" Then blnPfTo15000 = True
                        End Select
                        ' A month with no matching salary row inserts nothing. Only the first
                        ' match is used, taken in MonthID order.
                        If drArr.Length > 0 Then
                            StrSql = "insert into [Annual Return Contribution Info](AssesseeNo, FY, ContributionMonth, AmountOfWages, EPF, EPFDiff, PensionFund, RefAdv, NoofServiceDays, Remarks, PFAccountNo, EmployeeID)" & _
                                        " values(@AssesseeNo, @FY, @ContributionMonth, @AmountOfWages, @EPF, @EPFDiff, @PensionFund, @RefAdv, @NoofServiceDays, @Remarks, @PFAccountNo, @EmployeeID)"
                            Dim cmd As New SqlClient.SqlCommand(StrSql, cnTpForms)
                            cmd.Transaction = trnReturn

                            Dim dblEPSCalc As Double = 0
                            cmd.Parameters.Add("@AssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
                            cmd.Parameters.Add("@FY", SqlDbType.NChar).Value = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            cmd.Parameters.Add("@ContributionMonth", SqlDbType.NVarChar).Value = strContriMonth
                            cmd.Parameters.Add("@AmountOfWages", SqlDbType.Float).Value = IIf(IsDBNull(drArr(0).Item("Wages")), 0, drArr(0).Item("Wages"))
                            cmd.Parameters.Add("@EPF", SqlDbType.Float).Value = IIf(IsDBNull(drArr(0).Item("PF")), 0, drArr(0).Item("PF"))
                            ' A null PF counts as 0. The month's PF is added here and again in
                            ' whichever age branch follows, so each month adds twice its PF to the
                            ' total.
                            dbltotalcontri = dbltotalcontri + Val(IIf(IsDBNull(drArr(0).Item("PF")), 0, drArr(0).Item("PF")))
                            ' From age 58, the whole PF amount goes to the difference column and
                            ' the pension is 0.
                            If (intAgeYear >= 58) Then
                                cmd.Parameters.Add("@EPFDiff", SqlDbType.Float).Value = IIf(IsDBNull(drArr(0).Item("PF")), 0, drArr(0).Item("PF"))
                                dbltotalcontri = dbltotalcontri + Val(IIf(IsDBNull(drArr(0).Item("PF")), 0, drArr(0).Item("PF")))

                                cmd.Parameters.Add("@PensionFund", SqlDbType.Float).Value = 0
                            Else
                                dbltotalcontri = dbltotalcontri + Val(IIf(IsDBNull(drArr(0).Item("PF")), 0, drArr(0).Item("PF")))

                                ' The pension share is 8.33% of wages, rounded with Math.Round's
                                ' default to-even rule. For wages 20000 it is round(1666) = 1666.
                                dblEPSCalc = Math.Round(0.0833 * IIf(IsDBNull(drArr(0).Item("Wages")), 0, drArr(0).Item("Wages")))
                                If blnPfTo15000 = True Then
                                    ' With a branch rate of 12 and wages 20000, 1666 exceeds 1250.
                                    ' The difference is round(2400) - 1250 = 1150 and the pension
                                    ' is 1250. For wages 10000, the difference is 1200 - 833 = 367
                                    ' and the pension is 833.
                                    If dblEPSCalc > 1250 Then
                                        ' Wages are read through ToString and Val here, so a null
                                        ' Wages becomes 0 without the IsDBNull test used
                                        ' elsewhere.
                                        cmd.Parameters.Add("@EPFDiff", SqlDbType.Float).Value = (Math.Round((((Me.dblBranchPFContributionRate) / 100) * (Val(drArr(0).Item("Wages").ToString))))) - 1250
                                        cmd.Parameters.Add("@PensionFund", SqlDbType.Float).Value = 1250
                                    Else
                                        cmd.Parameters.Add("@EPFDiff", SqlDbType.Float).Value = (Math.Round((((Me.dblBranchPFContributionRate) / 100) * (Val(drArr(0).Item("Wages").ToString))))) - dblEPSCalc
                                        cmd.Parameters.Add("@PensionFund", SqlDbType.Float).Value = dblEPSCalc
                                    End If
                                Else
                                    ' Under the 541 cap with rate 12 and wages 10000, the pension
                                    ' of 833 is capped. The difference is round(367) + 833 - 541 =
                                    ' 659 and the pension is 541. For wages 6000 below the cap,
                                    ' the difference is round(220.2) = 220 and the pension is 500.
                                    If dblEPSCalc > 541 Then
                                        cmd.Parameters.Add("@EPFDiff", SqlDbType.Float).Value = Math.Round(((dblBranchPFContributionRate - 8.33) / 100) * IIf(IsDBNull(drArr(0).Item("Wages")), 0, drArr(0).Item("Wages"))) + dblEPSCalc - 541
                                        cmd.Parameters.Add("@PensionFund", SqlDbType.Float).Value = 541
                                    Else

                                        cmd.Parameters.Add("@EPFDiff", SqlDbType.Float).Value = Math.Round(((dblBranchPFContributionRate - 8.33) / 100) * IIf(IsDBNull(drArr(0).Item("Wages")), 0, drArr(0).Item("Wages")))
                                        cmd.Parameters.Add("@PensionFund", SqlDbType.Float).Value = dblEPSCalc
                                    End If
                                End If
                            End If
                            ' Refund, service days and remarks are always written as fixed
                            ' defaults; the remark is a single space.
                            cmd.Parameters.Add("@RefAdv", SqlDbType.Float).Value = 0
                            cmd.Parameters.Add("@NoofServiceDays", SqlDbType.Float).Value = 0
                            cmd.Parameters.Add("@Remarks", SqlDbType.Text).Value = " "
                            ' The PF account comes from the employee row, not the salary row, so
                            ' every month for an employee carries the same account.
                            cmd.Parameters.Add("@PFAccountNo", SqlDbType.VarChar).Value = IIf(IsDBNull(drow.Item("PFAccountNo")) = True, "", drow.Item("PFAccountNo"))
                            cmd.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = intEmpId.ToString
                            cmd.ExecuteNonQuery()
                        End If
                    Next

                    Dim strLeavingDate1 As String = Nothing
                    ' The summary row is written even when no month matched. In that case
                    ' TotalContribution is 0.
                    strLeavingDate1 = "Insert into AnnualReturn2BasicInfo(AssesseeNo,FinancialYear,AccountNo,Name,FatherName,EmployeeID,CurrencyPeriodFrom,CurrencyPeriodTo,EstablishmentName,EsttAddr1,EsttAddr2,StatutoryRate,VoluntaryRate,AccNo,TotalContribution,LeavingDate,ReasonForLeaving) Values(@AssesseeNo,@FinancialYear,@AccountNo,@Name,@FatherName,@EmployeeID,@CurrencyPeriodFrom,@CurrencyPeriodTo,@EstablishmentName,@EsttAddr1,@EsttAddr2,@StatutoryRate,@VoluntaryRate,@AccNo,@TotalContribution,@LeavingDate,@ReasonForLeaving)"

                    Dim cmdBasicInfo As New SqlCommand(strLeavingDate1, cnTpForms)
                    cmdBasicInfo.Transaction = trnReturn

                    cmdBasicInfo.Parameters.Add("@AssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo.ToString
                    ' For 2015-2016 this stores 01/04/2015 to 31/03/2016.
                    cmdBasicInfo.Parameters.Add("@CurrencyPeriodFrom", SqlDbType.Char).Value = "01/04/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    ' The period end uses the last four characters of the combo text, while the
                    ' year key uses the first four.
                    cmdBasicInfo.Parameters.Add("@CurrencyPeriodTo", SqlDbType.Char).Value = "31/03/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    cmdBasicInfo.Parameters.Add("@FinancialYear", SqlDbType.NChar).Value = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    cmdBasicInfo.Parameters.Add("@AccountNo", SqlDbType.VarChar).Value = IIf(IsDBNull(drow.Item("PFAccountNo")) = True, "", drow.Item("PFAccountNo"))
                    cmdBasicInfo.Parameters.Add("@Name", SqlDbType.VarChar).Value = IIf(IsDBNull(drow.Item("Name")) = True, "", drow.Item("Name"))
                    cmdBasicInfo.Parameters.Add("@FatherName", SqlDbType.VarChar).Value = IIf(IsDBNull(drow.Item("FatherName")) = True, "", drow.Item("FatherName"))
                    cmdBasicInfo.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = Val(IIf(IsDBNull(drow.Item("EmployeeID")) = True, "", drow.Item("EmployeeID")))
                    cmdBasicInfo.Parameters.Add("@EstablishmentName", SqlDbType.VarChar).Value = strDeductorName
                    cmdBasicInfo.Parameters.Add("@EsttAddr1", SqlDbType.VarChar).Value = address1
                    cmdBasicInfo.Parameters.Add("@EsttAddr2", SqlDbType.VarChar).Value = address2
                    ' The rate is rounded to two places and suffixed with a percent sign, so 12 is
                    ' stored as "12%".
                    cmdBasicInfo.Parameters.Add("@StatutoryRate", SqlDbType.VarChar).Value = Math.Round(dblBranchPFContributionRate, 2) & "%"
                    cmdBasicInfo.Parameters.Add("@VoluntaryRate", SqlDbType.VarChar).Value = Me.txtVoluntaryRate.Text
                    cmdBasicInfo.Parameters.Add("@AccNo", SqlDbType.VarChar).Value = IIf(IsDBNull(drow.Item("PFAccountNo")) = True, "", drow.Item("PFAccountNo")).ToString
                    cmdBasicInfo.Parameters.Add("@TotalContribution", SqlDbType.Float).Value = dbltotalcontri
                    If IsDate(strLeavingDate) = True Then
                        ' The blank-out test uses the second year of the text. For "2015-2016", a
                        ' leaving date on or after 01/03/2016 is stored as "". Earlier dates are
                        ' stored as read, and text that is not a date is stored as read too.
                        If DateValue(strLeavingDate) >= DateValue("01/03/" & cboFinancialYear.Text.Substring(5, 4)) Then
                            cmdBasicInfo.Parameters.Add("@LeavingDate", SqlDbType.Char).Value = ""
                        Else
                            cmdBasicInfo.Parameters.Add("@LeavingDate", SqlDbType.Char).Value = IIf(IsDBNull(drow.Item("LeavingDate")) = True, "", drow.Item("LeavingDate"))
                        End If
                    Else
                        cmdBasicInfo.Parameters.Add("@LeavingDate", SqlDbType.Char).Value = IIf(IsDBNull(drow.Item("LeavingDate")) = True, "", drow.Item("LeavingDate"))
                    End If

                    cmdBasicInfo.Parameters.Add("@ReasonForLeaving", SqlDbType.Char).Value = ""
                    cmdBasicInfo.ExecuteNonQuery()

                End If
            Next
            ' The commit runs only after every employee is processed, so the deletes and all
            ' inserts become visible together.
            trnReturn.Commit()
            MsgBox("Completed Sucessfully", MsgBoxStyle.Information)
        Catch ex As Exception
            ' Any failure stops the run and is logged; rows already deleted or inserted are
            ' rolled back.
            If trnReturn IsNot Nothing AndAlso trnReturn.Connection IsNot Nothing Then trnReturn.Rollback()
            ' No success message is shown on failure; the full exception text goes to LogError
            ' with this handler's name.
            LogError(ex.ToString, "btnBulkMonPayDet_Click", True)
        End Try
    End Sub

End Class
