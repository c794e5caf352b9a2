' Handlers for a provident fund challan form. Wage entries are turned into contribution and
' administrative charges, and chained TextChanged handlers carry those figures into the account
' and grand totals; every edit sets blnUpdate so a later New can offer to save. Choosing a year or
' month lists the challans saved for it, which can be deleted or replaced by figures reloaded from
' payments. A state limits the branch checklist and fills the establishment codes. Preview and
' printing both rebuild the shared crChallanFormEPF report through PopulateChallanForEPF before
' showing or labelling it.
#Region "Imports"
Imports Microsoft.Office.Interop.Excel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports Microsoft.Office.Interop
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports Microsoft.Win32
#End Region

Partial Public Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

    'Preview challan
    Private Sub cmdPreview1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview1.Click
        ' The cursor is reset in Finally, so the early exit for an expired trial also restores it.
        Try
            Me.Cursor = Cursors.WaitCursor
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact Example Software Co.", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim frmPreview As New frmRepPreview
            Me.Cursor = Cursors.WaitCursor
            frmPreview.Text = "Combined challan of A/c No. 1,2,10,21 & 22- Employee Provident Fund Organisation "

            crChallanFormEPF = Nothing
            ' The report is rebuilt on every preview, so it always reflects the form's current
            ' values rather than a report made earlier by printing.
            crChallanFormEPF = New ChallanFormForEPF
            PopulateChallanForEPF()

            ' The copy label is hidden in preview; only the printed copies get ORIGINAL to
            ' QUADRIPLICATE text.
            crChallanFormEPF.ReportDefinition.ReportObjects("txtReportStatus").ObjectFormat.EnableSuppress = True

            Dim crPageMargins As CrystalDecisions.Shared.PageMargins
            ' PageMargins is a structure, so this is a copy. The changed margins take effect only
            ' through ApplyPageMargins below.
            crPageMargins = crChallanFormEPF.PrintOptions.PageMargins
            crPageMargins.topMargin = 397
            crPageMargins.leftMargin = 397

            crChallanFormEPF.PrintOptions.ApplyPageMargins(crPageMargins)
            frmPreview.crsReportViewer.ReportSource = crChallanFormEPF
            frmPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "cmdPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub cmdPrint1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact Example Software Co.", MsgBoxStyle.Information)
                Exit Sub
            End If

            If MsgBox("This will print the four copies of challan.If you want to print only one copy print from Preview.Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The print dialog reads which form to produce from the shared bytePrintForm, so it
            ' must be set before frmPrint is shown.
            bytePrintForm = Print_Forms.Form_Challan_For_Employee
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "cmdPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds and fills a fresh report, then stamps the copy label: 1 gives ORIGINAL and 4 gives
    ''' QUADRIPLICATE. Any other value leaves the label as the report defines it. It does not print;
    ''' the caller uses crChallanFormEPF afterwards.
    ''' </summary>
    Public Sub PrintPFChallanInQuadriplicateFashion(ByVal intFashion As Integer)
        crChallanFormEPF = Nothing
        crChallanFormEPF = New ChallanFormForEPF
        PopulateChallanForEPF()


        Select Case intFashion
            Case 1
                SetCrText(crChallanFormEPF, "txtReportStatus", "ORIGINAL")
            Case 2
                SetCrText(crChallanFormEPF, "txtReportStatus", "DUPLICATE")
            Case 3
                SetCrText(crChallanFormEPF, "txtReportStatus", "TRIPLICATE")
            Case 4
                SetCrText(crChallanFormEPF, "txtReportStatus", "QUADRIPLICATE")
        End Select
    End Sub

    'Close challan for PF
    Private Sub cmdClose1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose1.Click
        Me.Close()
    End Sub

    'Populate Total of Cash and Challan fields

    Private Sub txtEmpoyerContShare4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMiscPay6.TextChanged, txtEmployeeContShare3.TextChanged, txtEmpoyerContShare4.TextChanged, txtADM3.TextChanged, txtINSP3.TextChanged
        ' Part 1 grand total. Val turns empty or non-numeric text into 0 and reads only a leading
        ' number, so "12abc" counts as 12. The total is also refreshed when txtEmpoyerContShare4
        ' is rewritten by the employer share handler.
        blnUpdate = True
        txtPart1Total6.Text = Val(txtEmpoyerContShare4.Text) + Val(txtEmployeeContShare3.Text) + Val(txtADM3.Text) + Val(txtINSP3.Text) + Val(txtPenalDamages6.Text) + Val(txtInterestTotal.Text) + Val(txtMiscPay6.Text)
    End Sub

    Private Sub txtEmployerContShare1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployerContShare3.TextChanged, txtEmployerContShare1.TextChanged, txtEmployerContShare2.TextChanged
        blnUpdate = True
        ' Writing txtEmpoyerContShare4 raises the grand total handler above, so one wage edit
        ' ripples from the wages, to the employer shares, to the grand total.
        txtEmpoyerContShare4.Text = Val(txtEmployerContShare1.Text) + Val(txtEmployerContShare2.Text) + Val(txtEmployerContShare3.Text)
        txtpart1Total1.Text = Val(txtEmployerContShare1.Text) + Val(txtEmployeeContShare1.Text) + Val(txtPenalDamages1.Text) + Val(txtMiscPaY1.Text) + Val(txtInterest1.Text)
        txtPart1Total3.Text = Val(txtEmployerContShare2.Text) + Val(txtEmployeeContShare2.Text) + Val(txtPenalDamages3.Text) + Val(txtInterest10.Text) + Val(txtMiscPay3.Text)
        txtPart1Total4.Text = Val(txtEmployerContShare3.Text) + Val(txtpenalDamages4.Text) + Val(txtInterest21.Text) + Val(txtMiscPay4.Text)
    End Sub

    Private Sub txtIntOnSecu1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIntOnSecu1.TextChanged, txtIntOnSec2.TextChanged
        ' Only the two interest boxes trigger these Part 2 sums; edits to the EER or ESS boxes
        ' alone do not recompute them here.
        txtPart2Total1.Text = Val(txtEER1.Text) + Val(txtESS1.Text) + Val(txtIntOnSecu1.Text)
        txtPart2Total6.Text = Val(txtEEr6.Text) + Val(txtESS3.Text) + Val(txtIntOnSec2.Text)
        blnUpdate = True
    End Sub

    Private Sub txtTotalSubscriberAC1_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalSubscriberAC1.TextChanged
        ' Only marks the form as changed; no total depends on this box in these handlers.
        blnUpdate = True
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            ' Year, month and a saved challan must all be chosen; otherwise nothing happens and no
            ' prompt is shown.
            If cboAY.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Or cboChallanList1.SelectedIndex = -1 Then Exit Sub

            If MsgBox("Do you want to delete the Challan For : " & cboMonth.Text & " of F.Y. : " & cboAY.Text, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim strChallan(5) As String
            ' List entries read "ChallanSeqID | Month | Branch", so field 0 is the sequence id,
            ' trimmed of the padding around the bar.
            strChallan = Split(cboChallanList1.Text, "|")
            StrSql = "Delete From [Employee Provident Fund Challan Details] Where AssesseeNo=@AssesseeNo And AY=@AY And Month=@Month And ChallanSeqID=@ChallanSeqID"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intChallanForEPFAssesseeNo)
            ' AY is stored as the first four characters of the year text, e.g. "2019-2020" is
            ' stored as "2019".
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@ChallanSeqID", strChallan(0).ToString.Trim)
            sqlCmdTPForms.ExecuteNonQuery()

            MsgBox("Form deleted successfully.", MsgBoxStyle.Information)
            ' Re-runs the month listing so the deleted challan drops out. If none remain, that
            ' handler resets the form.
            cboMonth_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            ' StrSql and sqlCmdTPForms are shared with other queries, so they are cleared even
            ' when the delete fails.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub cboBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.Click
        ' A click on the branch box toggles the checklist used for multi-branch selection.
        If chklstBranchList.Visible = True Then
            chklstBranchList.Visible = False
        Else
            chklstBranchList.Visible = True
        End If
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        If cboBranch.SelectedIndex <> -1 Then
            ' A branch change reloads the challans for the current year and month.
            cboMonth_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub txtInterest1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInterest1.TextChanged, txtInterest2.TextChanged, txtInterest10.TextChanged, txtInterest21.TextChanged, txtInterest22.TextChanged
        txtInterestTotal.Text = Val(txtInterest1.Text) + Val(txtInterest2.Text) + Val(txtInterest10.Text) + Val(txtInterest21.Text) + Val(txtInterest22.Text)
        txtpart1Total1.Text = Val(txtEmployerContShare1.Text) + Val(txtEmployeeContShare1.Text) + Val(txtPenalDamages1.Text) + Val(txtInterest1.Text) + Val(txtMiscPaY1.Text)
        txtPart1Total2.Text = Val(txtADM1.Text) + Val(txtINSP1.Text) + Val(txtPenalDameges2.Text) + Val(txtInterest2.Text) + Val(txtMiscPay2.Text)
        txtPart1Total3.Text = Val(txtEmployerContShare2.Text) + Val(txtEmployeeContShare2.Text) + Val(txtPenalDamages3.Text) + Val(txtInterest10.Text) + Val(txtMiscPay3.Text)
        txtPart1Total4.Text = Val(txtEmployerContShare3.Text) + Val(txtpenalDamages4.Text) + Val(txtInterest21.Text) + Val(txtMiscPay4.Text)
        txtPart1Total5.Text = Val(txtADM2.Text) + Val(txtINSP2.Text) + Val(txtPenalDamages5.Text) + Val(txtInterest22.Text) + Val(txtMiscPay5.Text)
        txtPart1Total6.Text = Val(txtEmpoyerContShare4.Text) + Val(txtEmployeeContShare3.Text) + Val(txtADM3.Text) + Val(txtINSP3.Text) + Val(txtPenalDamages6.Text) + Val(txtInterestTotal.Text) + Val(txtMiscPay6.Text)
        blnUpdate = True
    End Sub

    Private Sub txtTotalWagesAC1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalWagesAc21.TextChanged, txtTotalWagesAc10.TextChanged, txtTotalWagesAC1.TextChanged
        ' Employer share 1 is the branch rate on account 1 wages, less the part computed on
        ' account 10 wages. With a rate of 10, wages of 10000 on both give 1000 - Round(833) =
        ' 167, and share 2 gets 833. Math.Round rounds halves to the even number.
        txtEmployerContShare1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * dblBranchPFContributionRate / 100) - Math.Round(Val(txtTotalWagesAc10.Text) * 0.0833)
        txtEmployerContShare2.Text = Math.Round(Val(txtTotalWagesAc10.Text) * 0.0833)


        ' Years are compared as "YYYY-YYYY" strings, so with that fixed format the text order
        ' follows the year order. Branches are tested from the newest year band down.
        If cboAY.Text >= "2019-2020" Then
            ' Example: wages of 50000 give 250. This is below 500, so the charge becomes 500, or
            ' 75 when both employer shares are 0. Wages of 200000 give 1000, which stands.
            txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.005)
            If Val(txtADM1.Text) < 500 Then
                ' This uses the employee share this change produces, the sum of employer shares 1
                ' and 2 set above, so the 75 or 500 floor follows the current wages.
                If Val(txtEmployerContShare1.Text) + Val(txtEmployerContShare2.Text) = 0 Then
                    txtADM1.Text = "75"
                Else
                    txtADM1.Text = "500"
                End If
            End If
        ElseIf cboAY.Text >= "2017-2018" Then
            ' Within 2018-2019, month index 2 onward uses the 0.005 rate with the 75 or 500 floor.
            ' Earlier months, and all of 2017-2018, fall to the 0.0065 rate with a flat 500 floor.
            If cboAY.Text = "2018-2019" And cboMonth.SelectedIndex >= 2 Then
                txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.005)
                If Val(txtADM1.Text) < 500 Then
                    If Val(txtEmployerContShare1.Text) + Val(txtEmployerContShare2.Text) = 0 Then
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


        ' Employer share 3 is taken from account 21 wages. Its change raises the employer share
        ' handler, which redoes account totals 1, 3 and 4.
        txtEmployerContShare3.Text = Math.Round(Val(txtTotalWagesAc21.Text) * 0.005)
        If cboMonth.SelectedIndex >= 9 And cboAY.Text = "2014-2015" Then
            ' Example: account 1 wages of 500000 give 50, which is raised to the 200 floor. From
            ' 2017-2018 the charge is 0; before 2014-2015's later months there is no floor.
            txtADM2.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.0001)
            If Val(txtADM2.Text) < 200 Then
                txtADM2.Text = "200"
            End If
        ElseIf cboAY.Text >= "2017-2018" Then
            txtADM2.Text = 0
        ElseIf cboAY.Text >= "2015-2016" Then
            txtADM2.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.0001)
            If Val(txtADM2.Text) < 200 Then
                txtADM2.Text = "200"
            End If
        Else
            txtADM2.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.0001)
        End If

        ' Set last, from the employer shares 1 and 2 just computed above.
        txtEmployeeContShare1.Text = Val(txtEmployerContShare1.Text) + Val(txtEmployerContShare2.Text)
    End Sub

    Private Sub cboMonth_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboMonth.KeyPress
        ' Swallows every typed key, so a month can be chosen only from the list.
        e.KeyChar = Chr(0)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If chklstBranchList.Visible = True Then
            chklstBranchList.Visible = False
        Else
            chklstBranchList.Visible = True
            ' Brought to the front so the checklist draws over the controls it overlaps.
            chklstBranchList.BringToFront()
        End If

    End Sub
    Private Sub chklstBranchList_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklstBranchList.Leave

        Dim strBranchList As String
        Dim intCount As Integer
        ' Item 0 is the "ALL" entry inserted by the state handler. When it is checked, no names
        ' are collected and the empty list becomes "ALL" below.
        If chklstBranchList.CheckedItems.Contains(chklstBranchList.Items(0)) = True Then
            txtChallanBranch.Text = "ALL"
        Else
            For intCount = 0 To chklstBranchList.CheckedItems.Count() - 1
                ' Example: checking branches A and B gives "A,B". With none checked, the result is
                ' "ALL".
                If chklstBranchList.CheckedItems(intCount) <> "ALL" Then
                    If strBranchList = "" Then
                        strBranchList = chklstBranchList.CheckedItems(intCount)
                    Else
                        strBranchList = strBranchList + "," + chklstBranchList.CheckedItems(intCount)
                    End If
                End If
            Next
        End If
        If strBranchList = "" Then
            strBranchList = "ALL"
        End If
        txtChallanBranch.Text = strBranchList
        ' The checklist hides when focus leaves it, after its selection has been written to
        ' txtChallanBranch.
        chklstBranchList.Visible = False
    End Sub

    Private Sub btnFromComputation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFromComputation.Click

        If MsgBox("this will clear the existing challan & freshly loads from the Payment details available for the selected month & criteria." & vbNewLine & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The form is cleared before loading, so values typed earlier are not mixed with the
        ' reloaded ones.
        ResetForm()
        ' 2014-2015 from month index 5 onward, and every later year by string order, use
        ' LoadEmployerWagesNew; earlier periods use LoadEmployerWages.
        If cboMonth.SelectedIndex >= 5 And cboAY.Text = "2014-2015" Then
            LoadEmployerWagesNew()
        ElseIf cboAY.Text > "2014-2015" Then
            LoadEmployerWagesNew()
        Else
            LoadEmployerWages()
        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If blnUpdate = True Then
            If MsgBox("Do you want to save the changes?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SavdeData()
            End If
            ' Cleared whether or not the user saves, so declined changes are dropped without
            ' asking again.
            blnUpdate = False
        End If

        ResetForm()
        ' Rebuilds the branch checklist and establishment codes for the current state, after
        ' ResetForm has run.
        Call cboState_SelectedIndexChanged(sender, e)
        blnNewChallan = True
    End Sub

    Private Sub cboState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged
        Dim i As Integer
        chklstBranchList.Items.Clear()

        ' Branch rows come from whichever branch sheet of frmOrganisationIndex is visible. Column
        ' 0 holds the name and column 3 the state, compared without regard to case; with no state
        ' chosen, every non-blank row is listed.
        If frmOrganisationIndex.sprBranchInfo.Visible = True Then
            For i = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                If Not Trim(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 0).Text) = "" Then
                    If cboState.SelectedIndex >= 0 Then
                        If UCase(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 3).Text) = UCase(cboState.Text) Then
                            chklstBranchList.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 0).Text)
                        End If
                    Else
                        chklstBranchList.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 0).Text)
                    End If
                End If
            Next
        Else
            For i = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                If Not Trim(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 0).Text) = "" Then
                    If cboState.SelectedIndex >= 0 Then
                        If UCase(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 3).Text) = UCase(cboState.Text) Then
                            chklstBranchList.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 0).Text)
                        End If
                    Else
                        chklstBranchList.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 0).Text)
                    End If
                End If
            Next
        End If
        ' "ALL" is always item 0, which the checklist Leave handler relies on.
        chklstBranchList.Items.Insert(0, "ALL")

        If cboState.SelectedIndex = -1 Then
            ' With no state chosen, the codes come from the first PF master row whose PFState is
            ' null. If no row matches, the code boxes keep their previous text.
            If frmOrganisationIndex.dsPFMaster.Tables(0).Select("Isnull(PFState,'Null Column')='Null Column'").Length > 0 Then
                txtEstablishmentCode.Text = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("Isnull(PFState,'Null Column')='Null Column'")(0).Item("CodeNo")) = True, "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("Isnull(PFState,'Null Column')='Null Column'")(0).Item("CodeNo"))
                txtAccountGroupNo.Text = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("Isnull(PFState,'Null Column')='Null Column'")(0).Item("GroupCode")) = True, "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("Isnull(PFState,'Null Column')='Null Column'")(0).Item("GroupCode"))
            End If
        Else
            ' With a state chosen, the first PF master row for that state supplies the codes; when
            ' none exists, the boxes are left unchanged.
            If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'").Length > 0 Then
                txtEstablishmentCode.Text = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0).Item("CodeNo")) = True, "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0).Item("CodeNo"))
                txtAccountGroupNo.Text = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0).Item("GroupCode")) = True, "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0).Item("GroupCode"))
            End If
        End If
    End Sub


    Private Sub mskDateOfPayment_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskDateOfPayment.KeyPress
        ' Both date boxes pass each key press to GetCustomDate for their masked date entry.
        GetCustomDate(mskDateOfPayment, e.KeyChar)
    End Sub
    Private Sub mskPart1ChqDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskPart1ChqDate.KeyPress
        GetCustomDate(mskPart1ChqDate, e.KeyChar)
    End Sub

    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged, cboAY.SelectedIndexChanged
        ' Lists the challans saved for the year and month as "ChallanSeqID | Month | Branch":
        ' LoadData, the save and the delete read the sequence id from field 0 and the branch from
        ' field 2. With none saved, the form is cleared for the month.
        Try
            cboChallanList1.Items.Clear()
            ' This handler also runs on year changes, so both selections must be present. The
            ' challan list stays cleared when either is missing.
            If cboAY.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
            StrSql = "Select ChallanSeqID, Branch From [Employee Provident Fund Challan Details] Where AssesseeNo=@AssesseeNo And AY=@AY And Month=@Month Order By ChallanSeqID"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intChallanForEPFAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            Do While sqlReaderTPForms.Read()
                ' A null Branch is listed as "ALL", matching the text the checklist uses for every
                ' branch.
                cboChallanList1.Items.Add(sqlReaderTPForms("ChallanSeqID").ToString & " | " & cboMonth.Text & " | " & IIf(IsDBNull(sqlReaderTPForms("Branch")), "ALL", sqlReaderTPForms("Branch")))
            Loop
            ' Closed before a selection loads the challan on the same connection.
            sqlReaderTPForms.Close()
            If cboChallanList1.Items.Count > 0 Then
                ' Selecting the first entry raises the challan list's selection change, which
                ' loads that challan.
                cboChallanList1.SelectedIndex = 0
            Else
                ResetForm()
                ' The reset form counts as unchanged, so moving to an empty month does not prompt
                ' to save.
                blnUpdate = False
            End If
        Catch ex As Exception
            LogError(ex.Message, "cboMonth_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The reader is closed here as well, so a failed read does not leave it open on the
            ' shared connection.
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub
End Class
