' Fills the employee PF challan boxes for one month and year from saved salary rows, using two
' database passes with the same filter. The first pass reads employees whose wages are above zero
' and at most 15000. The second reads those above 15000. Both passes add into the same wage
' totals, subscriber counts and share totals, and the second reuses the contribution rate picked
' in the first, so their order matters. After both passes the employer shares are made to add up
' to the total employer share, and administration charges are derived from the wage totals by year
' and month.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads the branch box, branch list, state, registration number, year and month selections,
    ''' and writes results to the total, share and charge boxes. Errors are logged under this
    ''' method's name instead of being raised.
    ''' </summary>
    Private Sub LoadEmployerWagesNew()

        ' Both lists start as Nothing, which VB string comparison treats as equal to "", so the
        ' first element opens the list without a leading comma.
        Dim strListOfBrn As String, strListOfBrn2 As String
        Try
            lblStatus.Text = "Filled from Computation"
            lblStatus.Visible = True

            ' Share 1 collects the employer part left after the 8.33 percent portion, and share 2
            ' collects that portion (or a flat 1250 for wages above 15000). The total employer
            ' share is summed separately and used to reconcile them at the end.
            Dim dblEmployerContShare1 As Double = 0, dblEmployerContShare2 As Double = 0
            Dim dblTotalSubscriberAc10 As Double, dblTotalSubscriberAc21 As Double, dblTotalWagesAc10 As Double, dblTotalWagesAc21 As Double, dblTotalWagesAc1 As Double, dblTotalEmployeeShare As Double = 0, dblTotalEmployeeShare2 As Double = 0
            Dim intCounter As Integer, arrBranch As String(), intCounter2 As Integer, dblOAreaAdjustment As Double, dblOAreaAdjustment2 As Double
            Dim dblDiscontinued As Double, dblEmployer As Double, dblTotalEmployerShare2 As Double
            Dim dblWages As Double, dblVPF As Double = 0, dblPF As Double = 0, dblTotalPF As Double, dateOfBirth As String
            Dim dblAge As Double, dblPF10 As Double
            dblDiscontinued = 0
            dblTotalEmployerShare2 = 0
            dblTotalWagesAc21 = 0

            ' Builds a quoted SQL list from the comma-separated branch text, skipping "ALL" and
            ' doubling apostrophes. For example, "North, O'Hara" gives 'NORTH','O''HARA'.
            arrBranch = Split(txtChallanBranch.Text, ",")
            For intCounter = 0 To arrBranch.Length - 1
                If UCase(Trim(arrBranch(intCounter))) <> "ALL" Then

                    If strListOfBrn = "" Then
                        strListOfBrn = "'" & Replace(UCase(Trim(arrBranch(intCounter))), "'", "''") & "'"
                    Else
                        strListOfBrn = strListOfBrn & ",'" & Replace(UCase(Trim(arrBranch(intCounter))), "'", "''") & "'"
                    End If
                End If
            Next

            ' Starts at index 1, so the first list item is never included. It takes every item
            ' whether checked or not, and items are quoted as they stand, without upper-casing.
            For intCounter = 1 To chklstBranchList.Items.Count - 1
                If strListOfBrn2 = "" Then
                    strListOfBrn2 = "'" & Replace(chklstBranchList.Items(intCounter), "'", "''") & "'"
                Else
                    strListOfBrn2 = strListOfBrn2 & ",'" & Replace(chklstBranchList.Items(intCounter), "'", "''") & "'"
                End If
            Next

            ' The outer where on p.DeductorId keeps only salary rows that have a matching
            ' EmployeeInfo record. FY is the first four characters of the year text, so
            ' "2019-2020" gives FY '2019'.
            StrSql = "select IsNull(p.DOB,'') as DOB,p.EmployeeId,q.* from [EmployeeInfo] p " &
                     "Right Join (Select EmployeeId,Wages From [Monthly Salary Details] " &
                     "Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "' " &
                     "And FY='" & Replace(Microsoft.VisualBasic.Left(cboAY.Text, 4), "'", "''") & "' " &
                     "And  Upper(SalMonth)='" & Replace(cboMonth.Text, "'", "''") & "' " &
                     "And Wages > 0 " &
                     "And Wages Is Not Null " &
                     "And Wages <= 15000 And PF > 0 And PF Is Not Null " &
                     "And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q " &
                     "on p.EmployeeId = q.EmployeeId " &
                     "where p.DeductorId = '" & intDeductorId.ToString & "' "

            ' Only one filter applies: state first, then registration number, then the plain
            ' branch list. Each mode also picks the contribution rate. When no master row matches,
            ' the rate is 12.
            If chkStateWise.Checked = True Then
                ' strListOfBrn holds quoted names, so only an empty list reaches the first case.
                ' There, the whole branch list is used when a state is selected, and no branch
                ' filter is added otherwise.
                Select Case Trim(strListOfBrn)
                    Case "", "ALL"
                        If cboState.SelectedIndex >= 0 Then
                            StrSql = StrSql & " And q.EmployeeID In " &
                                              "(Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " " &
                                              "And Upper(Branch) In (" & strListOfBrn2 & "))"
                        Else
                            StrSql = StrSql
                        End If
                    Case Else
                        StrSql = StrSql & " And q.EmployeeID In " &
                                              "(Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " " &
                                              "And Upper(Branch) In (" & strListOfBrn & "))"
                End Select

                ' DataTable.Select filters the PF master rows by the state text, and the first
                ' match supplies the rate. A null rate in that row also falls back to 12, and Val
                ' turns the stored value into a number.
                If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'").Length > 0 Then
                    dblBranchPFContributionRate = Val(IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0).Item("PFContributionRate")))
                Else
                    dblBranchPFContributionRate = 12
                End If
            Else

                If chkRegistrationNoWise.Checked = True Then
                    Dim intRegistrationNo As Integer = cboRegistrationNo.SelectedIndex

                    If intRegistrationNo = -1 Then
                        StrSql = StrSql
                    Else
                        ' Filters by employee state: only the states listed in Deductor PF Details
                        ' under the chosen registration number for this assessee qualify.
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeID From EmployeeInfo Where " &
                                         "DeductorId=" & intDeductorId.ToString & " And State IN " &
                                         "(Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = '" & Replace(cboRegistrationNo.Text, "'", "''") & "'))"

                    End If

                    ' The rate lookup uses the combo text even when no registration number is
                    ' selected and the query was left unfiltered.
                    If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFRegistrationNo='" & cboRegistrationNo.Text & "'").Length > 0 Then
                        dblBranchPFContributionRate = Val(IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFRegistrationNo='" & cboRegistrationNo.Text & "'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFRegistrationNo='" & cboRegistrationNo.Text & "'")(0).Item("PFContributionRate")))
                    Else
                        dblBranchPFContributionRate = 12
                    End If


                Else


                    If Trim(strListOfBrn) <> "" Then
                        StrSql = StrSql & " And q.EmployeeID In " &
                                          "(Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " " &
                                          "And Upper(Branch) In (" & strListOfBrn & "))"
                    End If

                    ' The filter matches master rows whose PFState is null, so in branch mode the
                    ' stateless master row supplies the rate.
                    If frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
                        dblBranchPFContributionRate = Val(IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate")))
                    Else
                        dblBranchPFContributionRate = 12
                    End If

                End If

            End If

            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' A timeout of zero lets the command run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            intCounter = 0
            ' intCounter counts the rows read in this pass and intCounter2 counts those under 58;
            ' both feed the subscriber boxes. intCounter2 is not reset between passes, so the
            ' second pass keeps adding to it.
            Do While sqlReaderTPForms.Read
                dblAge = 0


                ' A null DOB is replaced by the current date. When DOB is not a date, dblAge stays
                ' 0 and the employee is treated as under 58.
                If IIf(IsDBNull(sqlReaderTPForms.Item("DOB")) = True, Date.Now, sqlReaderTPForms.Item("DOB")) <> Nothing Then
                    If IsDate(IIf(IsDBNull(sqlReaderTPForms.Item("DOB")) = True, Date.Now, sqlReaderTPForms.Item("DOB"))) Then
                        Dim StrTemp As String
                        ' JAN and FEB take the second year of the year text. With "2019-2020", Jan
                        ' gives 15-Jan-2020 and Jun gives 15-Jun-2019. MAR measures age to 15-Mar
                        ' of the second year.
                        If cboMonth.Text.ToUpper = "JAN" Or cboMonth.Text.ToUpper = "FEB" Then
                            StrTemp = "15-" & cboMonth.Text & "-" & cboAY.Text.Substring(5)
                        Else
                            StrTemp = "15-" & cboMonth.Text & "-" & cboAY.Text.Substring(0, 4)
                        End If

                        If cboMonth.Text.ToUpper = "MAR" Then
                            ' DateDiff by month counts month boundaries crossed and ignores the
                            ' day, and dividing by 12 gives years. For DOB 20-Jun-1961 and Jun of
                            ' "2019-2020" it counts 696 months, so the age is 58.0 and the
                            ' employee falls in the 58-or-over branch.
                            dblAge = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(sqlReaderTPForms.Item("DOB")) = True, Date.Now, sqlReaderTPForms.Item("DOB"))), CDate("15-" & cboMonth.Text & "-" & cboAY.Text.Substring(5)), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                        Else
                            dblAge = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(sqlReaderTPForms.Item("DOB")) = True, Date.Now, sqlReaderTPForms.Item("DOB"))), CDate(StrTemp), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                        End If
                    End If
                End If

                dblPF = 0
                dblEmployer = 0
                ' Once any row is read, the status label replaces the text set at the start of the
                ' method.
                lblStatus.Text = "Filled From Payment Details."
                lblStatus.Visible = True
                ' In this pass the count box is overwritten with the row number, so it starts at 1
                ' rather than adding to its earlier value.
                txtTotalSubscriberAC1.Text = intCounter + 1


                If dblAge < 58 Then
                    dblTotalWagesAc10 = 0
                    intCounter2 = intCounter2 + 1
                    txtTotalSubscriberAc10.Text = intCounter2
                End If
                ' Account 21 always gets the same count as account 1, including employees aged 58
                ' or over.
                txtTotalSubscriberAc21.Text = txtTotalSubscriberAC1.Text

                ' Adds the rounded wage to the value already in the box, which Val re-parses on
                ' each row.
                txtTotalWagesAC1.Text = Val(txtTotalWagesAC1.Text) + Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms.Item("Wages")), 0, sqlReaderTPForms.Item("Wages"))), 0)

                dblPF = Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms.Item("Wages")), 0, sqlReaderTPForms.Item("Wages"))), 0)
                ' Both the total employer share and employee share 1 grow by the rate applied to
                ' the rounded wage, rounded per employee. With wages 12000 and rate 12, each grows
                ' by 1440.
                dblTotalEmployerShare2 = dblTotalEmployerShare2 + Math.Round(dblPF * dblBranchPFContributionRate / 100, 0)
                dblTotalEmployeeShare = dblTotalEmployeeShare + Math.Round(dblPF * dblBranchPFContributionRate / 100, 0)

                If dblAge < 58 Then
                    txtTotalWagesAc10.Text = Val(txtTotalWagesAc10.Text) + Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms.Item("Wages")), 0, sqlReaderTPForms.Item("Wages"))), 0)
                End If
                ' In this pass account 21 wages mirror account 1 wages, so every wage up to 15000
                ' counts in full.
                txtTotalWagesAc21.Text = txtTotalWagesAC1.Text

                ' At 58 or over, the whole employer share goes to share 1. Under 58, 8.33 percent
                ' goes to share 2 and the rest to share 1: with wages 12000 and rate 12, share 2
                ' gets round(999.6)=1000 and share 1 gets 1440-1000=440.
                If dblAge >= 58 Then
                    dblEmployerContShare1 = dblEmployerContShare1 + Math.Round(dblPF * dblBranchPFContributionRate / 100, 0)
                Else
                    dblEmployerContShare1 = dblEmployerContShare1 + Math.Round(dblPF * dblBranchPFContributionRate / 100, 0) - Math.Round(dblPF * 0.0833, 0)
                    dblEmployerContShare2 = dblEmployerContShare2 + Math.Round(dblPF * 0.0833, 0)
                End If
                intCounter = intCounter + 1
            Loop
            ' The reader is closed before the second command runs on the same connection.
            sqlReaderTPForms.Close()
            sqlCmdTPForms = Nothing
            StrSql = Nothing

            dblAge = 0


            ' Same query as the first pass but for wages above 15000. The branch filters below
            ' mirror the first pass, but the rate is not looked up again.
            StrSql = "select IsNull(p.DOB,'')as DOB,p.EmployeeId,q.* from [EmployeeInfo] p " &
                     "Right Join (Select EmployeeId,Wages From [Monthly Salary Details] " &
                     "Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "' " &
                     "And FY='" & Replace(Microsoft.VisualBasic.Left(cboAY.Text, 4), "'", "''") & "' " &
                     "And  Upper(SalMonth)='" & Replace(cboMonth.Text, "'", "''") & "' " &
                     "And Wages > 15000 And PF > 0 And PF Is Not Null " &
                     "And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q " &
                     "on p.EmployeeId = q.EmployeeId " &
                     "where p.DeductorId = '" & intDeductorId.ToString & "' "

            If chkStateWise.Checked = True Then
                Select Case Trim(strListOfBrn)
                    Case "", "ALL"
                        If cboState.SelectedIndex >= 0 Then
                            StrSql = StrSql & " And q.EmployeeID In " &
                                              "(Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " " &
                                              "And Upper(Branch) In (" & strListOfBrn2 & "))"
                        Else
                            StrSql = StrSql
                        End If
                    Case Else
                        StrSql = StrSql & " And q.EmployeeID In " &
                                              "(Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " " &
                                              "And Upper(Branch) In (" & strListOfBrn & "))"
                End Select

            Else

                If chkRegistrationNoWise.Checked = True Then
                    Dim intRegistrationNo As Integer = cboRegistrationNo.SelectedIndex

                    If intRegistrationNo = -1 Then
                        StrSql = StrSql
                    Else
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeID From EmployeeInfo Where " &
                                         "DeductorId=" & intDeductorId.ToString & " And State IN " &
                                         "(Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = '" & Replace(cboRegistrationNo.Text, "'", "''") & "'))"

                    End If

                Else

                    If Trim(strListOfBrn) <> "" Then
                        StrSql = StrSql & " And q.EmployeeID In " &
                                          "(Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " " &
                                          "And Upper(Branch) In (" & strListOfBrn & "))"
                    End If

                End If
            End If

            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            dblTotalPF = 0


            dateOfBirth = 0
            dblWages = 0 : dblVPF = 0 : dblPF = 0 : dblPF10 = 0 : intCounter = 0
            With sqlReaderTPForms
                ' Age is reset for each record.
                Do While .Read
                    dblAge = 0
                    If IIf(IsDBNull(sqlReaderTPForms.Item("DOB")) = True, Date.Now, sqlReaderTPForms.Item("DOB")) <> Nothing Then
                        If IsDate(IIf(IsDBNull(sqlReaderTPForms.Item("DOB")) = True, Date.Now, sqlReaderTPForms.Item("DOB"))) Then
                            Dim StrTemp As String
                            If cboMonth.Text.ToUpper = "JAN" Or cboMonth.Text.ToUpper = "FEB" Then
                                StrTemp = "15-" & cboMonth.Text & "-" & cboAY.Text.Substring(5)
                            Else
                                StrTemp = "15-" & cboMonth.Text & "-" & cboAY.Text.Substring(0, 4)
                            End If
                            If cboMonth.Text.ToUpper = "MAR" Then
                                dblAge = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(sqlReaderTPForms.Item("DOB")) = True, Date.Now, sqlReaderTPForms.Item("DOB"))), CDate("15-" & cboMonth.Text & "-" & cboAY.Text.Substring(5)), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                            Else
                                dblAge = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(sqlReaderTPForms.Item("DOB")) = True, Date.Now, sqlReaderTPForms.Item("DOB"))), CDate(StrTemp), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                            End If

                        End If
                    End If

                    intCounter = intCounter + 1
                    ' Math.Round with no digit count rounds halves to the even neighbour, as do
                    ' the other rounding calls here.
                    dblWages = Math.Round(Val(IIf(IsDBNull(.Item("Wages")), 0, .Item("Wages"))), 0)

                    ' Here the full wage, not the 15000 ceiling, drives the total employer share
                    ' and employee share 1. With wages 20000 and rate 12, each grows by 2400.
                    dblTotalEmployerShare2 = dblTotalEmployerShare2 + Math.Round(dblWages * dblBranchPFContributionRate / 100, 0)
                    dblTotalEmployeeShare = dblTotalEmployeeShare + Math.Round(dblWages * dblBranchPFContributionRate / 100, 0)

                    If dblAge < 58 Then
                        ' Accounts 10 and 21 add the 15000 ceiling for each employee, while
                        ' account 1 adds the actual wage. With wages 20000, account 1 grows by
                        ' 20000 and the other two by 15000 (account 10 only for employees under
                        ' 58).
                        txtTotalWagesAc10.Text = Math.Round(Val(txtTotalWagesAc10.Text) + 15000, 0)
                    End If
                    txtTotalWagesAc21.Text = Math.Round(Val(txtTotalWagesAc21.Text) + 15000, 0)
                    txtTotalWagesAC1.Text = Math.Round(Val(txtTotalWagesAC1.Text) + dblWages, 0)
                    ' The count continues from the first pass through the text box. The Ac21
                    ' count is set to the AC1 count, and the Ac10 count covers those under 58.
                    txtTotalSubscriberAC1.Text = Val(txtTotalSubscriberAC1.Text) + 1
                    If dblAge < 58 Then intCounter2 = intCounter2 + 1
                    txtTotalSubscriberAc10.Text = intCounter2
                    txtTotalSubscriberAc21.Text = Val(txtTotalSubscriberAC1.Text)

                    ' dblTotalWagesAc1 only accumulates here and is never written to a box.
                    dblTotalWagesAc1 = dblTotalWagesAc1 + dblWages
                    ' At 58 or over, share 1 gets the full rate of the wage plus 1250, and the
                    ' other two totals are only rounded. Any surplus over the total employer share
                    ' is taken out of share 1 by the reconciliation after the loop.
                    If dblAge >= 58 Then

                        dblPF = dblWages * dblBranchPFContributionRate / 100
                        dblPF10 = 0
                        dblEmployerContShare1 = Math.Round(dblEmployerContShare1) + Math.Round(dblPF + dblPF10, 0) + 1250
                        dblEmployerContShare2 = Math.Round(dblEmployerContShare2)
                        dblTotalEmployeeShare2 = Math.Round(dblTotalEmployeeShare2)

                    Else
                        ' Under 58, share 1 gets the rate minus 8.33 percent of the wage, plus
                        ' 8.33 percent of the excess over 15000, and share 2 gets a flat 1250.
                        ' With wages 20000 and rate 12: 2400-1666=734, plus 416.5, rounds to 1150
                        ' (half to even), and 1150+1250 equals the 2400 total.
                        dblPF = Math.Round(dblWages * dblBranchPFContributionRate / 100) - Math.Round(dblWages * 0.0833)
                        dblPF10 = (dblWages - 15000) * 0.0833
                        If dblPF10 < 0 Then dblPF10 = 0
                        dblEmployerContShare1 = Math.Round(dblEmployerContShare1) + Math.Round(dblPF + dblPF10, 0)
                        dblEmployerContShare2 = Math.Round(dblEmployerContShare2) + 1250

                        ' Moves 1.16 percent of the excess over 15000 from employee share 1 to
                        ' employee share 2, unrounded. With wages 20000 that is 58, leaving 2342
                        ' and 58.
                        If dblWages - 15000 > 0 Then
                            dblTotalEmployeeShare = dblTotalEmployeeShare - ((dblWages - 15000) * 0.0116)
                            dblTotalEmployeeShare2 = dblTotalEmployeeShare2 + ((dblWages - 15000) * 0.0116)
                        End If

                    End If
                    dblVPF = 0
                Loop
            End With
            sqlReaderTPForms.Close()

            ' Rounds the boxes once more so they hold whole numbers before the charges below read
            ' them.
            txtTotalWagesAC1.Text = Math.Round(Val(txtTotalWagesAC1.Text), 0)
            txtTotalWagesAc10.Text = Math.Round(Val(txtTotalWagesAc10.Text), 0)
            txtTotalWagesAc21.Text = Math.Round(Val(txtTotalWagesAc21.Text), 0)
            ' Share 1 absorbs any difference, so share 1 plus share 2 equals the total employer
            ' share, and share 2 keeps its computed value. For example, shares of 1200 and 1250
            ' against a total of 2400 bring share 1 down to 1150.
            If dblEmployerContShare1 + dblEmployerContShare2 <> dblTotalEmployerShare2 Then
                If dblTotalEmployerShare2 > dblEmployerContShare1 + dblEmployerContShare2 Then
                    dblEmployerContShare1 = dblEmployerContShare1 + (dblTotalEmployerShare2 - (dblEmployerContShare1 + dblEmployerContShare2))
                ElseIf dblEmployerContShare1 + dblEmployerContShare2 > dblTotalEmployerShare2 Then
                    dblEmployerContShare1 = dblEmployerContShare1 - ((dblEmployerContShare1 + dblEmployerContShare2) - dblTotalEmployerShare2)
                End If
            End If
            txtEmployerContShare1.Text = Math.Round(dblEmployerContShare1, 0)
            txtEmployerContShare2.Text = Math.Round(dblEmployerContShare2, 0)
            ' The year text is compared as a string, which orders same-format "YYYY-YYYY" values
            ' correctly, so "2020-2021" passes. From 2019-2020 on, the charge is 0.5 percent of
            ' account 1 wages: 80000 gives 400, which is raised to 500, or set to 75 when employee
            ' share 1 rounds to 0.
            If cboAY.Text >= "2019-2020" Then
                txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.005)
                If Val(txtADM1.Text) < 500 Then
                    ' Employee share 1 is written only at the end of this method. This test uses
                    ' the running total computed in this run.
                    If Math.Round(dblTotalEmployeeShare, 0) = 0 Then
                        txtADM1.Text = "75"
                    Else
                        txtADM1.Text = "500"
                    End If
                End If
            ElseIf cboAY.Text >= "2017-2018" Then
                If cboAY.Text = "2018-2019" And cboMonth.SelectedIndex >= 2 Then
                    txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.005)
                    If Val(txtADM1.Text) < 500 Then
                        If Math.Round(dblTotalEmployeeShare, 0) = 0 Then
                            txtADM1.Text = "75"
                        Else
                            txtADM1.Text = "500"
                        End If
                    End If
                Else
                    txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.0065)
                    If Val(txtADM1.Text) < 500 Then
                        txtADM1.Text = "500"
                    End If
                End If

            ElseIf cboMonth.SelectedIndex >= 9 And cboAY.Text = "2014-2015" Then
                txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.0085)
                If Val(txtADM1.Text) < 500 Then
                    txtADM1.Text = "500"
                End If
            ElseIf cboAY.Text >= "2015-2016" Then
                txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.0085)
                If Val(txtADM1.Text) < 500 Then
                    txtADM1.Text = "500"
                End If
            Else
                txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.011)
            End If
            ' Share 3 is 0.5 percent of account 21 wages in every year.
            txtEmployerContShare3.Text = Math.Round(Val(txtTotalWagesAc21.Text) * 0.005)
            ' The second charge is 0.01 percent of account 21 wages with a minimum of 200, from
            ' month index 9 of 2014-2015 through 2016-2017. It is zero from 2017-2018 on, and 0.01
            ' percent with no minimum before that; for example, 500000 gives 50, raised to 200.
            If cboMonth.SelectedIndex >= 9 And cboAY.Text = "2014-2015" Then
                txtADM2.Text = Math.Round(Val(txtTotalWagesAc21.Text) * 0.0001)
                If Val(txtADM2.Text) < 200 Then
                    txtADM2.Text = "200"
                End If
            ElseIf cboAY.Text >= "2017-2018" Then
                txtADM2.Text = 0
            ElseIf cboAY.Text >= "2015-2016" Then
                txtADM2.Text = Math.Round(Val(txtTotalWagesAc21.Text) * 0.0001)
                If Val(txtADM2.Text) < 200 Then
                    txtADM2.Text = "200"
                End If
            Else
                txtADM2.Text = Math.Round(Val(txtTotalWagesAc21.Text) * 0.0001)
            End If
            ' Employee shares are rounded to whole numbers only here, so share 2 is the rounded
            ' sum of its unrounded 1.16 percent portions.
            txtEmployeeContShare1.Text = Math.Round(dblTotalEmployeeShare, 0)
            txtEmployeeContShare2.Text = Math.Round(dblTotalEmployeeShare2, 0)

        Catch ex As Exception
            ' An error ends the method with the boxes already filled left as they are; nothing
            ' written so far is undone.
            LogError(ex.Message, "LoadEmployerWagesNew", True)
        Finally
            ' Resets the shared SQL text and command and closes the reader whether or not an error
            ' occurred.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Sub

End Class
