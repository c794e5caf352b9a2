' Saves an employee's PF Form 10C record and its four child grids, and handles the context-menu
' actions that add, delete and print-preview rows in those grids. The save handler builds one SQL
' batch. For each section whose changed flag is set, it deletes the employee's existing rows by
' intEmpAssesseeNo and inserts fresh ones from the form controls or grid cells, passing user text
' through numbered parameters. The batch runs as a single command inside a transaction on the
' shared connection cnTpForms. The menu handlers pick the target grid by the name of the form's
' active control, so they act only when one of the four grids has focus.
Imports Excel = Microsoft.Office.Interop.Excel
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop.Outlook
Imports System.Web.Services
Imports System.Math


Partial Public Class frmPFForm10C
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is written unless a member is selected. A section whose flag is false is left
    ''' untouched in the database, so a save replaces only the parts that changed.
    ''' </summary>
    Private Sub cmdSave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave1.Click
        Dim i As Integer
        Dim lstParams As New List(Of SqlClient.SqlParameter)
        ' Each call appends a parameter named from the list size at that moment, so names run @p0,
        ' @p1, @p2 in call order and match the placeholders spliced into StrSql. A Nothing value
        ' is stored as an empty string. One list serves the whole batch, which keeps names unique
        ' across all its statements.
        Dim addParam As Func(Of Object, String) = Function(value As Object)
                                                      Dim strName As String = "@p" & lstParams.Count.ToString
                                                      lstParams.Add(New SqlClient.SqlParameter(strName, If(value, "")))
                                                      Return strName
                                                  End Function
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Exit Sub inside the Try still runs Finally, so the wait cursor is restored.
            If cboMemberName.SelectedIndex = -1 Then Exit Sub

            ' The main form row is replaced by a delete followed by an insert rather than updated.
            ' As the first section, it may assign StrSql outright.
            If blnFormChanged = True Then
                StrSql = "Delete From [PF Form 10C] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                ' Text and date fields go in as parameters. Checkboxes are written as a literal 1
                ' or 0, and amount fields as the number Val reads from the text: Val("1500.50")
                ' gives 1500.5, Val("12abc") gives 12 and an empty box gives 0. Date boxes are
                ' sent as their raw masked text, so the column type decides how that text is read.
                StrSql = StrSql & vbCrLf & "Insert Into [PF Form 10C] (EmployeeAssesseeNo,GroupNo,SerialNo,MemberName,Dob,FatherName,HusbandName,EstblishmentName, " & _
                         "EsttAddr1,EsttAddr2,SROCode,EsttCode,PFAccountNo,LaevingDate,ReasonForLeaving,TelNo,Mobno,AddressName,AddressFather, " & _
                         "Address3,Address4,Address5,PinCode,AcceptLieuOfWithdrawal,DateOfDeath,PostalModeRemitance,AccountPayeeRemittance, " & _
                         "SBAccountNo,BankName,BranchName,BranchAddr,PPONO,EPSIssued,Date1,AdvancedRS,AdvancedRsInWord,WagesOn151195,WagesOnExit, " & _
                         "PeriodOfContributoryService,Year,MonthName,NoofDays,CommissionerRs,PINo,AdnacedDate,MONo,PassedpaymentRs,PassedPaymentInWords, " & _
                         "MOCommission,NetAmountPaidByMO,CashChequeNo,CashChequeDate,PensionControlNo,PensionIssuedOn) Values  (" & _
                         intEmpAssesseeNo.ToString & " ," & _
                         addParam(txtGroupNo.Text) & "," & _
                         addParam(txtSrialNo.Text) & "," & _
                         addParam(cboMemberName.Text) & ", " & _
                         addParam(mskDOB.Text) & "," & _
                         addParam(txtfatherName.Text) & "," & _
                         addParam(txtHusbandName.Text) & " ," & _
                         addParam(txtEsttName.Text) & "," & _
                         addParam(txtEsttAddr1.Text) & ", " & _
                         addParam(txtEsttAddr2.Text) & "," & _
                         addParam(txtSRO.Text) & "," & _
                         addParam(txtEsttCode.Text) & "," & _
                         addParam(txtPFAccNo.Text) & "," & _
                         addParam(mskLeavingDate.Text) & ", " & _
                         addParam(txtLeavingReason.Text) & "," & _
                         addParam(txtTelNo.Text) & "," & _
                         addParam(txtMobile.Text) & "," & _
                         addParam(txtAddressName.Text) & "," & _
                         addParam(txtAddressFather.Text) & ", " & _
                         addParam(txtAddress3.Text) & "," & _
                         addParam(txtAddress4.Text) & "," & _
                         addParam(txtAddress5.Text) & "," & _
                         addParam(txtPinCode.Text) & ", " & _
                         IIf(chlAcceptLieuWithdrawal.Checked, 1, 0).ToString & "," & _
                         addParam(mskDateofDeath.Text) & "," & _
                         IIf(chkPostalRemittance.Checked, 1, 0).ToString & ", " & _
                         IIf(chkAccountPayeeRemittance.Checked, 1, 0).ToString & "," & _
                         addParam(txtSBAccNo.Text) & "," & _
                         addParam(txtBankName.Text) & "," & _
                         addParam(txtBranchName.Text) & ", " & _
                         addParam(txtBankAddr.Text) & "," & _
                         addParam(txtPPONo.Text) & "," & _
                         addParam(txtEPSIssued.Text) & "," & _
                         addParam(mskDate1.Text) & "," & _
                         Val(txtAdvancedRs.Text).ToString & "," & _
                         addParam(txtAdvancedRsInWords.Text) & ", " & _
                         Val(txtWagesOn111595.Text).ToString & "," & _
                         Val(txtWagesOnExit.Text).ToString & "," & _
                         addParam(txtPeriodOfContributoryService.Text) & "," & _
                         addParam(txtyear.Text) & ", " & _
                         addParam(txtMonth.Text) & "," & _
                         addParam(txtNoOfDays.Text) & "," & _
                         Val(txtCommissionerRs.Text).ToString & "," & _
                         addParam(txtPINo.Text) & "," & _
                         addParam(mskAdvancedDate.Text) & "," & _
                         addParam(txtMONo.Text) & ", " & _
                         Val(txtPassedPaymentRS.Text).ToString & "," & _
                         addParam(txtPassPaymentInWords.Text) & "," & _
                         Val(txtMOCommission.Text).ToString & "," & _
                         Val(txtNetAmountPaidBtMo.Text).ToString & ", " & _
                         addParam(txtCashCequeNo.Text) & "," & _
                         addParam(mskCashDate.Text) & "," & _
                         addParam(txtPensionControlNo.Text) & "," & _
                         addParam(mskPensionIssued.Text) & ")"
            End If

            If blnClaimantsChanged = True Then
                ' StrSql is a shared field set to Nothing in Finally, and VB compares Nothing
                ' equal to "". This branch therefore starts the batch when the main form section
                ' added nothing.
                If StrSql = "" Then
                    StrSql = "Delete From [PF Form 10C Claimant Details] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [PF Form 10C Claimant Details] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                End If
                ' Every non-empty grid row is reinserted with cell 0 as name and cell 1 as
                ' relationship. When the grid reports no non-empty rows, the loop does not run and
                ' the employee's claimant rows are simply cleared.
                For i = 0 To sprClaimantsDetails_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert Into [PF Form 10C Claimant Details] (EmployeeAssesseeNo,Name,RelationShip) values (" & intEmpAssesseeNo.ToString & " ," & addParam(sprClaimantsDetails_Sheet1.Cells(i, 0).Text) & "," & addParam(sprClaimantsDetails_Sheet1.Cells(i, 1).Text) & ")"
                Next
            End If

            ' Follows the same delete-then-reinsert pattern as the claimants, with four cells per
            ' row: name, date of birth, relationship and guardian name, in cell order 0 to 3.
            If blnFamilydetailsChanged = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [PF Form 10C Family details] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [PF Form 10C Family details] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                End If
                For i = 0 To sprFamilyMembers_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert Into   [PF Form 10C Family details] (EmployeeAssesseeNo,Name,DOB,RelationShip,GuardianName) Values (" & intEmpAssesseeNo.ToString & "," & addParam(sprFamilyMembers_Sheet1.Cells(i, 0).Text) & "," & addParam(sprFamilyMembers_Sheet1.Cells(i, 1).Text) & "," & addParam(sprFamilyMembers_Sheet1.Cells(i, 2).Text) & "," & addParam(sprFamilyMembers_Sheet1.Cells(i, 3).Text) & ")"
                Next
            End If

            ' The nominee grid uses the same four-cell layout as the family grid, mapped to the
            ' same column names.
            If blnNomineeDetailsChanged = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [PF Form 10C Nominee Details] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & " "
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [PF Form 10C Nominee Details] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & " "
                End If
                For i = 0 To sprNominee_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert into [PF Form 10C Nominee Details] (EmployeeAssesseeNo,Name,DOB,RelationShip,GuardianName) " & _
                                                      " Values (" & intEmpAssesseeNo.ToString & "," & addParam(sprNominee_Sheet1.Cells(i, 0).Text) & "," & addParam(sprNominee_Sheet1.Cells(i, 1).Text) & ", " & addParam(sprNominee_Sheet1.Cells(i, 2).Text) & "," & addParam(sprNominee_Sheet1.Cells(i, 3).Text) & ")"
                Next
            End If
            ' Claimants after 58 years use two cells per row, like the first claimant grid.
            If blnClaimant58changed = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [PF Form 10C Claimants After 58Year] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [PF Form 10C Claimants After 58Year] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                End If
                For i = 0 To sprClaimantAfter58_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert Into [PF Form 10C Claimants After 58Year] (EmployeeAssesseeNo,Name,RelationShip) Values (" & intEmpAssesseeNo.ToString & "," & addParam(sprClaimantAfter58_Sheet1.Cells(i, 0).Text) & "," & addParam(sprClaimantAfter58_Sheet1.Cells(i, 1).Text) & ")"
                Next
            End If

            ' An empty batch means no flag was set, so no command or transaction is created.
            If StrSql <> "" Then
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                ' All parameters are attached once for the whole batch. The count grows with grid
                ' rows: the main form uses 43, so the main form plus three claimant rows gives 49,
                ' named @p0 to @p48.
                sqlCmdTPForms.Parameters.AddRange(lstParams.ToArray)
                ' A timeout of 0 lets the batch run with no time limit.
                sqlCmdTPForms.CommandTimeout = 0
                ' The deletes and inserts run in one transaction, so a failed insert leaves the
                ' rows saved earlier in place.
                Dim trnSave As SqlClient.SqlTransaction = cnTpForms.BeginTransaction
                ' BeginTransaction needs cnTpForms to be open already. The command must also be
                ' enlisted in the transaction, or SqlClient refuses to execute it on that
                ' connection.
                sqlCmdTPForms.Transaction = trnSave
                Try
                    sqlCmdTPForms.ExecuteNonQuery()
                    trnSave.Commit()
                Catch
                    ' Rollback undoes every statement in the batch, and Throw passes the original
                    ' exception to the outer handler for logging.
                    trnSave.Rollback()
                    Throw
                End Try
            End If

        Catch ex As Exception
            ' Any failure in building or running the batch, including a rolled-back save, ends
            ' here and is logged with the handler name.
            LogError(ex.Message, "cmdSave1_Click", True)
        Finally
            ' Resetting StrSql here is what lets the next save start its batch fresh through the
            ' empty-string checks above.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub DeleteRowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowsToolStripMenuItem.Click
        Dim intRow As Integer
        ' The grid is chosen by the focused control's name, and with any other control active
        ' nothing happens. An ActiveRowIndex of -1 means the grid has no active row, so no delete
        ' is attempted.
        Select Case Me.ActiveControl.Name
            Case "sprClaimantsDetails"
                intRow = sprClaimantsDetails_Sheet1.ActiveRowIndex
                If intRow = -1 Then Exit Sub
                DeleteRowFromSpread(sprClaimantsDetails, intRow)
            Case "sprFamilyMembers"
                intRow = sprFamilyMembers_Sheet1.ActiveRowIndex
                If intRow = -1 Then Exit Sub
                DeleteRowFromSpread(sprFamilyMembers, intRow)
            Case "sprNominee"
                intRow = sprNominee_Sheet1.ActiveRowIndex
                If intRow = -1 Then Exit Sub
                DeleteRowFromSpread(sprNominee, intRow)
            Case "sprClaimantAfter58"
                intRow = sprClaimantAfter58_Sheet1.ActiveRowIndex
                If intRow = -1 Then Exit Sub
                DeleteRowFromSpread(sprClaimantAfter58, intRow)
        End Select
    End Sub

    ''' <summary>
    ''' Add Rows uses the same name-based dispatch as Delete Rows, so the menu affects only the grid
    ''' that currently has focus.
    ''' </summary>
    Private Sub AddRowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRowsToolStripMenuItem.Click
        Dim intRow As Integer
        Select Case Me.ActiveControl.Name
            Case "sprClaimantsDetails"
                ' The index passed is the last existing row, so a RowCount of 5 passes 4. A grid
                ' with zero rows yields -1, and the menu then does nothing for it.
                intRow = sprClaimantsDetails_Sheet1.RowCount - 1
                If intRow = -1 Then Exit Sub
                AddRowToSpread(sprClaimantsDetails, intRow)
            Case "sprFamilyMembers"
                intRow = sprFamilyMembers_Sheet1.RowCount - 1
                If intRow = -1 Then Exit Sub
                AddRowToSpread(sprFamilyMembers, intRow)
            Case "sprNominee"
                intRow = sprNominee_Sheet1.RowCount - 1
                If intRow = -1 Then Exit Sub
                AddRowToSpread(sprNominee, intRow)
            Case "sprClaimantAfter58"
                intRow = sprClaimantAfter58_Sheet1.RowCount - 1
                If intRow = -1 Then Exit Sub
                AddRowToSpread(sprClaimantAfter58, intRow)
        End Select
    End Sub

    Private Sub PrintPreviewSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewSheetToolStripMenuItem.Click
        ' Each grid prints with a heading and today's date formatted as dd/MM/yyyy. The two
        ' claimant grids get an empty heading, and any other active control prints nothing.
        Select Case Me.ActiveControl.Name
            Case "sprClaimantsDetails"
                PrintSpreadSheet(sprClaimantsDetails, "", Format(Today, "dd/MM/yyyy"))
            Case "sprFamilyMembers"
                PrintSpreadSheet(sprFamilyMembers, "Family Member Details", Format(Today, "dd/MM/yyyy"))
            Case "sprNominee"
                PrintSpreadSheet(sprNominee, "Nominee Details.", Format(Today, "dd/MM/yyyy"))
            Case "sprClaimantAfter58"
                PrintSpreadSheet(sprClaimantAfter58, "", Format(Today, "dd/MM/yyyy"))
        End Select
    End Sub
End Class
