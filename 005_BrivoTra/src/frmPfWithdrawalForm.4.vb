Partial Public Class frmPfWithdrawalForm
    Inherits Form

    ''' <summary>
    ''' Fills the form from the saved record for intEmpAssesseeNo, then the contribution grid and
    ''' the two register grids. If no header row exists, the text boxes keep whatever they held
    ''' before. If several rows match, each one overwrites the controls, so the last row read wins.
    ''' </summary>
    Private Sub LoadForm19()
        Dim intCount As Integer
        Dim objDataAdapter As SqlClient.SqlDataAdapter
        Dim dstContribution As DataSet

        Try

            StrSql = "Select * From [Form No 19 Details] " & _
                    "Where AssesseeNo=@AssesseeNo"

            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intEmpAssesseeNo)
            ' This reader holds cnTpForms open. It must be closed before the adapter runs another
            ' command on the same connection, which is why the Close comes before the contribution
            ' query.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows Then
                Do While sqlReaderTPForms.Read()
                    ' IIf evaluates both arguments, so the column is read even when it is null.
                    ' The IsDBNull test only picks which value is assigned.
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

                    ' Only mode 1 and mode 2 tick a box. Any other value, or a null, leaves both
                    ' check boxes as they already were, because nothing here unchecks them.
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
                    ' Unlike the other amounts below, only a negative AdvancedRs is blanked. A
                    ' stored 0 is shown as "0".
                    txtAdvancedRs.Text = IIf(IIf(IsDBNull(sqlReaderTPForms("AdvancedRs")) = True, 0, sqlReaderTPForms("AdvancedRs")) < 0, "", sqlReaderTPForms("AdvancedRs"))
                    txtAdvancedRs1.Text = IIf(IsDBNull(sqlReaderTPForms("AdvancedRs1")) = True, "", sqlReaderTPForms("AdvancedRs1"))
                    txtSRO.Text = IIf(IsDBNull(sqlReaderTPForms("SRO")) = True, "", sqlReaderTPForms("SRO"))
                    ' A null, zero or negative amount shows as blank. For example, UnderRs = 0
                    ' gives "", and UnderRs = 250 gives "250". The same rule applies to PassedPay1
                    ' and NetCommAmt.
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
            ' Must close before the adapter fill below, which uses the same connection.
            sqlReaderTPForms.Close()
            '******************************************************************************************************************
            objDataAdapter = New SqlClient.SqlDataAdapter()
            dstContribution = New DataSet
            StrSql = "Select * From [Form 19 Contribution Details] " & _
                      "Where AssesseeNo=@AssesseeNo And FY=@FY " & _
                      "Order BY MonthName"
            objDataAdapter = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intEmpAssesseeNo)
            ' Only contribution rows for strFinacialYear are loaded. Rows saved for other years
            ' are never shown.
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@FY", strFinacialYear)
            objDataAdapter.Fill(dstContribution, "PFContributionDetails")
            intCount = 0
            ' Walks grid rows 0 through 12 and matches each saved row by the month text already in
            ' column 0. The grid's month labels must therefore be set before this runs and must
            ' equal the stored MonthName values.
            Do While intCount <= 12
                ' A grid row with no saved month keeps its current cell values. When a month
                ' matches, only the first matching row is used. Null numeric values show as 0 and
                ' a null remark shows as blank.
                If dstContribution.Tables(0).Select("MonthName='" & sprContribution_Sheet1.Cells(intCount, 0).Text & "'").Length > 0 Then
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
            ' Each register row found writes its columns into the grid row given by intCount.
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
            ' The joining register has been read and closed; the leaving register is read the same
            ' way below.
            intCount = 0
            StrSql = "Select * From [Form 19 Form 10 Details] " & _
                     "Where AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intEmpAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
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
            ' The error is logged, not rethrown. Controls filled before the failure keep their
            ' loaded values, so the screen may be partly populated.
            Errors.LogError(ex.Message, "LoadForm19", True)
        Finally
            ' The Finally runs on both success and failure. Clearing the change flags here means
            ' the values just loaded start out marked as unchanged.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the leaving-register reader. On the normal path it is still open at this
            ' point.
            sqlReaderTPForms.Close()
            blnFormChanged = False
            blnContributionChange = False
            blnForm5Change = False
            blnForm10Changed = False
        End Try
    End Sub

End Class
