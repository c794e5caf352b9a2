' Computes and prints an EPF challan form from the values typed into this form. When any
' penal-damages box changes, the handler recalculates the penal total and the five Part 1 column
' totals. When a subscriber count changes, a second handler derives the employer shares and the
' two administration charges from the account 1 wages, using rates chosen by assessment year and
' month. Both handlers set the shared blnUpdate flag. PopulateChallanForEPF passes each form value
' to SetCrText for a named object on crChallanFormEPF, and the save button calls SavdeData only
' once a year and a month are selected.
Imports System.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System
Imports System.Data.OleDb
Imports WORD = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop

Partial Public Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Val gives 0 for blank or non-numeric text, so empty boxes count as zero, and text such as
    ''' "12abc" counts as 12. For penal values 10, 20, 0, 0 and 5, the penal total is 35. Column 4
    ''' adds no administration or inspection term. The Double sums are converted back to text when
    ''' assigned.
    ''' </summary>
    Private Sub txtPenalDamages1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPenalDameges2.TextChanged, txtPenalDamages1.TextChanged, txtPenalDamages5.TextChanged, txtpenalDamages4.TextChanged, txtPenalDamages3.TextChanged
        txtPenalDamages6.Text = Val(txtPenalDamages1.Text) + Val(txtPenalDameges2.Text) + Val(txtPenalDamages3.Text) + Val(txtpenalDamages4.Text) + Val(txtPenalDamages5.Text)
        txtpart1Total1.Text = Val(txtEmployerContShare1.Text) + Val(txtEmployeeContShare1.Text) + Val(txtPenalDamages1.Text) + Val(txtMiscPaY1.Text) + Val(txtInterest1.Text)
        txtPart1Total2.Text = Val(txtADM1.Text) + Val(txtINSP1.Text) + Val(txtPenalDameges2.Text) + Val(txtInterest2.Text) + Val(txtMiscPay2.Text)
        txtPart1Total3.Text = Val(txtEmployerContShare2.Text) + Val(txtEmployeeContShare2.Text) + Val(txtPenalDamages3.Text) + Val(txtInterest10.Text) + Val(txtMiscPay3.Text)
        txtPart1Total4.Text = Val(txtEmployerContShare3.Text) + Val(txtpenalDamages4.Text) + Val(txtInterest21.Text) + Val(txtMiscPay4.Text)
        txtPart1Total5.Text = Val(txtADM2.Text) + Val(txtINSP2.Text) + Val(txtPenalDamages5.Text) + Val(txtInterest22.Text) + Val(txtMiscPay5.Text)
        blnUpdate = True

    End Sub
    ''' <summary>
    ''' Only txtTotalWagesAC1 drives every result, although three subscriber boxes raise this event.
    ''' With wages of 100000 and a branch rate of 12, share 1 is 12000 - 8330 = 3670, share 2 is
    ''' 8330 and share 3 is 500. Math.Round rounds halves to even by default. The Part 1 totals are
    ''' not recalculated here; only the penal-damages handler recalculates them.
    ''' </summary>
    Private Sub txtTotalSubscriberAC1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalSubscriberAc21.TextChanged, txtTotalSubscriberAc10.TextChanged, txtTotalSubscriberAC1.TextChanged
        blnUpdate = True
        txtEmployerContShare1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * dblBranchPFContributionRate / 100) - Math.Round(Val(0.0833 * Val(txtTotalWagesAC1.Text)))
        txtEmployerContShare2.Text = Math.Round(Val(0.0833 * Val(txtTotalWagesAC1.Text)))
        txtEmployerContShare3.Text = Math.Round(Val(0.005 * Val(txtTotalWagesAC1.Text)))

        ' The years are compared as strings. Every entry has the same "YYYY-YYYY" length, so text
        ' order matches year order. From 2019-2020 the charge is 0.5% of wages with a floor of
        ' 500, or 75 when the employee share is zero. For example, wages of 60000 give 300, which
        ' is raised to 500. The employee share is read as it stands at this moment.
        If cboAY.Text >= "2019-2020" Then
            txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.005)
            If Val(txtADM1.Text) < 500 Then
                If Val(txtEmployeeContShare1.Text) = 0 Then
                    txtADM1.Text = "75"
                Else
                    txtADM1.Text = "500"
                End If
            End If
        ElseIf cboAY.Text >= "2017-2018" Then
            ' For 2017-2018 and 2018-2019, the 0.5% rule applies only in 2018-2019 from month
            ' index 2 onward. Every other case in these two years uses 0.65% with a floor of 500.
            If cboAY.Text = "2018-2019" And cboMonth.SelectedIndex >= 2 Then
                txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.005)
                If Val(txtADM1.Text) < 500 Then
                    If Val(txtEmployeeContShare1.Text) = 0 Then
                        txtADM1.Text = "75"
                    Else
                        txtADM1.Text = "500"
                    End If
                End If
            Else
                txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.0065)
                If Val(txtADM1.Text) < 500 Then txtADM1.Text = "500"
            End If
        ElseIf cboMonth.SelectedIndex >= 9 And cboAY.Text = "2014-2015" Then
            ' In 2014-2015, from month index 9 onward, the charge is 0.85% with a floor of 500.
            txtADM1.Text = Math.Round(Val(0.0085 * Val(txtTotalWagesAC1.Text)))
            If Val(txtADM1.Text) < 500 Then txtADM1.Text = "500"
        ElseIf cboAY.Text >= "2015-2016" Then
            ' This branch covers 2015-2016 and 2016-2017 at the same 0.85% rate with a floor of
            ' 500.
            txtADM1.Text = Math.Round(Val(0.0085 * Val(txtTotalWagesAC1.Text)))
            If Val(txtADM1.Text) < 500 Then txtADM1.Text = "500"
        Else
            ' Earlier periods use 1.1% with no floor.
            txtADM1.Text = Math.Round(Val(0.011 * Val(txtTotalWagesAC1.Text)))
        End If

        ' The second administration charge is 0.01% of wages. It has a floor of 200 for late
        ' 2014-2015 and for 2015-2016 to 2016-2017, and is zero from 2017-2018. For example, wages
        ' of 100000 give 10, which is raised to 200. Earlier periods have no floor.
        If cboMonth.SelectedIndex >= 9 And cboAY.Text = "2014-2015" Then
            txtADM2.Text = Math.Round(Val(0.0001 * Val(txtTotalWagesAC1.Text)))
            If Val(txtADM2.Text) < 200 Then txtADM2.Text = "200"
        ElseIf cboAY.Text >= "2017-2018" Then
            txtADM2.Text = 0
        ElseIf cboAY.Text >= "2015-2016" Then
            txtADM2.Text = Math.Round(Val(0.0001 * Val(txtTotalWagesAC1.Text)))
            If Val(txtADM2.Text) < 200 Then txtADM2.Text = "200"
        Else
            txtADM2.Text = Math.Round(Val(0.0001 * Val(txtTotalWagesAC1.Text)))
        End If
    End Sub

    ''' <summary>
    ''' The payment date is split into two-digit day, month and year strings so that each digit can
    ''' fill its own report box. "  /  /" is the mask text when no date has been entered. In that
    ''' case the strings stay Nothing, Len returns 0, and the Left and Right calls yield empty
    ''' digits.
    ''' </summary>
    Private Sub PopulateChallanForEPF()
        Dim strDay, strMonth, strYear As String
        Dim iDay As Integer
        If Not mskDateOfPayment.Text = "  /  /" Then
            ' The masked text is converted to a Date using the current culture. A date of 5/3/2021
            ' becomes "05", "03" and "2021".
            iDay = DateAndTime.Day(mskDateOfPayment.Text)
            strDay = iDay.ToString
            iDay = Month(mskDateOfPayment.Text)
            strMonth = iDay.ToString
            iDay = Year(mskDateOfPayment.Text)
            strYear = iDay.ToString
        End If
        If Len(strDay) = 1 Then
            strDay = "0" + strDay
        End If
        If Len(strMonth) = 1 Then
            strMonth = "0" + strMonth
        End If
        SetCrText(crChallanFormEPF, "txtEstablishmentCode", txtEstablishmentCode.Text)
        SetCrText(crChallanFormEPF, "txtAccountGroupNo", txtAccountGroupNo.Text)
        If optCheque.Checked Then
            ' The character is written only into the chosen payment-mode field, either cheque or
            ' cash.
            SetCrText(crChallanFormEPF, "txtCHQ", "ü")
        Else
            SetCrText(crChallanFormEPF, "txtCash", "ü")
        End If

        ' Only the last two digits of the year are printed, so 2021 becomes "21".
        strYear = Strings.Right(strYear, 2)
        SetCrText(crChallanFormEPF, "txtEmployeeShareMonth1", txtEmployeeShareMonth1.Text)
        SetCrText(crChallanFormEPF, "txtEmployeeShareMonth2", txtEmployeeShareMonth2.Text)
        SetCrText(crChallanFormEPF, "txtEmployerShareMonth1", txtEMployerShareMonth1.Text)
        SetCrText(crChallanFormEPF, "txtEmployerShareMonth2", txtEmployerShareMonth2.Text)
        SetCrText(crChallanFormEPF, "txtEmployeeShareYear1", txtEmployeeShareYear1.Text)
        SetCrText(crChallanFormEPF, "txtEmployeeShareYear2", txtEmployeeShareYear2.Text)
        SetCrText(crChallanFormEPF, "txtEmployerShareYear1", txtEmployerShareYear1.Text)
        SetCrText(crChallanFormEPF, "txtEmployerShare2", txtEmployerShareYear2.Text)

        ' Each digit goes to a separate report field. "05" gives "0" and "5".
        SetCrText(crChallanFormEPF, "txtPaymentDate1", Strings.Left(strDay, 1))
        SetCrText(crChallanFormEPF, "txtPaymentDate2", Strings.Right(strDay, 1))
        SetCrText(crChallanFormEPF, "txtPaymentMonth1", Strings.Left(strMonth, 1))
        SetCrText(crChallanFormEPF, "txtPaymentMonth2", Strings.Right(strMonth, 1))
        SetCrText(crChallanFormEPF, "txtPaymentMonth2", Strings.Right(strMonth, 1))
        SetCrText(crChallanFormEPF, "txtPaymentYear1", Strings.Left(strYear, 1))
        SetCrText(crChallanFormEPF, "txtPaymentYear2", Strings.Right(strYear, 1))

        SetCrText(crChallanFormEPF, "txtTotalSubscriberSC1", txtTotalSubscriberAC1.Text)
        SetCrText(crChallanFormEPF, "txtTotalSubscriberAC10", txtTotalSubscriberAc10.Text)
        SetCrText(crChallanFormEPF, "txtTotalSubscriberAC21", txtTotalSubscriberAc21.Text)
        SetCrText(crChallanFormEPF, "txtAC1Wages", txtTotalWagesAC1.Text)
        SetCrText(crChallanFormEPF, "txtAC10Wages", txtTotalWagesAc10.Text)
        SetCrText(crChallanFormEPF, "txtAC21Wages", txtTotalWagesAc21.Text)

        SetCrText(crChallanFormEPF, "txtPart1Amount", txtTotalPart1.Text)
        SetCrText(crChallanFormEPF, "txtEmprC1", txtEmployerContShare1.Text)
        SetCrText(crChallanFormEPF, "txtEmprC2", txtEmployerContShare2.Text)
        SetCrText(crChallanFormEPF, "txtEmprC3", txtEmployerContShare3.Text)
        SetCrText(crChallanFormEPF, "txtEmprC4", txtEmpoyerContShare4.Text)
        SetCrText(crChallanFormEPF, "txtEmpC1", txtEmployeeContShare1.Text)
        SetCrText(crChallanFormEPF, "txtEmpC2", txtEmployeeContShare2.Text)
        SetCrText(crChallanFormEPF, "txtEmpC3", txtEmployeeContShare3.Text)
        SetCrText(crChallanFormEPF, "txtAdm1", txtADM1.Text)
        SetCrText(crChallanFormEPF, "txtADm2", txtADM2.Text)
        SetCrText(crChallanFormEPF, "txtAdm3", txtADM3.Text)
        SetCrText(crChallanFormEPF, "txtInsp1", txtINSP1.Text)
        SetCrText(crChallanFormEPF, "txtInsp2", txtINSP2.Text)
        SetCrText(crChallanFormEPF, "txtInsp3", txtINSP3.Text)
        SetCrText(crChallanFormEPF, "txtPenalDamages1", txtPenalDamages1.Text)
        SetCrText(crChallanFormEPF, "txtPenalDamages2", txtPenalDameges2.Text)
        SetCrText(crChallanFormEPF, "txtPenalDamages3", txtPenalDamages3.Text)
        SetCrText(crChallanFormEPF, "txtPenalDamages4", txtpenalDamages4.Text)
        SetCrText(crChallanFormEPF, "txtPenalDamages5", txtPenalDamages5.Text)
        SetCrText(crChallanFormEPF, "txtPenalDamages6", txtPenalDamages6.Text)
        SetCrText(crChallanFormEPF, "txtMiscpay1", txtMiscPaY1.Text)
        SetCrText(crChallanFormEPF, "txtMiscPay2", txtMiscPay2.Text)
        SetCrText(crChallanFormEPF, "txtMiscPay3", txtMiscPay3.Text)
        SetCrText(crChallanFormEPF, "txtMiscPay4", txtMiscPay4.Text)
        SetCrText(crChallanFormEPF, "txtMiscpay5", txtMiscPay5.Text)
        SetCrText(crChallanFormEPF, "txtMiscPay6", txtMiscPay6.Text)
        SetCrText(crChallanFormEPF, "txtPart1Total1", txtpart1Total1.Text)
        SetCrText(crChallanFormEPF, "txtPart1Total2", txtPart1Total2.Text)
        SetCrText(crChallanFormEPF, "txtPart1Total3", txtPart1Total3.Text)
        SetCrText(crChallanFormEPF, "txtPart1Total4", txtPart1Total4.Text)
        SetCrText(crChallanFormEPF, "txtPart1Total5", txtPart1Total5.Text)
        SetCrText(crChallanFormEPF, "txtPart1Total6", txtPart1Total6.Text)
        SetCrText(crChallanFormEPF, "txtPart1AmountinRs", txtPart1AmountInRs.Text)
        SetCrText(crChallanFormEPF, "txtpart1EstablishmentName", txtPart1Establishmentname.Text)
        SetCrText(crChallanFormEPF, "txtPart1Addr1", txtPart1Addr1.Text)
        SetCrText(crChallanFormEPF, "txtPart1Addr2", txtPart1Addr2.Text)
        SetCrText(crChallanFormEPF, "txtPart1DepositorName", txtPart1DepositerName.Text)
        SetCrText(crChallanFormEPF, "txtPart1AmountRecived", txtPart1AmountReceived.Text)
        ' Optional dates are passed on only when entered; otherwise this method leaves the report
        ' object alone.
        If Not mskPart1Presentationdate.Text = "  /  /" Then
            SetCrText(crChallanFormEPF, "txtPart1Presentationdate", mskPart1Presentationdate.Text)
        End If
        If Not mskPart1RealisationDate.Text = "  /  /" Then
            SetCrText(crChallanFormEPF, "txtPart1RealisationDate", mskPart1RealisationDate.Text)
        End If

        SetCrText(crChallanFormEPF, "txtPart1BranchName", txtpart1Branchname.Text)
        SetCrText(crChallanFormEPF, "txtPart1BranchCode", txtPart1BSRCode.Text)
        SetCrText(crChallanFormEPF, "txtPart1BANKName", txtpart1BankName.Text)
        SetCrText(crChallanFormEPF, "txtPart1CHQNo", txtPart1ChqNo.Text)
        If Not mskPart1ChqDate.Text = "  /  /" Then
            SetCrText(crChallanFormEPF, "txtPART1DATE", mskPart1ChqDate.Text)
        End If

        SetCrText(crChallanFormEPF, "txtInteres1", txtInterest1.Text)
        SetCrText(crChallanFormEPF, "txtInteres2", txtInterest2.Text)
        SetCrText(crChallanFormEPF, "txtInteres10", txtInterest10.Text)
        SetCrText(crChallanFormEPF, "txtInteres21", txtInterest21.Text)
        SetCrText(crChallanFormEPF, "txtInterest22", txtInterest22.Text)
        SetCrText(crChallanFormEPF, "txtTotalInterest", txtInterestTotal.Text)
        ' The branch name is printed only when an entry after index 0 is selected. Otherwise the
        ' object is suppressed, so no stale text shows.
        If cboBranch.SelectedIndex > 0 Then
            SetCrText(crChallanFormEPF, "txtBranch", cboBranch.Text)
            crChallanFormEPF.ReportDefinition.ReportObjects("txtBranch").ObjectFormat.EnableSuppress = False
        Else
            crChallanFormEPF.ReportDefinition.ReportObjects("txtBranch").ObjectFormat.EnableSuppress = True
        End If

    End Sub

    ''' <summary>
    ''' Saving is attempted only when both an assessment year and a month are selected.
    ''' </summary>
    Private Sub cmdSave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave1.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Exit Sub inside Try still runs Finally, so the cursor is restored on an early exit.
            If cboAY.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
            SavdeData()
        Catch ex As Exception
            ' Any exception is logged under the handler name instead of reaching the user
            ' unhandled.
            LogError(ex.Message, "cmdSave_Click", True)
        Finally
            ' The shared command fields are cleared after every attempt, whether it succeeded or
            ' failed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Cursor = Cursors.Default
        End Try

    End Sub

End Class
