' Saves the provident fund challan on the form to the Employee Provident Fund Challan Details
' table, either as a new row or as changes to the challan picked in cboChallanList1. The
' blnNewChallan flag picks the path: when set, an insert is built from every field on the form;
' otherwise an update is keyed on assessee number, year prefix, month and the challan sequence
' number. Text values go into the SQL through SqlText, numbers through Val, and both statements
' run on cnTpForms through the sqlCmdTPForms field. The import of TPFormMain lets its shared
' members be used without qualification, and the Finally block resets the shared state and the
' cursor whichever way the save ends.
Imports BrivoTra.TPFormMain

Partial Public Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example A'B
    ''' becomes A''B, which SQL Server reads back as A'B. Only the quote character changes, so the
    ''' caller must still wrap the result in quotes, as the calls in SavdeData do.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Writes the current form contents as one challan row, inserting when blnNewChallan is set and
    ''' otherwise updating the challan chosen in cboChallanList1. Errors are logged rather than
    ''' raised, and the Finally block always restores the cursor and shared fields.
    ''' </summary>
    Private Sub SavdeData()
        Try
            ' The wait cursor is set first so that the Finally block, which always sets it back to
            ' Default, undoes it on every exit.
            Me.Cursor = Cursors.WaitCursor

            ' A SelectedIndex of -1 means no challan is picked; with no pick and no new challan
            ' started there is no row to update, so the user is sent to the New button. Exit Sub
            ' inside Try still runs the Finally block.
            If cboChallanList1.SelectedIndex = -1 And blnNewChallan = False Then
                MsgBox("Please click on 'New' button to create new challan.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Split replaces the six-slot array declared here, so strSplt holds as many elements
            ' as the list text has pipe-separated pieces. Only strSplt(0) is used, as the sequence
            ' number in the update's Where clause; the insert ignores it. For list text "7 |
            ' Paid", strSplt(0) is "7 ", which trims to "7" and gives 7.
            Dim strSplt(5) As String
            strSplt = Split(cboChallanList1.Text, "|")

            If blnNewChallan Then
                ' The column list and the value list must keep the same count and order, so a new
                ' column needs its value at the matching position. Text and dates are quoted after
                ' SqlText; numeric fields go in unquoted as Val(...).ToString, so blank or
                ' non-numeric text is stored as 0 and "12abc" as 12. AY gets only the first four
                ' characters of cboAY's text, and PaidBy gets intPaidStatus as a number. Column
                ' names such as PenalDmage2 and Miscpay3 must match the table's spelling exactly.
                StrSql = "Insert Into [Employee Provident Fund Challan Details] " & _
                            "(AssesseeNo,AY,Month,EstablishmentCodeNo,AccountGroupNo,PaidBy,EmployeeShareMonth1,EmployeeShareMonth2,EmployerShareMonth1,EmployerShareMonth2," & _
                            "PaymentDate,EmployeeShareYear1,EmployeeShareYear2,EmployerShareYear1,EmployerShareYear2,  AC1SubscriberNo,AC10SubscriberNo,AC21SubscriberNo," & _
                            "AC1Wages,AC10Wages,AC21Wages,Part1particularTotal,EmployerContShare1,EmployerContShare2,EmployerContShare3,EmployerContShare4,EmployeeContShare1," & _
                            "EmployeeContShare2,EmployeeContShare3,ADMCharges1,ADMCharges2,ADMCharges3,INSpCharges1, INSpCharges2,INSpCharges3,PenalDamage1,PenalDmage2,PenalDamage3," & _
                            "PenalDamage4,PenalDmage5,PenalDamage6,MiscPay1,MiscPay2,Miscpay3,Miscpay4,MiscPay5,Miscpay6,Part1Total1,Part1Total2,Part1Total3,Part1Total4,Part1Total5,Part1Total6," & _
                            "Part1EstablishmentName,Part1ADDR1,Part1Addr2,Part1DepositorName,Part1AmountRecived, Part1PresentationDate," & _
                            "Part1Realisationdate,Part1Branchname,Part1BSRCode,EERShare1,EERShare2,EERShare3,EERShare4,EERShare5,EERShare6," & _
                            "ESSShare1,ESSShare2,ESSShare3,IntOnSec1,IntOnSec2,Part2Total1,Part2Total2,Part2Total3,Part2Total4,Part2Total5,Part2Total6," & _
                            "Part2EstablishmentName,Part2Addr1,Part2Addr2,Part2DepositorName, Part2AmountReceived,Part2PresentationDate,Part2RealisationDate," & _
                            "Part2BranchName,Part2BSRCode,Part2ParticularAmount,Branch,Interest1,Interest2,Interest10,Interest21,Interest22,InterestTotal)" & _
                            " Values (" & intChallanForEPFAssesseeNo.ToString & ",'" & SqlText(Microsoft.VisualBasic.Left(Me.cboAY.Text, 4)) & "'," & _
                            "'" & SqlText(Me.cboMonth.Text) & "','" & SqlText(Me.txtEstablishmentCode.Text) & "','" & SqlText(Me.txtAccountGroupNo.Text) & "'," & intPaidStatus.ToString & "," & _
                            "'" & SqlText(Me.txtEmployeeShareMonth1.Text) & "','" & SqlText(Me.txtEmployeeShareMonth2.Text) & "','" & SqlText(Me.txtEMployerShareMonth1.Text) & "'," & _
                            "'" & SqlText(Me.txtEmployerShareMonth2.Text) & "','" & SqlText(Me.mskDateOfPayment.Text) & "','" & SqlText(Me.txtEmployeeShareYear1.Text) & "'," & _
                            "'" & SqlText(Me.txtEmployeeShareYear2.Text) & "','" & SqlText(Me.txtEmployerShareYear1.Text) & "','" & SqlText(Me.txtEmployerShareYear2.Text) & "'," & _
                            "" & Val(txtTotalSubscriberAC1.Text).ToString & "," & Val(txtTotalSubscriberAc10.Text).ToString & "," & Val(txtTotalSubscriberAc21.Text).ToString & "," & _
                            "" & Val(Me.txtTotalWagesAC1.Text).ToString & "," & Val(txtTotalWagesAc10.Text).ToString & "," & Val(txtTotalWagesAc21.Text).ToString & "," & _
                            "" & Val(Me.txtTotalPart1.Text).ToString & "," & Val(Me.txtEmployerContShare1.Text).ToString & "," & Val(Me.txtEmployerContShare2.Text).ToString & "," & _
                            "" & Val(txtEmployerContShare3.Text).ToString & "," & Val(txtEmpoyerContShare4.Text).ToString & "," & Val(txtEmployeeContShare1.Text).ToString & "," & _
                            "" & Val(txtEmployeeContShare2.Text).ToString & "," & Val(txtEmployeeContShare3.Text).ToString & "," & Val(txtADM1.Text).ToString & "," & _
                            "" & Val(txtADM2.Text).ToString & "," & Val(txtADM3.Text).ToString & "," & Val(txtINSP1.Text).ToString & "," & Val(txtINSP2.Text).ToString & "," & _
                            "" & Val(txtINSP3.Text).ToString & "," & Val(txtPenalDamages1.Text).ToString & "," & Val(txtPenalDameges2.Text).ToString & "," & _
                            "" & Val(txtPenalDamages3.Text).ToString & "," & Val(txtpenalDamages4.Text).ToString & "," & Val(Me.txtPenalDamages5.Text).ToString & "," & _
                            "" & Val(txtPenalDamages6.Text).ToString & "," & Val(txtMiscPaY1.Text).ToString & "," & Val(txtMiscPay2.Text).ToString & "," & _
                            "" & Val(Me.txtMiscPay3.Text).ToString & "," & Val(txtMiscPay4.Text).ToString & "," & Val(Me.txtMiscPay5.Text).ToString & "," & _
                            "" & Val(txtMiscPay6.Text).ToString & "," & Val(txtpart1Total1.Text).ToString & "," & Val(txtPart1Total2.Text).ToString & "," & _
                            "" & Val(txtPart1Total3.Text).ToString & "," & Val(txtPart1Total4.Text).ToString & "," & Val(txtPart1Total5.Text).ToString & "," & _
                            "" & Val(txtPart1Total6.Text).ToString & ",'" & SqlText(txtPart1Establishmentname.Text) & "','" & SqlText(Me.txtPart1Addr1.Text) & "','" & SqlText(Me.txtPart1Addr2.Text) & "'," & _
                            "'" & SqlText(Me.txtPart1DepositerName.Text) & "'," & Val(txtPart1AmountReceived.Text).ToString & ",'" & SqlText(Me.mskPart1Presentationdate.Text) & "'," & _
                            "'" & SqlText(Me.mskPart1RealisationDate.Text) & "','" & SqlText(Me.txtpart1Branchname.Text) & "','" & SqlText(Me.txtPart1BSRCode.Text) & "'," & Val(txtEER1.Text).ToString & "," & _
                            "" & Val(txtEER2.Text).ToString & "," & Val(txtEER3.Text).ToString & "," & Val(txtEER4.Text).ToString & "," & Val(txtEER5.Text).ToString & "," & _
                            "" & Val(txtEEr6.Text).ToString & "," & Val(txtESS1.Text).ToString & "," & Val(txtESS2.Text).ToString & "," & _
                            "" & Val(txtESS3.Text).ToString & "," & Val(txtIntOnSecu1.Text).ToString & "," & Val(txtIntOnSec2.Text).ToString & "," & _
                            "" & Val(txtPart2Total1.Text).ToString & "," & Val(txtPart2Total2.Text).ToString & "," & Val(txtPart2Total3.Text).ToString & "," & _
                            "" & Val(txtPart2Total4.Text).ToString & "," & Val(txtpart2Total5.Text).ToString & "," & Val(txtPart2Total6.Text).ToString & "," & _
                            "'" & SqlText(Me.txtpart2Establishmentname.Text) & "','" & SqlText(Me.txtpart2Addr1.Text) & "','" & SqlText(Me.txtpart2Addr2.Text) & "','" & SqlText(Me.txtPart2DepositerName.Text) & "'," & _
                            "" & Val(txtPart2AmountReceived.Text).ToString & ",'" & SqlText(Me.mskPArt2PresentaionDate.Text) & "','" & SqlText(Me.mskPart2RealisationDate.Text) & "'," & _
                            "'" & SqlText(Me.txtPart2BranchName.Text) & "','" & SqlText(Me.txtpart2BSRCode.Text) & "'," & Val(txtpart2Total.Text).ToString & ",'" & SqlText(Me.txtChallanBranch.Text) & "'," & _
                            "" & Val(Me.txtInterest1.Text).ToString & "," & Val(Me.txtInterest2.Text).ToString & "," & Val(Me.txtInterest10.Text).ToString & "," & _
                            "" & Val(Me.txtInterest21.Text).ToString & "," & Val(Me.txtInterest22.Text).ToString & "," & Val(Me.txtInterestTotal.Text).ToString & ")"


                ' The command uses cnTpForms as it stands; this method does not open the
                ' connection, and ExecuteNonQuery throws if it is closed. That exception is caught
                ' and logged below.
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.ExecuteNonQuery()
                ' Calls the month combo's change handler directly, with Nothing as its event
                ' arguments, so whatever that handler loads for the current month runs again now
                ' that the new row exists.
                cboMonth_SelectedIndexChanged(cboMonth, Nothing)
            Else
                ' This statement also sets Branch and the Interest columns, as the insert does.
                ' The row is found by assessee, the four-character year prefix, month
                ' and the sequence number taken from the challan list text. If nothing matches,
                ' ExecuteNonQuery changes no row and no message is shown.
                StrSql = "Update  [Employee Provident Fund Challan Details] Set " & _
                            "EstablishmentCodeNo='" & SqlText(Me.txtEstablishmentCode.Text) & "'," & _
                            "AccountGroupNo='" & SqlText(Me.txtAccountGroupNo.Text) & "',PaidBy=" & intPaidStatus.ToString & "," & _
                            "EmployeeShareMonth1='" & SqlText(Me.txtEmployeeShareMonth1.Text) & "',EmployeeShareMonth2='" & SqlText(Me.txtEmployeeShareMonth2.Text) & "'," & _
                            "EmployerShareMonth1='" & SqlText(Me.txtEMployerShareMonth1.Text) & "',EmployerShareMonth2='" & SqlText(Me.txtEmployerShareMonth2.Text) & "'," & _
                            " PaymentDate='" & SqlText(Me.mskDateOfPayment.Text) & "',EmployeeShareYear1='" & SqlText(Me.txtEmployeeShareYear1.Text) & "'," & _
                            "EmployeeShareYear2='" & SqlText(Me.txtEmployeeShareYear2.Text) & "',EmployerShareYear1='" & SqlText(Me.txtEmployerShareYear1.Text) & "'," & _
                            "EmployerShareYear2='" & SqlText(Me.txtEmployerShareYear2.Text) & "',  AC1SubscriberNo=" & Val(txtTotalSubscriberAC1.Text).ToString & "," & _
                            "AC10SubscriberNo=" & Val(txtTotalSubscriberAc10.Text).ToString & ",AC21SubscriberNo=" & Val(txtTotalSubscriberAc21.Text).ToString & "," & _
                            "AC1Wages=" & Val(Me.txtTotalWagesAC1.Text).ToString & ",AC10Wages=" & Val(txtTotalWagesAc10.Text).ToString & "," & _
                            "AC21Wages=" & Val(txtTotalWagesAc21.Text).ToString & ",Part1particularTotal=" & Val(Me.txtTotalPart1.Text).ToString & "," & _
                            "EmployerContShare1=" & Val(Me.txtEmployerContShare1.Text).ToString & ", EmployerContShare2=" & Val(Me.txtEmployerContShare2.Text).ToString & "," & _
                            "EmployerContShare3=" & Val(txtEmployerContShare3.Text).ToString & ",EmployerContShare4=" & Val(txtEmpoyerContShare4.Text).ToString & "," & _
                            "EmployeeContShare1=" & Val(txtEmployeeContShare1.Text).ToString & ",EmployeeContShare2=" & Val(txtEmployeeContShare2.Text).ToString & "," & _
                            "EmployeeContShare3=" & Val(Me.txtEmployeeContShare3.Text).ToString & ",ADMCharges1=" & Val(txtADM1.Text).ToString & "," & _
                            "ADMCharges2=" & Val(txtADM2.Text).ToString & ",ADMCharges3=" & Val(txtADM3.Text).ToString & ", INSpCharges1=" & Val(txtINSP1.Text).ToString & "," & _
                            "INSpCharges2=" & Val(txtINSP2.Text).ToString & ",INSpCharges3=" & Val(txtINSP3.Text).ToString & ",PenalDamage1=" & Val(txtPenalDamages1.Text).ToString & "," & _
                            "PenalDmage2=" & Val(txtPenalDameges2.Text).ToString & ",PenalDamage3=" & Val(txtPenalDamages3.Text).ToString & "," & _
                            "PenalDamage4=" & Val(txtpenalDamages4.Text).ToString & ",PenalDmage5=" & Val(Me.txtPenalDamages5.Text).ToString & "," & _
                            "PenalDamage6=" & Val(Me.txtPenalDamages6.Text).ToString & ",MiscPay1=" & Val(Me.txtMiscPaY1.Text).ToString & ",MiscPay2=" & Val(txtMiscPay2.Text).ToString & "," & _
                            " Miscpay3=" & Val(txtMiscPay3.Text).ToString & ",Miscpay4=" & Val(Me.txtMiscPay4.Text).ToString & ",MiscPay5=" & Val(Me.txtMiscPay5.Text).ToString & "," & _
                            "Miscpay6=" & Val(Me.txtMiscPay6.Text).ToString & ",Part1Total1=" & Val(Me.txtpart1Total1.Text).ToString & ",Part1Total2=" & Val(Me.txtPart1Total2.Text).ToString & "," & _
                            "Part1Total3=" & Val(txtPart1Total3.Text).ToString & ",Part1Total4=" & Val(Me.txtPart1Total4.Text).ToString & ",Part1Total5=" & Val(txtPart1Total5.Text).ToString & "," & _
                            "Part1Total6=" & Val(Me.txtPart1Total6.Text).ToString & ",Part1EstablishmentName='" & SqlText(Me.txtPart1Establishmentname.Text) & "',Part1ADDR1='" & SqlText(Me.txtPart1Addr1.Text) & "'," & _
                            " Part1Addr2='" & SqlText(Me.txtPart1Addr2.Text) & "',Part1DepositorName='" & SqlText(Me.txtPart1DepositerName.Text) & "',Part1AmountRecived=" & Val(Me.txtPart1AmountReceived.Text).ToString & ", " & _
                            "Part1PresentationDate='" & SqlText(Me.mskPart1Presentationdate.Text) & "',Part1Realisationdate='" & SqlText(Me.mskPart1RealisationDate.Text) & "',Part1Branchname='" & SqlText(Me.txtpart1Branchname.Text) & "'," & _
                            "Part1BSRCode='" & SqlText(Me.txtPart1BSRCode.Text) & "',EERShare1=" & Val(txtEER1.Text).ToString & ",EERShare2=" & Val(txtEER2.Text).ToString & ",EERShare3=" & Val(txtEER3.Text).ToString & "," & _
                            "EERShare4=" & Val(txtEER4.Text).ToString & ",EERShare5=" & Val(txtEER5.Text).ToString & ",EERShare6=" & Val(txtEEr6.Text).ToString & ",ESSShare1=" & Val(txtESS1.Text).ToString & "," & _
                            "ESSShare2=" & Val(txtESS2.Text).ToString & ",ESSShare3=" & Val(txtESS3.Text).ToString & ", IntOnSec1=" & Val(Me.txtIntOnSecu1.Text).ToString & ",IntOnSec2=" & Val(Me.txtIntOnSec2.Text).ToString & "," & _
                            "Part2Total1=" & Val(txtPart2Total1.Text).ToString & ",Part2Total2=" & Val(Me.txtPart2Total2.Text).ToString & ",Part2Total3=" & Val(Me.txtPart2Total3.Text).ToString & "," & _
                            "Part2Total4=" & Val(Me.txtPart2Total4.Text).ToString & ",Part2Total5=" & Val(Me.txtpart2Total5.Text).ToString & ",Part2Total6=" & Val(txtPart2Total6.Text).ToString & "," & _
                            "Part2EstablishmentName='" & SqlText(txtpart2Establishmentname.Text) & "',Part2Addr1='" & SqlText(txtpart2Addr1.Text) & "',Part2Addr2='" & SqlText(Me.txtpart2Addr2.Text) & "'," & _
                            "Part2DepositorName='" & SqlText(Me.txtPart2DepositerName.Text) & "'," & _
                            " Part2AmountReceived=" & Val(txtPart2AmountReceived.Text).ToString & ",Part2PresentationDate='" & SqlText(Me.mskPArt2PresentaionDate.Text) & "'," & _
                            "Part2RealisationDate='" & SqlText(Me.mskPart2RealisationDate.Text) & "',Part2BranchName='" & SqlText(Me.txtPart2BranchName.Text) & "'," & _
                            "Part2BSRCode='" & SqlText(Me.txtpart2BSRCode.Text) & "',Part2ParticularAmount=" & Val(txtpart2Total.Text).ToString & ",Branch=@Branch," & _
                            "Interest1=@Interest1,Interest2=@Interest2,Interest10=@Interest10,Interest21=@Interest21,Interest22=@Interest22,InterestTotal=@InterestTotal " & _
                            "Where AssesseeNo=" & intChallanForEPFAssesseeNo.ToString & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.cboAY.Text, 4)) & "' And Month='" & SqlText(cboMonth.Text) & "' And ChallanSeqID=" & Val(strSplt(0).ToString.Trim).ToString
                ' Each name added below must match an @ placeholder in the Set clause, or SQL
                ' Server rejects the statement. Val returns a Double, so AddWithValue sends the
                ' interest values as floating-point parameters. Branch is passed as the raw text
                ' box string without SqlText, because a parameter value needs no quote doubling.
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@Branch", Me.txtChallanBranch.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Interest1", Val(Me.txtInterest1.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@Interest2", Val(Me.txtInterest2.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@Interest10", Val(Me.txtInterest10.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@Interest21", Val(Me.txtInterest21.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@Interest22", Val(Me.txtInterest22.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@InterestTotal", Val(Me.txtInterestTotal.Text))
                ' Runs the update on the same connection as the insert; a failure here leaves the
                ' form in update mode and goes to the Catch block.
                sqlCmdTPForms.ExecuteNonQuery()
            End If
            ' These lines run only if the insert or update did not throw. Clearing blnNewChallan
            ' means the next save takes the update branch, which then needs a challan selected in
            ' cboChallanList1, or the check at the top stops it.
            Me.lblStatus.Visible = False
            blnNewChallan = False

        Catch ex As Exception
            ' Any failure, such as a closed connection or a statement the server rejects, is
            ' logged under this method's name instead of being rethrown. In that case lblStatus
            ' and blnNewChallan keep their values, so a retry follows the same branch.
            LogError(ex.Message, "SavdeData", True)
        Finally
            ' Finally runs on every exit, including the early Exit Sub and the error path, so
            ' blnUpdate is cleared even when nothing was saved.
            blnUpdate = False
            ' StrSql and sqlCmdTPForms are emptied so they no longer hold this statement after the
            ' method ends.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The reader field is closed on every path as well, whichever branch ran or whether
            ' anything ran at all.
            sqlReaderTPForms.Close()
            ' Restores the cursor set at the top, so the form never stays on the wait cursor after
            ' a save attempt.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
