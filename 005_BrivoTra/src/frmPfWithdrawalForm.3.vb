' Saves the selected member's Form 19 withdrawal data by building one batch of SQL statements and
' running it as a single parameterised command. Each section the user changed (main details,
' monthly contributions, the Form 5 row and the Form 10 row) adds a delete of that member's
' existing rows, then fresh inserts, so only changed sections are rewritten. Text values go
' through SqlValue, which turns each into a numbered parameter held in one list shared by the
' whole batch. Numbers and the assessee number go into the SQL text directly, and the four change
' flags are cleared after a save.
Imports TaxProUpdate
Imports System.Data.SqlTypes
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.Data.SqlClient
Imports TaxPro_Calculations

Partial Public Class frmPfWithdrawalForm
    Inherits System.Windows.Forms.Form

#Region "Save Form 19"
    Private Function SqlValue(ByVal lstParams As List(Of SqlParameter), ByVal strValue As String) As String
        Dim strParamName As String = "@p" & lstParams.Count.ToString
        Dim sqlParam As New SqlParameter(strParamName, SqlDbType.NVarChar)
        sqlParam.Value = If(strValue, "")
        lstParams.Add(sqlParam)
        Return strParamName
    End Function

    Private Sub SaveForm19()
        Try
            ' The wait cursor is set before the early exit below, and Exit Sub inside Try still
            ' runs the Finally block, which restores the default cursor.
            Me.Cursor = Cursors.WaitCursor
            ' With no member selected nothing is saved and the change flags stay set, so a later
            ' call will still try to save the pending sections.
            If cboMemberList.SelectedIndex = -1 Then Exit Sub

            ' If both boxes are checked, the account payee value 2 wins because it is assigned
            ' second; if neither is checked, intRemittanceMode keeps whatever value it already
            ' had.
            If chkMO.Checked = True Then
                intRemittanceMode = 1
            End If

            If chkAccountPayee.Checked = True Then
                intRemittanceMode = 2
            End If

            StrSql = ""
            Dim lstParams As New List(Of SqlParameter)

            If blnFormChanged Then
                ' Deleting before inserting makes the save a replacement, leaving one details row
                ' per AssesseeNo.
                StrSql = "Delete From [Form No 19 Details] Where AssesseeNo=" & intEmpAssesseeNo.ToString & ""
                ' The amount columns AdvancedRs, UnderRs, PassedPay1 and NetCommAmt use Val, which
                ' reads leading digits and stops at the first character it cannot parse: "12,500"
                ' becomes 12, and an empty box becomes 0. Every other column is a text parameter.
                StrSql = StrSql & vbCrLf & "Insert Into [Form No 19 Details] " _
                                         & "(AssesseeNo,MemberName,FatherName,EsttName,EsttAddr1,EsttAddr2,PFAccountNo," _
                                         & "ServiceLeavingDate, ReasonForLeavingService,PostalAddrName," _
                                         & "PostalAddrFatherName,PostalAddr1,PostalAddr2,PostalAddr3,PostalPin," _
                                         & "RemittanceMode,SBAccNo,BankName,BranchName,BranchAddr1,BranchAddr2,BranchAddr3," _
                                         & "InformationDate,InformationDesignation,InformationEncl,NonEmployementDate,AdvancedRs," _
                                         & "AdvancedRs1,SRO,UnderRs,PINo,MOAccNo,Section,PassedPay1,Passedpay2,MOComm,NetCommAmt,MODate," _
                                         & "ChqNo,ChqDate,DebtItemNo,Remarks) " _
                                         & "Values (" & intEmpAssesseeNo.ToString & "," & SqlValue(lstParams, cboMemberList.Text) & "," & SqlValue(lstParams, txtFathername.Text) & "," & SqlValue(lstParams, txtEsttname.Text) & "," _
                                         & SqlValue(lstParams, txtEsttAddr1.Text) & "," & SqlValue(lstParams, txtEsttAddr2.Text) & "," & SqlValue(lstParams, txtPfAccountNo.Text) & "," & SqlValue(lstParams, txtLeavingDate.Text) & "," _
                                         & SqlValue(lstParams, txtReasonForLeaving.Text) & "," & SqlValue(lstParams, txtAddName.Text) & "," & SqlValue(lstParams, txtAddrFatherName.Text) & "," & SqlValue(lstParams, txtPostalAddr1.Text) & "," & SqlValue(lstParams, txtPostalAddr2.Text) & "," & SqlValue(lstParams, txtPostalAddr3.Text) & "," & SqlValue(lstParams, txtPostalPIN.Text) & "," _
                                         & "" & intRemittanceMode.ToString & "," & SqlValue(lstParams, txtSBAccountNO.Text) & "," & SqlValue(lstParams, txtBankName.Text) & "," & SqlValue(lstParams, txtBranchName.Text) & "," & SqlValue(lstParams, txtBranchAddr1.Text) & "," & SqlValue(lstParams, txtBranchAddr2.Text) & "," & SqlValue(lstParams, txtBranchAddr3.Text) & "," _
                                         & SqlValue(lstParams, mskInformationDate.Text) & "," & SqlValue(lstParams, txtEmployerDesignation.Text) & "," & SqlValue(lstParams, txtEncl.Text) & "," & SqlValue(lstParams, mskNonemployementDeclarationDate.Text) & "," & Val(txtAdvancedRs.Text).ToString & "," & SqlValue(lstParams, txtAdvancedRs1.Text) & "," & SqlValue(lstParams, txtSRO.Text) & "," & Val(txtUnderRs.Text).ToString & "," & SqlValue(lstParams, txtPINo.Text) & "," & SqlValue(lstParams, txtMoAccountNo.Text) & "," & SqlValue(lstParams, txtSection.Text) & "," _
                                         & "" & Val(txtpassedRs.Text).ToString & "," & SqlValue(lstParams, txtPassedRs1.Text) & "," & SqlValue(lstParams, txtMOCommissioner.Text) & "," & Val(txtNetAmountPaidByMO.Text).ToString & "," & SqlValue(lstParams, mskMODate.Text) & "," _
                                         & SqlValue(lstParams, txtChqNo.Text) & "," & SqlValue(lstParams, mskChqDate.Text) & "," & SqlValue(lstParams, txtDebtItemNo.Text) & "," & SqlValue(lstParams, txtRemarks.Text) & ")"

            End If

            If blnContributionChange Then
                ' The financial year comes from the organisation index form, and contribution rows
                ' are keyed by assessee and FY, so rows for other years are left untouched.
                strFinacialYear = frmOrganisationIndex.cboFinancialYear.Text
                ' An empty StrSql means this delete is the batch's first statement; otherwise it
                ' is appended after a line break.
                If StrSql = "" Then
                    StrSql = "Delete From [Form 19 Contribution Details] Where AssesseeNo=" & intEmpAssesseeNo.ToString & " And FY=" & SqlValue(lstParams, strFinacialYear)
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Form 19 Contribution Details] Where AssesseeNo=" & intEmpAssesseeNo.ToString & " And FY=" & SqlValue(lstParams, strFinacialYear) & " "
                End If

                ' Writes sheet rows 0 through 12, thirteen rows in all. Column 0 is the month
                ' name, columns 5 and 7 are text parameters, and columns 1 to 4 and 6 are numbers
                ' read with Val.
                For iCtr As Integer = 0 To 12
                    StrSql = StrSql & vbCrLf & "Insert Into [Form 19 Contribution Details]" _
                                            & " (AssesseeNo,MonthName,FY,WagesAmt,EPF,EPFDiff,PensionFund,RefAdv,ContributingNoOfDays,Remarks) " _
                                            & "" _
                                            & " Values (" & intEmpAssesseeNo.ToString & "," & SqlValue(lstParams, sprContribution_Sheet1.Cells(iCtr, 0).Text) & "," & SqlValue(lstParams, strFinacialYear) & "," & Val(sprContribution_Sheet1.Cells(iCtr, 1).Text).ToString & "," _
                                            & "" & Val(sprContribution_Sheet1.Cells(iCtr, 2).Text).ToString & "," & Val(sprContribution_Sheet1.Cells(iCtr, 3).Text).ToString & "," & Val(sprContribution_Sheet1.Cells(iCtr, 4).Text).ToString & "," & SqlValue(lstParams, sprContribution_Sheet1.Cells(iCtr, 5).Text) & "," & Val(sprContribution_Sheet1.Cells(iCtr, 6).Text).ToString & "," & SqlValue(lstParams, sprContribution_Sheet1.Cells(iCtr, 7).Text) & ")"

                Next iCtr

            End If


            If blnForm5Change = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [Form 19 Form 5 Details] Where AssesseeNo=" & intEmpAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Form 19 Form 5 Details] Where AssesseeNo=" & intEmpAssesseeNo.ToString & ""
                End If

                ' The loop runs once, so only row 0 of the Form 5 sheet is saved. Column 4 (Age)
                ' is numeric, and the others are text parameters.
                For iCtr As Integer = 0 To 0
                    StrSql = StrSql & vbCrLf & "Insert Into [Form 19 Form 5 Details]" _
                                               & " (AssesseeNo,AccNo,EmpName,FatherName,BirthDate,Age,Sex,EligibilityDate,TotalPeriod,PreviousEmployerRemarks)" _
                                               & " Values (" & intEmpAssesseeNo.ToString & "," & SqlValue(lstParams, sprForm5_Sheet1.Cells(iCtr, 0).Text) & "," & SqlValue(lstParams, sprForm5_Sheet1.Cells(iCtr, 1).Text) & "," & SqlValue(lstParams, sprForm5_Sheet1.Cells(iCtr, 2).Text) & "," & SqlValue(lstParams, sprForm5_Sheet1.Cells(iCtr, 3).Text) & "," _
                                               & "" & Val(sprForm5_Sheet1.Cells(iCtr, 4).Text).ToString & "," & SqlValue(lstParams, sprForm5_Sheet1.Cells(iCtr, 5).Text) & "," & SqlValue(lstParams, sprForm5_Sheet1.Cells(iCtr, 6).Text) & "," & SqlValue(lstParams, sprForm5_Sheet1.Cells(iCtr, 7).Text) & "," & SqlValue(lstParams, sprForm5_Sheet1.Cells(iCtr, 8).Text) & ")"

                Next iCtr
            End If

            If blnForm10Changed Then
                If StrSql = "" Then
                    StrSql = "Delete From [Form 19 Form 10 Details] Where AssesseeNo=" & intEmpAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Form 19 Form 10 Details] Where AssesseeNo=" & intEmpAssesseeNo.ToString & ""
                End If
                ' As with Form 5, only row 0 is saved, with all six columns sent as text
                ' parameters.
                For iCtr As Integer = 0 To 0
                    StrSql = StrSql & vbCrLf & "Insert Into [Form 19 Form 10 Details]" _
                                             & " (AssesseeNo,AccNo,EmpName,FatherName,ServiceLeavingDate,ServiceLeavingReason,Remarks)" _
                                             & "Values (" & intEmpAssesseeNo.ToString & "," & SqlValue(lstParams, sprForm10_Sheet1.Cells(iCtr, 0).Text) & "," & SqlValue(lstParams, sprForm10_Sheet1.Cells(iCtr, 1).Text) & "," & SqlValue(lstParams, sprForm10_Sheet1.Cells(iCtr, 2).Text) & "," & SqlValue(lstParams, sprForm10_Sheet1.Cells(iCtr, 3).Text) & "," & SqlValue(lstParams, sprForm10_Sheet1.Cells(iCtr, 4).Text) & "," & SqlValue(lstParams, sprForm10_Sheet1.Cells(iCtr, 5).Text) & ")"
                Next iCtr
            End If

            ' If no flag was set, StrSql is still empty and nothing is sent to the database.
            If StrSql <> "" Then
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(lstParams.ToArray())
                ' A timeout of 0 lets the batch run with no time limit.
                sqlCmdTPForms.CommandTimeout = 0
                ' The deletes and inserts run in one transaction, so a failed insert leaves the
                ' rows saved earlier in place.
                Dim trnSave As SqlClient.SqlTransaction = cnTpForms.BeginTransaction
                sqlCmdTPForms.Transaction = trnSave
                Try
                    sqlCmdTPForms.ExecuteNonQuery()
                    trnSave.Commit()
                Catch
                    trnSave.Rollback()
                    ' Rethrowing skips the flag resets below and hands the error to the outer
                    ' Catch, which logs it.
                    Throw
                End Try
            End If
            ' These flags are reached only after a commit, or when nothing needed saving, so a
            ' failed save keeps the sections marked as changed.
            blnFormChanged = False
            blnContributionChange = False
            blnForm5Change = False
            blnForm10Changed = False

        Catch ex As Exception
            ' Any failure, including a rolled-back save, is logged here rather than passed to the
            ' caller.
            LogError(ex.Message, "SaveForm19", True)
        Finally

            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The shared reader is closed if an earlier read left it open, and the shared SQL
            ' string and command are cleared before control returns.
            If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region
End Class
