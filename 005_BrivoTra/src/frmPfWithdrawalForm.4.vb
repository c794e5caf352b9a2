' Shows, edits and deletes one member's PF Form No. 19 for an establishment, and hands the form to
' a report for preview or print. Loading the form binds the establishment's members to a list.
' Each selection blanks the form, fills it from the member's own record, and then lets LoadForm19
' overwrite that with any saved Form 19 header, contribution, Form 5 and Form 10 rows read by the
' member's AssesseeNo. Four change flags, one for the text fields and one for each grid, are set
' by the edit handlers and cleared only at the end of LoadForm19. That way a freshly loaded member
' counts as unchanged even though filling the boxes raised their TextChanged events. The shared
' intEmpAssesseeNo chosen in the list is what LoadForm19 and the delete batch key on.
Partial Public Class frmPfWithdrawalForm
    Inherits Form

    Private Sub LoadForm19()
        Dim intCount As Integer
        Dim objDataAdapter As SqlClient.SqlDataAdapter
        Dim dstContribution As DataSet

        ' Any failure is logged under "LoadForm19", and the Finally block still closes the reader
        ' and clears the flags, so a half-filled form is left marked unchanged.
        Try

            StrSql = "Select * From [Form No 19 Details] " & _
                    "Where AssesseeNo=@AssesseeNo"

            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' intEmpAssesseeNo must already hold the selected member, which
            ' cboMemberList_SelectedIndexChanged sets before calling here.
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intEmpAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            ' If several header rows match, each one overwrites the boxes in turn, so the last row
            ' read is what stays shown. With no rows, the values the selection handler put in
            ' stay.
            If sqlReaderTPForms.HasRows Then
                Do While sqlReaderTPForms.Read()
                    ' IIf evaluates both arms, so the column is read in either case. The DBNull
                    ' test makes a null column show as an empty box instead of failing the String
                    ' conversion.
                    txtFathername.Text = IIf(IsDBNull(sqlReaderTPForms("FatherName")) = True, "", sqlReaderTPForms("FatherName"))
                    txtEsttname.Text = IIf(IsDBNull(sqlReaderTPForms("EsttName")) = True, "", sqlReaderTPForms("EsttName"))
                    Replace(txtEsttname.Text, "''", "'", 1)
                    txtEsttAddr1.Text = IIf(IsDBNull(sqlReaderTPForms("EsttAddr1")) = True, "", sqlReaderTPForms("EsttAddr1"))
                    txtEsttAddr2.Text = IIf(IsDBNull(sqlReaderTPForms("EsttAddr2")) = True, "", sqlReaderTPForms("EsttAddr2"))
                    txtPfAccountNo.Text = IIf(IsDBNull(sqlReaderTPForms("PFAccountNo")) = True, "", sqlReaderTPForms("PFAccountNo"))
                    txtLeavingDate.Text = IIf(IsDBNull(sqlReaderTPForms("ServiceLeavingDate")) = True, "", sqlReaderTPForms("ServiceLeavingDate"))
                    txtReasonForLeaving.Text = IIf(IsDBNull(sqlReaderTPForms("ReasonForLeavingService")) = True, "", sqlReaderTPForms("ReasonForLeavingService"))
                    txtAddName.Text = IIf(IsDBNull(sqlReaderTPForms("PostalAddrName")) = True, "", sqlReaderTPForms("PostalAddrName"))
                    txtAddrFatherName.Text = IIf(IsDBNull(sqlReaderTPForms("PostalAddrFatherName")) = True, "", sqlReaderTPForms("PostalAddrFatherName"))
                    txtPostalAddr1.Text = IIf(IsDBNull(sqlReaderTPForms("PostalAddr1")) = True, "", sqlReaderTPForms("PostalAddr1"))
                    txtPostalAddr2.Text = IIf(IsDBNull(sqlReaderTPForms("PostalAddr2")) = True, "", sqlReaderTPForms("PostalAddr2"))
                    txtPostalAddr3.Text = IIf(IsDBNull(sqlReaderTPForms("PostalAddr3")) = True, "", sqlReaderTPForms("PostalAddr3"))
                    txtPostalPIN.Text = IIf(IsDBNull(sqlReaderTPForms("PostalPin")) = True, "", sqlReaderTPForms("PostalPin"))

                    ' Mode 1 ticks money order and mode 2 ticks account payee. A null or any other
                    ' value leaves both boxes as ClearForm19 left them.
                    If IsDBNull(sqlReaderTPForms("RemittanceMode")) = False Then
                        Select Case sqlReaderTPForms("RemittanceMode")
                            Case 1
                                chkMO.Checked = True
                            Case 2
                                chkAccountPayee.Checked = True
                        End Select
                    End If

                    txtSBAccountNO.Text = IIf(IsDBNull(sqlReaderTPForms("SBAccNo")) = True, "", sqlReaderTPForms("SBAccNo"))
                    txtBankName.Text = IIf(IsDBNull(sqlReaderTPForms("BankName")) = True, "", sqlReaderTPForms("BankName"))
                    txtBranchName.Text = IIf(IsDBNull(sqlReaderTPForms("BranchName")) = True, "", sqlReaderTPForms("BranchName"))
                    txtBranchAddr1.Text = IIf(IsDBNull(sqlReaderTPForms("BranchAddr1")) = True, "", sqlReaderTPForms("BranchAddr1"))
                    txtBranchAddr2.Text = IIf(IsDBNull(sqlReaderTPForms("BranchAddr2")) = True, "", sqlReaderTPForms("BranchAddr2"))
                    txtBranchAddr3.Text = IIf(IsDBNull(sqlReaderTPForms("BranchAddr3")) = True, "", sqlReaderTPForms("BranchAddr3"))
                    mskInformationDate.Text = IIf(IsDBNull(sqlReaderTPForms("InformationDate")) = True, "", sqlReaderTPForms("InformationDate"))
                    txtEmployerDesignation.Text = IIf(IsDBNull(sqlReaderTPForms("InformationDesignation")) = True, "", sqlReaderTPForms("InformationDesignation"))
                    txtEncl.Text = IIf(IsDBNull(sqlReaderTPForms("InformationEncl")) = True, "", sqlReaderTPForms("InformationEncl"))
                    mskNonemployementDeclarationDate.Text = IIf(IsDBNull(sqlReaderTPForms("NonEmployementDate")) = True, "", sqlReaderTPForms("NonEmployementDate"))
                    ' A null is treated as 0 for the test, so it shows blank, and a negative
                    ' amount also shows blank. Zero, unlike UnderRs below, is not below 0 and
                    ' shows as "0": a stored -5 gives "", 0 gives "0" and 250 gives "250".
                    txtAdvancedRs.Text = IIf(IIf(IsDBNull(sqlReaderTPForms("AdvancedRs")) = True, 0, sqlReaderTPForms("AdvancedRs")) < 0, "", IIf(IsDBNull(sqlReaderTPForms("AdvancedRs")) = True, "", sqlReaderTPForms("AdvancedRs")))
                    txtAdvancedRs1.Text = IIf(IsDBNull(sqlReaderTPForms("AdvancedRs1")) = True, "", sqlReaderTPForms("AdvancedRs1"))
                    txtSRO.Text = IIf(IsDBNull(sqlReaderTPForms("SRO")) = True, "", sqlReaderTPForms("SRO"))
                    ' Null, zero and negative amounts all show as an empty box here: a stored 0
                    ' gives "", 1500 gives "1500". The same rule applies to PassedPay1 and
                    ' NetCommAmt below.
                    txtUnderRs.Text = IIf(IIf(IsDBNull(sqlReaderTPForms("UnderRs")) = True, 0, sqlReaderTPForms("UnderRs")) <= 0, "", sqlReaderTPForms("UnderRs"))
                    txtPINo.Text = IIf(IsDBNull(sqlReaderTPForms("PINo")) = True, "", sqlReaderTPForms("PINo"))
                    txtMoAccountNo.Text = IIf(IsDBNull(sqlReaderTPForms("MOAccNo")) = True, "", sqlReaderTPForms("MOAccNo"))
                    txtSection.Text = IIf(IsDBNull(sqlReaderTPForms("Section")) = True, "", sqlReaderTPForms("Section"))
                    txtpassedRs.Text = IIf(IIf(IsDBNull(sqlReaderTPForms("PassedPay1")) = True, 0, sqlReaderTPForms("PassedPay1")) <= 0, "", sqlReaderTPForms("PassedPay1"))
                    txtPassedRs1.Text = IIf(IsDBNull(sqlReaderTPForms("Passedpay2")) = True, "", sqlReaderTPForms("Passedpay2"))
                    txtMOCommissioner.Text = IIf(IsDBNull(sqlReaderTPForms("MOComm")) = True, "", sqlReaderTPForms("MOComm"))
                    txtNetAmountPaidByMO.Text = IIf(IIf(IsDBNull(sqlReaderTPForms("NetCommAmt")) = True, 0, sqlReaderTPForms("NetCommAmt")) <= 0, "", sqlReaderTPForms("NetCommAmt"))
                    mskMODate.Text = IIf(IsDBNull(sqlReaderTPForms("MODate")) = True, "", sqlReaderTPForms("MODate"))
                    txtChqNo.Text = IIf(IsDBNull(sqlReaderTPForms("ChqNo")) = True, "", sqlReaderTPForms("ChqNo"))
                    mskChqDate.Text = IIf(IsDBNull(sqlReaderTPForms("ChqDate")) = True, "", sqlReaderTPForms("ChqDate"))
                    txtDebtItemNo.Text = IIf(IsDBNull(sqlReaderTPForms("DebtItemNo")) = True, "", sqlReaderTPForms("DebtItemNo"))
                    txtRemarks.Text = IIf(IsDBNull(sqlReaderTPForms("Remarks")) = True, "", sqlReaderTPForms("Remarks"))
                Loop
            End If
            ' The reader must be closed before the next command runs on cnTpForms, because a
            ' SqlClient connection allows one open reader at a time unless multiple active result
            ' sets are enabled.
            sqlReaderTPForms.Close()
            '******************************************************************************************************************
            objDataAdapter = New SqlClient.SqlDataAdapter()
            dstContribution = New DataSet
            ' The contribution rows are limited to the financial year taken from the organisation
            ' index when the form loaded. Rows are matched to the grid by month label below, so
            ' the ORDER BY does not decide where a row lands.
            StrSql = "Select * From [Form 19 Contribution Details] " & _
                      "Where AssesseeNo=@AssesseeNo And FY=@FY " & _
                      "Order BY MonthName"
            objDataAdapter = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intEmpAssesseeNo)
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@FY", strFinacialYear)
            ' The DataSet is new, so the table filled here is the only one and Tables(0) below
            ' refers to it.
            objDataAdapter.Fill(dstContribution, "PFContributionDetails")
            intCount = 0
            ' Grid rows 0 to 12 are walked, and each row's column 0 label is the lookup key. Row
            ' 12 is the total row, so it only receives values if a stored MonthName equals its
            ' label.
            Do While intCount <= 12
                ' The filter is built from the row's label text. For example, a label March
                ' becomes MonthName='March', and the first matching row supplies the cells. A row
                ' with no match keeps the blank cells ClearForm19 left.
                If dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'").Length > 0 Then
                    ' Null amounts are written as 0 rather than blank in columns 1 to 6, while a
                    ' null remark in column 7 becomes "".
                    sprContribution_Sheet1.Cells(intCount, 1).Text = IIf(IsDBNull(dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("WagesAmt")) = True, 0, dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("WagesAmt"))
                    sprContribution_Sheet1.Cells(intCount, 2).Text = IIf(IsDBNull(dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("EPF")) = True, 0, dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("EPF"))
                    sprContribution_Sheet1.Cells(intCount, 3).Text = IIf(IsDBNull(dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("EPFDiff")) = True, 0, dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("EPFDiff"))
                    sprContribution_Sheet1.Cells(intCount, 4).Text = IIf(IsDBNull(dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("PensionFund")) = True, 0, dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("PensionFund"))
                    sprContribution_Sheet1.Cells(intCount, 5).Text = IIf(IsDBNull(dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("RefAdv")) = True, 0, dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("RefAdv"))
                    sprContribution_Sheet1.Cells(intCount, 6).Text = IIf(IsDBNull(dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("ContributingNoOfDays")) = True, 0, dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("ContributingNoOfDays"))
                    sprContribution_Sheet1.Cells(intCount, 7).Text = IIf(IsDBNull(dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("Remarks")) = True, "", dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'")(0)("Remarks"))
                End If
                intCount = intCount + 1
            Loop
            '******************************************************************************************************************
            intCount = 0
            StrSql = "Select * From [Form 19 Form 5 Details] " & _
                     "Where AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intEmpAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Form 5 columns run from account number through previous-employer remarks, 0 to 8,
            ' and each field turns null into "".
            If sqlReaderTPForms.HasRows Then
                Do While sqlReaderTPForms.Read()
                    sprForm5_Sheet1.Cells(intCount, 0).Text = IIf(IsDBNull(sqlReaderTPForms("AccNo")) = True, "", sqlReaderTPForms("AccNo"))
                    sprForm5_Sheet1.Cells(intCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms("EmpName")) = True, "", sqlReaderTPForms("EmpName"))
                    sprForm5_Sheet1.Cells(intCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms("FatherName")) = True, "", sqlReaderTPForms("FatherName"))
                    sprForm5_Sheet1.Cells(intCount, 3).Text = IIf(IsDBNull(sqlReaderTPForms("BirthDate")) = True, "", sqlReaderTPForms("BirthDate"))
                    sprForm5_Sheet1.Cells(intCount, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Age")) = True, "", sqlReaderTPForms("Age"))
                    sprForm5_Sheet1.Cells(intCount, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Sex")) = True, "", sqlReaderTPForms("Sex"))
                    sprForm5_Sheet1.Cells(intCount, 6).Text = IIf(IsDBNull(sqlReaderTPForms("EligibilityDate")) = True, "", sqlReaderTPForms("EligibilityDate"))
                    sprForm5_Sheet1.Cells(intCount, 7).Text = IIf(IsDBNull(sqlReaderTPForms("TotalPeriod")) = True, "", sqlReaderTPForms("TotalPeriod"))
                    sprForm5_Sheet1.Cells(intCount, 8).Text = IIf(IsDBNull(sqlReaderTPForms("PreviousEmployerRemarks")) = True, "", sqlReaderTPForms("PreviousEmployerRemarks"))
                Loop
            End If
            sqlReaderTPForms.Close()
            intCount = 0
            StrSql = "Select * From [Form 19 Form 10 Details] " & _
                     "Where AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intEmpAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Form 10 uses six columns, 0 to 5: account number, name, father's name, leaving date,
            ' leaving reason and remarks.
            If sqlReaderTPForms.HasRows Then
                Do While sqlReaderTPForms.Read()
                    sprForm10_Sheet1.Cells(intCount, 0).Text = IIf(IsDBNull(sqlReaderTPForms("AccNo")) = True, "", sqlReaderTPForms("AccNo"))
                    sprForm10_Sheet1.Cells(intCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms("EmpName")) = True, "", sqlReaderTPForms("EmpName"))
                    sprForm10_Sheet1.Cells(intCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms("FatherName")) = True, "", sqlReaderTPForms("FatherName"))
                    sprForm10_Sheet1.Cells(intCount, 3).Text = IIf(IsDBNull(sqlReaderTPForms("ServiceLeavingDate")) = True, "", sqlReaderTPForms("ServiceLeavingDate"))
                    sprForm10_Sheet1.Cells(intCount, 4).Text = IIf(IsDBNull(sqlReaderTPForms("ServiceLeavingReason")) = True, "", sqlReaderTPForms("ServiceLeavingReason"))
                    sprForm10_Sheet1.Cells(intCount, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Remarks")) = True, "", sqlReaderTPForms("Remarks"))
                Loop
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "LoadForm19", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' This reader close covers the Form 10 reader, which the Try block leaves open, and
            ' any reader still open when an exception was thrown.
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            ' The flags are cleared last because every assignment above raised TextChanged or grid
            ' events that set them.
            blnFormChanged = False
            blnContributionChange = False
            blnForm5Change = False
            blnForm10Changed = False
        End Try
    End Sub

    ''' <summary>
    ''' Runs once when the form opens: it copies theme images, fixes the financial year and
    ''' establishment fields, binds the member list, and then loads the first member explicitly.
    ''' </summary>
    Private Sub frmPfWithdrawalForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If blnApplyColorTheme = True Then
                ' All five buttons take the background image of one button on
                ' frmAttaindenceRegForm, so the themed look matches that form.
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' Binding the member list raises its selection change, which waits for the flag.
            blnFormLoadInprogress = True
            ' The contribution grid holds the year chosen on the organisation index.
            strFinacialYear = frmOrganisationIndex.cboFinancialYear.Text
            ' The establishment name is the organisation's first, middle and last name joined by
            ' single spaces. An empty middle name therefore leaves two spaces.
            txtEsttname.Text = frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text
            txtEsttAddr1.Text = frmOrganisationIndex.txtAddress1.Text
            txtEsttAddr2.Text = frmOrganisationIndex.txtAddress2.Text

            ' The members, as frmPFForm10C lists them: the name is the unaliased column 3.
            StrSql = "Select A.AssesseeNo,A.EmployeeId,A.DeductorId,A.FirstName + ' ' + ISNULL(A.MiddleName,'') + ' ' + A.LastName, " & _
                     " A.LeavingDate,A.Address1,A.Address2,A.Address3,A.PINCode,A.FatherName,B.*" & _
                     " From [EmployeeInfo] A LEFT JOIN " & _
                     " (Select Distinct EmployeeID As PFID, PFAccountNo From [Employee PFVPF Details] Where DeductorAssesseeNo=@DeductorAssesseeNo) B" & _
                     " On A.EmployeeId=B.PFID Where A.DeductorId=@DeductorId Order By A.FirstName"
            ' The LEFT JOIN keeps members with no PF record, whose PFAccountNo is then null. A
            ' member with two different PF account numbers appears twice, because DISTINCT only
            ' folds identical pairs.
            Dim daMemberList As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            daMemberList.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            daMemberList.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            Dim dtMemberList As New DataTable("MemberList")
            daMemberList.Fill(dtMemberList)
            cboMemberList.DataSource = dtMemberList
            ' The display column is taken by position because the name expression has no alias and
            ' so only gets a generated column name.
            cboMemberList.DisplayMember = dtMemberList.Columns(3).ColumnName
            ' The flag is cleared before the explicit call, since binding the DataSource already
            ' raised SelectedIndexChanged while the handler was told to ignore it.
            blnFormLoadInprogress = False
            cboMemberList_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "frmPfWithdrawalForm_Load", True)
        Finally
            StrSql = Nothing
            ' Clearing the flag again here keeps member selection working even if the query or
            ' binding threw before the earlier reset.
            blnFormLoadInprogress = False
        End Try
    End Sub

    ''' <summary>
    ''' Blanks everything that belongs to one member: the text boxes LoadForm19 fills, the payment
    ''' mode boxes and the three grids (the month labels and the total row labels stay).
    ''' </summary>
    Private Sub ClearForm19()
        ' The establishment name, establishment addresses and employer designation are not in this
        ' list, so they carry over from one member to the next.
        For Each ctlMember As Control In New Control() {txtFathername, txtPfAccountNo, txtLeavingDate, txtReasonForLeaving, txtAddName, txtAddrFatherName, _
                                                        txtPostalAddr1, txtPostalAddr2, txtPostalAddr3, txtPostalPIN, txtSBAccountNO, txtBankName, txtBranchName, _
                                                        txtBranchAddr1, txtBranchAddr2, txtBranchAddr3, mskInformationDate, txtEncl, mskNonemployementDeclarationDate, _
                                                        txtAdvancedRs, txtAdvancedRs1, txtSRO, txtUnderRs, txtPINo, txtMoAccountNo, txtSection, txtpassedRs, txtPassedRs1, _
                                                        txtMOCommissioner, txtNetAmountPaidByMO, mskMODate, txtChqNo, mskChqDate, txtDebtItemNo, txtRemarks}
            ctlMember.Text = ""
        Next
        chkMO.Checked = False
        chkAccountPayee.Checked = False
        ' This clears 13 rows from column 1 to the last column, data only. Month labels in column
        ' 0 stay, while the total row's figures are cleared with the months.
        sprContribution_Sheet1.ClearRange(0, 1, 13, sprContribution_Sheet1.ColumnCount - 1, True)
        ' RowCount and ColumnCount cover the whole Form 5 grid, and dataOnly True keeps cell
        ' formatting.
        sprForm5_Sheet1.ClearRange(0, 0, sprForm5_Sheet1.RowCount, sprForm5_Sheet1.ColumnCount, True)
        sprForm10_Sheet1.ClearRange(0, 0, sprForm10_Sheet1.RowCount, sprForm10_Sheet1.ColumnCount, True)
    End Sub

    ''' <summary>
    ''' Also called directly after form load and after a delete, to redraw the member from scratch.
    ''' </summary>
    Private Sub cboMemberList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMemberList.SelectedIndexChanged
        ' No selection, or a binding still in progress during load, leaves the form untouched.
        If cboMemberList.SelectedIndex = -1 Or blnFormLoadInprogress Then Exit Sub
        Try
            ' Clearing first means fields the member record and the saved form both lack do not
            ' keep the previous member's values.
            ClearForm19()
            ' The member's own record fills the form; a saved Form 19 then replaces it.
            Dim drvMember As DataRowView = CType(cboMemberList.SelectedItem, DataRowView)
            ' This shared value is the key that LoadForm19 and btnDelete_Click use.
            intEmpAssesseeNo = drvMember("AssesseeNo")
            ' Concatenating with "" turns a DBNull column into an empty string under VB's &
            ' operator, so members with missing data still load.
            txtFathername.Text = drvMember("FatherName") & ""
            txtPfAccountNo.Text = drvMember("PFAccountNo") & ""
            txtLeavingDate.Text = drvMember("LeavingDate") & ""
            ' The postal name comes from the list's display text, which is the joined first,
            ' middle and last name.
            txtAddName.Text = cboMemberList.Text
            txtAddrFatherName.Text = txtFathername.Text
            txtPostalAddr1.Text = drvMember("Address1") & ""
            txtPostalAddr2.Text = drvMember("Address2") & ""
            txtPostalAddr3.Text = drvMember("Address3") & ""
            txtPostalPIN.Text = drvMember("PINCode") & ""
            ' LoadForm19 clears the change flags once it has filled the form.
            LoadForm19()
        Catch ex As Exception
            LogError(ex.Message, "cboMemberList_SelectedIndexChanged", True)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveForm19()
    End Sub

    ''' <summary>
    ''' Builds a new report for the selected member and shows it in a preview window. The wait
    ''' cursor is reset in Finally on every exit path, including the trial-version exit.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            If cboMemberList.SelectedIndex = -1 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' When the payroll module flag is off and the trial has expired, a message is shown
            ' and nothing is built.
            If Not blnPayRollModule And TrialVersionExpired Then MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information) : Exit Sub
            ' A new report each time, so nothing of an earlier member carries over.
            crFormPFWithdrawal = New PFWithdrawalForm
            ' PopulateForm19 runs only after crFormPFWithdrawal has been replaced, so it works on
            ' the fresh report object that the viewer is then given.
            PopulateForm19()
            Dim frmPreview As New frmRepPreview
            frmPreview.Text = "PF Form No.19 Preview - " & cboMemberList.Text
            frmPreview.crsReportViewer.ReportSource = crFormPFWithdrawal
            frmPreview.Show()
            frmPreview.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same order as preview: the member and trial checks, then a fresh report, then
    ''' the print-form selector, then PopulateForm19 before the print window opens. It has no Try
    ''' block, so errors here are not logged.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If cboMemberList.SelectedIndex = -1 Then Exit Sub
        If Not blnPayRollModule And TrialVersionExpired Then MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information) : Exit Sub
        Dim frmRepPrint As New frmPrint
        crFormPFWithdrawal = New PFWithdrawalForm
        ' bytePrintForm is set to the PF withdrawal entry before frmPrint is shown.
        bytePrintForm = Print_Forms.PFWithdrawal_Form
        PopulateForm19()
        frmRepPrint.Show()
        frmRepPrint.BringToFront()
    End Sub

    ''' <summary>
    ''' Removes every saved Form 19 row of the selected member after a Yes/No confirmation, then
    ''' redraws the member from the employee record alone.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If cboMemberList.SelectedIndex = -1 Then Exit Sub
            If MsgBox("This will delete the Form No. 19 for " & cboMemberList.Text & vbCrLf & _
                      "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
            ' The four deletes go as one batch sharing the single @AssesseeNo parameter, covering
            ' the header, contribution, Form 5 and Form 10 tables.
            StrSql = "Delete From [Form No 19 Details] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [Form 19 Contribution Details] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [Form 19 Form 5 Details] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [Form 19 Form 10 Details] Where AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intEmpAssesseeNo)
            sqlCmdTPForms.ExecuteNonQuery()
            ' The member is shown again as he stands without a saved form.
            cboMemberList_SelectedIndexChanged(sender, e)
            ' The success message is only reached when the batch and the redraw did not throw;
            ' otherwise the Catch block logs the error instead.
            MsgBox("Form deleted successfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles clicks on both payment boxes, and sender tells which one was clicked.
    ''' </summary>
    Private Sub chkMO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMO.Click, chkAccountPayee.Click
        ' The amount goes by money order or by account payee cheque, not both.
        If sender Is chkMO And chkMO.Checked Then chkAccountPayee.Checked = False
        ' Unchecking either box does not tick the other, so both may end up unchecked.
        If sender Is chkAccountPayee And chkAccountPayee.Checked Then chkMO.Checked = False
        blnFormChanged = True
    End Sub

    Private Sub txtAddName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddName.TextChanged, txtAddrFatherName.TextChanged, txtAdvancedRs.TextChanged, txtAdvancedRs1.TextChanged, txtBankName.TextChanged, txtBranchAddr1.TextChanged, txtBranchAddr2.TextChanged, txtBranchAddr3.TextChanged, txtBranchName.TextChanged, txtChqNo.TextChanged, txtDebtItemNo.TextChanged, txtEmployerDesignation.TextChanged, txtEncl.TextChanged, txtEsttAddr1.TextChanged, txtEsttAddr2.TextChanged, txtEsttname.TextChanged, txtFathername.TextChanged, txtLeavingDate.TextChanged, txtMOCommissioner.TextChanged, txtMoAccountNo.TextChanged, txtNetAmountPaidByMO.TextChanged, txtPINo.TextChanged, txtPfAccountNo.TextChanged, txtPostalAddr1.TextChanged, txtPostalAddr2.TextChanged, txtPostalPIN.TextChanged, txtReasonForLeaving.TextChanged, txtRemarks.TextChanged, txtSBAccountNO.TextChanged, txtSRO.TextChanged, txtSection.TextChanged, txtUnderRs.TextChanged, txtpassedRs.TextChanged, mskChqDate.TextChanged, mskInformationDate.TextChanged, mskMODate.TextChanged, mskNonemployementDeclarationDate.TextChanged
        ' Any edit of the form's own fields is written on the next save.
        blnFormChanged = True
    End Sub

    ''' <summary>
    ''' EditChange fires while a cell is being typed in, so any keystroke in the contribution grid
    ''' marks it for saving.
    ''' </summary>
    Private Sub sprContribution_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprContribution.EditChange
        blnContributionChange = True
    End Sub

    Private Sub sprForm5_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprForm5.EditChange
        blnForm5Change = True
    End Sub

    Private Sub sprForm10_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprForm10.EditChange
        blnForm10Changed = True
    End Sub

    ''' <summary>
    ''' One handler serves all three grids, and sender picks the grid and which flag to set.
    ''' </summary>
    Private Sub sprContribution_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprContribution.KeyDown, sprForm5.KeyDown, sprForm10.KeyDown
        ' Delete clears the active cell of a grid, when it is selected, and marks that grid
        ' changed. The month labels of the contribution grid stay.
        If e.KeyCode <> Keys.Delete Then Exit Sub
        Dim sheet As FarPoint.Win.Spread.SheetView = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet
        Dim intRow As Integer = sheet.ActiveRowIndex
        Dim intCol As Integer = sheet.ActiveColumnIndex
        ' An index of -1 means the grid has no active cell, so there is nothing to clear.
        If intRow = -1 Or intCol = -1 Then Exit Sub
        If sender Is sprContribution And intCol = 0 Then Exit Sub
        ' Only a cell that is actually selected is cleared, so the key does nothing when the
        ' active cell is not part of the selection.
        If sheet.IsSelected(intRow, intCol) = False Then Exit Sub
        sheet.Cells(intRow, intCol).ResetText()
        If sender Is sprContribution Then
            blnContributionChange = True
        ElseIf sender Is sprForm5 Then
            blnForm5Change = True
        Else
            ' This Else branch stands for sprForm10, the third and only remaining grid wired to
            ' this handler.
            blnForm10Changed = True
        End If
    End Sub

    Private Sub sprContribution_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprContribution_Sheet1.CellChanged
        ' Row 12 totals the twelve months of each amount column: wages, EPF, EPF difference,
        ' pension fund and contributing days. Writing the total row does not come back here.
        If e.Row < 0 Or e.Row > 11 Then Exit Sub
        ' Column 5 (refund of advance) and column 7 (remarks) are not totalled.
        Select Case e.Column
            Case 1, 2, 3, 4, 6
                Dim dblTotal As Double = 0
                For intRow As Integer = 0 To 11
                    ' Val reads the leading number of the text, so a blank or non-numeric cell
                    ' adds 0. For example, wages of 1000 in April and 1500 in May with every other
                    ' month blank give a total of 2500 in row 12.
                    dblTotal = dblTotal + Val(sprContribution_Sheet1.Cells(intRow, e.Column).Text)
                Next
                ' Row 12 is outside the 0 to 11 range tested above, so this write is ignored if it
                ' raises CellChanged again.
                sprContribution_Sheet1.Cells(12, e.Column).Value = dblTotal
        End Select
    End Sub
End Class
