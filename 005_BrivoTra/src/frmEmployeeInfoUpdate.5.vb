' Handles the employee grid's button columns and the side panels they open for bank accounts,
' payment settings, PF/VPF and ESIC details, and saves the grid and the bank panel back to SQL
' Server. Clicking column 44, 45 or 46 toggles a panel. Opening the bank panel clears its grid and
' reloads it from DeductorBankDetails for the clicked employee, while the PF/VPF panel is reset
' and reloaded for the active row. The payment check boxes and text boxes write their state
' straight into columns 47 to 50 of the active employee row, so that grid row is the shared store
' both save buttons read for the payment mode. The bank save rewrites bank rows through a command
' builder and then updates EmployeeInfo, and the employee save pushes matched grid rows into the
' form's cached table before reloading it.
Imports System.Data.SqlClient

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class frmEmployeeInfoUpdate
    Inherits Form

    ''' <summary>
    ''' Each button column toggles one panel, so a second click on the same column hides it. The
    ''' bank and PF/VPF panels are cleared and reloaded every time they open, so edits left in a
    ''' hidden panel do not carry over.
    ''' </summary>
    Private Sub sprEmployeeInfo_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployeeInfo.ButtonClicked
        If e.Column = 44 Then
            If pnlBankdet.Visible = True Then
                pnlBankdet.Visible = False
            Else
                pnlBankdet.Visible = True
                pnlBankdet.BringToFront()
                sprBankdetails.Focus()
                ' Clears data only (last argument True) across the whole bank grid, so a previous
                ' employee's accounts cannot remain when this employee has fewer rows;
                ' loadBankDetails only grows the row count and never shrinks it.
                sprBankdetails_Sheet1.ClearRange(0, 0, sprBankdetails_Sheet1.RowCount, sprBankdetails_Sheet1.ColumnCount, True)
                ' Passes the clicked row, while loadPFVPFDetails and the payment check-box
                ' handlers work on the sheet's active row instead.
                loadBankDetails(e.Row)
            End If
        ElseIf e.Column = 45 Then
            If pnlPFVPF.Visible = True Then
                pnlPFVPF.Visible = False
            Else
                pnlPFVPF.Visible = True
                pnlPFVPF.BringToFront()
                txtEmployeePFAccountNo.Focus()
                ' Relies on the active row being the row whose button was clicked, since
                ' loadPFVPFDetails reads the employee id from ActiveRowIndex.
                loadPFVPFDetails()
            End If
        ElseIf e.Column = 46 Then
            If pnlESIC.Visible = True Then
                pnlESIC.Visible = False
            Else
                pnlESIC.Visible = True
                pnlESIC.BringToFront()
                txtESICRegNo.Focus()
                loadESICDetails()
            End If
        ElseIf e.Column = 55 Then
            ' Column 55 holds the flag saved as DoNotComputeMLWF; setting it forces column 41,
            ' saved as Category, to "Other", and clearing it blanks the category, overwriting
            ' whatever was there.
            If sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 55).Text = "True" Then
                sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 41).Text = "Other"
            Else
                sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 41).Text = ""
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fills the bank grid with the assessee's rows and the payment panel from columns 47 to 50 of
    ''' row intRow. Any runtime error jumps to L1, is passed to LogError and resumes at L0, which
    ''' can leave the panel partly filled.
    ''' </summary>
    Private Sub loadBankDetails(ByVal intRow As Integer)
        On Error GoTo L1
        Dim daBankDetails As SqlDataAdapter
        Dim dtBankdetails As New DataTable
        Dim drBankDet As DataRow

        StrSql = "Select * From [DeductorBankDetails] Where AssesseeNo=@AssesseeNo"
        daBankDetails = New SqlDataAdapter(StrSql, cnTpForms)
        ' Column 3 of the employee row is the assessee number that keys DeductorBankDetails.
        daBankDetails.SelectCommand.Parameters.AddWithValue("@AssesseeNo", sprEmployeeInfo_Sheet1.Cells(intRow, 3).Text.Trim)
        daBankDetails.Fill(dtBankdetails)
        For v = 0 To dtBankdetails.Rows.Count - 1
            drBankDet = dtBankdetails.Rows(v)
            ' Adds one grid row whenever the query returns more rows than the grid has; for
            ' example, a 2-row grid and 3 results grow to 3 rows when v reaches 2.
            If v > sprBankdetails_Sheet1.RowCount - 1 Then
                sprBankdetails_Sheet1.RowCount = sprBankdetails_Sheet1.RowCount + 1
            End If
            sprBankdetails_Sheet1.Cells(v, 0).Text = IIf(IsDBNull(drBankDet("BankName")) = True, "", drBankDet("BankName"))
            sprBankdetails_Sheet1.Cells(v, 1).Text = IIf(IsDBNull(drBankDet("BranchName")) = True, "", drBankDet("BranchName"))
            sprBankdetails_Sheet1.Cells(v, 2).Text = IIf(IsDBNull(drBankDet("AccType")) = True, "", drBankDet("AccType"))
            sprBankdetails_Sheet1.Cells(v, 3).Text = IIf(IsDBNull(drBankDet("AccountNo")) = True, "", drBankDet("AccountNo"))
            sprBankdetails_Sheet1.Cells(v, 5).Text = IIf(IsDBNull(drBankDet("BSRCode")) = True, "", drBankDet("BSRCode"))
            sprBankdetails_Sheet1.Cells(v, 6).Text = IIf(IsDBNull(drBankDet("MICRCode")) = True, "", drBankDet("MICRCode"))
            sprBankdetails_Sheet1.Cells(v, 7).Text = IIf(IsDBNull(drBankDet("ECS")) = True, "", drBankDet("ECS"))
            sprBankdetails_Sheet1.Cells(v, 9).Text = IIf(IsDBNull(drBankDet("IFSCCode")) = True, "", drBankDet("IFSCCode"))
            ' A null flag counts as 0; any value other than 0 or 1 leaves the tick cell as
            ' ClearRange left it.
            Dim iIsActive = IIf(IsDBNull(drBankDet.Item("UseForSalaryTransfer")) = True, 0, drBankDet.Item("UseForSalaryTransfer"))
            If iIsActive = 0 Then
                sprBankdetails_Sheet1.Cells(v, 4).Value = False
            ElseIf iIsActive = 1 Then
                sprBankdetails_Sheet1.Cells(v, 4).Value = True
            End If
        Next

        ' Setting a check box here fires its CheckedChanged handler, which unticks the other boxes
        ' and writes the code back to column 47 of the active row. Codes 2, 3 and 4 pick cheque,
        ' e-transfer and on hold; 0, 1 or any other number falls to cash. A box that is already
        ' ticked raises no event.
        Dim Paymentmode As Integer = CInt(sprEmployeeInfo_Sheet1.Cells(intRow, 47).Value)
        Select Case Paymentmode
            Case 2
                chkBycheque.Checked = True
            Case 3
                chkEtransfer.Checked = True
            Case 4
                chkOnHold.Checked = True
            Case Else
                chkByCash.Checked = True
        End Select

        Dim PreventFromEmail As String = sprEmployeeInfo_Sheet1.Cells(intRow, 49).Text

        ' Only "0" and "1" are recognised; any other text leaves the check box as it was for the
        ' previous employee.
        If PreventFromEmail = "0" Then
            chkDoNotEmailPayslip.Checked = False
        ElseIf PreventFromEmail = "1" Then
            chkDoNotEmailPayslip.Checked = True
        End If

        ' Assigning these boxes fires their TextChanged handlers, which copy the same text back
        ' into columns 48 and 50 of the active row.
        txtPaymentMadeOn.Text = sprEmployeeInfo_Sheet1.Cells(intRow, 48).Text
        txtEmailMonths.Text = sprEmployeeInfo_Sheet1.Cells(intRow, 50).Text

L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmEmployeeInfoUpdate - loadBankDetails", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Hides the bank panel without saving. Values the panel already copied into columns 47 to 50
    ''' stay in the grid row, while the bank grid itself is cleared on the next open.
    ''' </summary>
    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        pnlBankdet.Visible = False
    End Sub

    ''' <summary>
    ''' The four payment check boxes act as one choice stored in column 47: 1 cash, 2 cheque, 3
    ''' e-transfer, 4 on hold. Unticking a box directly writes 0.
    ''' </summary>
    Private Sub chkByCash_CheckedChanged(sender As Object, e As EventArgs) Handles chkByCash.CheckedChanged
        If chkByCash.Checked = True Then
            chkBycheque.Checked = False
            chkEtransfer.Checked = False
            chkOnHold.Checked = False
            ' The code is written after the other boxes are unticked because each untick fires
            ' that box's handler, which writes 0; writing last leaves "1" as the final value. The
            ' three handlers below follow the same order.
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 47).Text = "1"
        Else
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 47).Text = 0
        End If
    End Sub

    Private Sub chkBycheque_CheckedChanged(sender As Object, e As EventArgs) Handles chkBycheque.CheckedChanged
        If chkBycheque.Checked = True Then
            chkByCash.Checked = False
            chkEtransfer.Checked = False
            chkOnHold.Checked = False
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 47).Text = "2"
        Else
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 47).Text = 0
        End If
    End Sub

    Private Sub chkEtransfer_CheckedChanged(sender As Object, e As EventArgs) Handles chkEtransfer.CheckedChanged
        If chkEtransfer.Checked = True Then
            chkByCash.Checked = False
            chkBycheque.Checked = False
            chkOnHold.Checked = False
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 47).Text = "3"
        Else
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 47).Text = 0
        End If
    End Sub

    Private Sub chkOnHold_CheckedChanged(sender As Object, e As EventArgs) Handles chkOnHold.CheckedChanged
        If chkOnHold.Checked = True Then
            chkByCash.Checked = False
            chkBycheque.Checked = False
            chkEtransfer.Checked = False
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 47).Text = "4"
        Else
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 47).Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Saves the bank grid for the active employee and then the payment settings to EmployeeInfo.
    ''' The DeductorBankDetails rows are read again first so the command builder has a table with
    ''' the stored rows to produce INSERT and UPDATE commands for.
    ''' </summary>
    Private Sub btnSaveBankDet_Click(sender As Object, e As EventArgs) Handles btnSaveBankDet.Click
        On Error GoTo L1
        Dim daBnakDet As New SqlDataAdapter
        Dim dtbankdet As New DataTable
        Dim drbnkdet As DataRow
        Dim sqlCmdBuilderBnkdet As New SqlCommandBuilder
        StrSql = " "

        StrSql = "Select * From [DeductorBankDetails] Where AssesseeNo=@AssesseeNo"
        daBnakDet = New SqlDataAdapter(StrSql, cnTpForms)
        daBnakDet.SelectCommand.Parameters.AddWithValue("@AssesseeNo", sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRow.Index, 3).Text.Trim)
        daBnakDet.Fill(dtbankdet)
        ' Grid rows are matched to table rows by position: with 2 stored rows and 3 non-empty grid
        ' rows, rows 0 and 1 are updated and row 2 is inserted. Stored rows beyond the grid's
        ' count are left as they are, not deleted.
        For i = 0 To sprBankdetails_Sheet1.NonEmptyRowCount - 1

            If i > dtbankdet.Rows.Count - 1 Then
                drbnkdet = dtbankdet.NewRow
                drbnkdet("AssesseeNo") = sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRow.Index, 3).Text.Trim
                dtbankdet.Rows.Add(drbnkdet)
            End If
            If dtbankdet.Rows.Count > 0 Then
                ' Grid row i is paired with table row i by position; grid rows beyond the table
                ' are added as new rows above.
                drbnkdet = dtbankdet.Rows(i)
                drbnkdet("BankName") = sprBankdetails_Sheet1.Cells(i, 0).Text
                drbnkdet("BranchName") = sprBankdetails_Sheet1.Cells(i, 1).Text
                drbnkdet("AccType") = sprBankdetails_Sheet1.Cells(i, 2).Text
                drbnkdet("AccountNo") = sprBankdetails_Sheet1.Cells(i, 3).Text
                drbnkdet("BSRCode") = sprBankdetails_Sheet1.Cells(i, 5).Text
                drbnkdet("MICRCode") = sprBankdetails_Sheet1.Cells(i, 6).Text
                drbnkdet("ECS") = sprBankdetails_Sheet1.Cells(i, 7).Text
                drbnkdet("IFSCCode") = sprBankdetails_Sheet1.Cells(i, 9).Text
                ' The column is a bit, so the tick is stored as True or False.
                drbnkdet("UseForSalaryTransfer") = (sprBankdetails_Sheet1.Cells(i, 4).Value = True)
            End If
        Next
        ' The command builder derives its statements from the adapter's SELECT; updating existing
        ' rows needs the table to expose a primary key or unique column.
        sqlCmdBuilderBnkdet = New SqlCommandBuilder(daBnakDet)
        daBnakDet.Update(dtbankdet)
        dtbankdet.AcceptChanges()

        StrSql = "Update  [EmployeeInfo] Set PaymentMode=@PaymentMode,PaymentDate=@PaymentDate,PreventFromEmail=@PreventFromEmail,PreventEMmailFor=@PreventEMmailFor Where EmployeeId=@EmployeeId And DeductorId=@DeductorId"

        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' The payment mode comes from column 47, kept current by the check-box handlers, while the
        ' date and e-mail fields are read from the panel controls directly.
        sqlCmdTPForms.Parameters.AddWithValue("@PaymentMode", sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRow.Index, 47).Text)
        sqlCmdTPForms.Parameters.AddWithValue("@PaymentDate", txtPaymentMadeOn.Text)
        sqlCmdTPForms.Parameters.AddWithValue("@PreventFromEmail", IIf(chkDoNotEmailPayslip.Checked = True, 1, 0))
        ' Val reads the leading number of the text, so an empty box stores 0 and "6 months" stores
        ' 6.
        sqlCmdTPForms.Parameters.AddWithValue("@PreventEMmailFor", Val(txtEmailMonths.Text))
        ' The EmployeeInfo row is matched on columns 2 and 1 of the active grid row.
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeId", sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRow.Index, 2).Text)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRow.Index, 1).Text)
        sqlCmdTPForms.ExecuteNonQuery()
        MsgBox("Bank Details Modified Sucessfully", MsgBoxStyle.Information)


L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmEmployeeInfoUpdate - btnSaveBankDet_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Mirrors the box into column 48 so the grid row keeps the date after the panel closes.
    ''' </summary>
    Private Sub txtPaymentMadeOn_TextChanged(sender As Object, e As EventArgs) Handles txtPaymentMadeOn.TextChanged
        sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRow.Index, 48).Text = txtPaymentMadeOn.Text
    End Sub

    ''' <summary>
    ''' Mirrors the box into column 50, which loadBankDetails reads back when the panel reopens.
    ''' </summary>
    Private Sub txtEmailMonths_TextChanged(sender As Object, e As EventArgs) Handles txtEmailMonths.TextChanged
        sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRow.Index, 50).Text = txtEmailMonths.Text
    End Sub

    ''' <summary>
    ''' Stores the flag in column 49 as "1" or "0", the only texts loadBankDetails recognises.
    ''' </summary>
    Private Sub chkDoNotEmailPayslip_CheckedChanged(sender As Object, e As EventArgs) Handles chkDoNotEmailPayslip.CheckedChanged
        If chkDoNotEmailPayslip.Checked = True Then
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRow.Index, 49).Text = "1"
        ElseIf chkDoNotEmailPayslip.Checked = False Then
            sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRow.Index, 49).Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Copies the grid rows into dtEmployeeDett, writes the changes through daEmployeeDet and
    ''' reloads the grid. The wait cursor is reset at L0, which both the success path and the error
    ''' handler reach.
    ''' </summary>
    Private Sub btnSaveEmpDet_Click(sender As Object, e As EventArgs) Handles btnSaveEmpDet.Click
        On Error GoTo L1
        Dim StrFilter As String
        Dim strpaymenttype As String
        Dim strmaritalstatus As String
        Dim sqlCmdBuilder As New SqlCommandBuilder
        Cursor = Cursors.WaitCursor

        For i = 0 To sprEmployeeInfo_Sheet1.NonEmptyRowCount - 1

            ' The ids are inserted unquoted, so they are compared as numbers. An empty id cell
            ' makes the expression invalid, Select raises an error and the save stops in L1 before
            ' any row is written.
            StrFilter = "EmployeeId = " & sprEmployeeInfo_Sheet1.Cells(i, 2).Text.Trim & " AND AssesseeNo = " & sprEmployeeInfo_Sheet1.Cells(i, 3).Text.Trim & ""
            If dtEmployeeDett.Select(StrFilter).Length > 0 Then
                ' The filter only decides whether to write; the row written is the table row at
                ' the same position i as the grid row.
                With dtEmployeeDett.Rows(i)
                    .Item("EmpID") = sprEmployeeInfo_Sheet1.Cells(i, 0).Text
                    .Item("Branch") = sprEmployeeInfo_Sheet1.Cells(i, 4).Text
                    .Item("Department") = sprEmployeeInfo_Sheet1.Cells(i, 5).Text
                    .Item("Designation") = sprEmployeeInfo_Sheet1.Cells(i, 6).Text
                    .Item("Class") = sprEmployeeInfo_Sheet1.Cells(i, 7).Text
                    .Item("WorkingAT") = sprEmployeeInfo_Sheet1.Cells(i, 8).Text
                    .Item("FirstName") = sprEmployeeInfo_Sheet1.Cells(i, 9).Text
                    .Item("MiddleName") = sprEmployeeInfo_Sheet1.Cells(i, 10).Text
                    .Item("LastName") = sprEmployeeInfo_Sheet1.Cells(i, 11).Text
                    .Item("FatherName") = sprEmployeeInfo_Sheet1.Cells(i, 12).Text
                    .Item("DOB") = sprEmployeeInfo_Sheet1.Cells(i, 13).Text
                    .Item("Sex") = sprEmployeeInfo_Sheet1.Cells(i, 14).Text
                    .Item("JoinDate") = sprEmployeeInfo_Sheet1.Cells(i, 15).Text
                    .Item("RetirementAge") = sprEmployeeInfo_Sheet1.Cells(i, 16).Text
                    .Item("LeavingDate") = sprEmployeeInfo_Sheet1.Cells(i, 17).Text
                    .Item("EmployementType") = sprEmployeeInfo_Sheet1.Cells(i, 18).Text
                    .Item("Group") = sprEmployeeInfo_Sheet1.Cells(i, 19).Text
                    .Item("EmpResStatus") = sprEmployeeInfo_Sheet1.Cells(i, 20).Text
                    .Item("Address1") = sprEmployeeInfo_Sheet1.Cells(i, 21).Text
                    .Item("Address2") = sprEmployeeInfo_Sheet1.Cells(i, 22).Text
                    .Item("Address3") = sprEmployeeInfo_Sheet1.Cells(i, 23).Text
                    .Item("City") = sprEmployeeInfo_Sheet1.Cells(i, 24).Text
                    .Item("District") = sprEmployeeInfo_Sheet1.Cells(i, 25).Text
                    .Item("State") = sprEmployeeInfo_Sheet1.Cells(i, 26).Text
                    .Item("PINCode") = sprEmployeeInfo_Sheet1.Cells(i, 27).Text
                    .Item("EMail") = sprEmployeeInfo_Sheet1.Cells(i, 28).Text
                    .Item("PhoneNo") = sprEmployeeInfo_Sheet1.Cells(i, 29).Text
                    .Item("CellNo") = sprEmployeeInfo_Sheet1.Cells(i, 30).Text
                    .Item("PAN") = sprEmployeeInfo_Sheet1.Cells(i, 31).Text
                    .Item("Password") = sprEmployeeInfo_Sheet1.Cells(i, 32).Text
                    .Item("AttendancePassword") = sprEmployeeInfo_Sheet1.Cells(i, 33).Text
                    strpaymenttype = sprEmployeeInfo_Sheet1.Cells(i, 37).Text.Trim
                    ' Only "Monthly" (0) and "Weekly" (1) are mapped, and any other text leaves
                    ' the stored PaymentType unchanged. MaritalStatus below follows the same rule,
                    ' with "Married" 0 and "Unmarried" 1.
                    Select Case strpaymenttype
                        Case "Monthly"
                            .Item("PaymentType") = 0
                        Case "Weekly"
                            .Item("PaymentType") = 1
                    End Select
                    strmaritalstatus = sprEmployeeInfo_Sheet1.Cells(i, 38).Text.Trim

                    Select Case strmaritalstatus
                        Case "Married"
                            .Item("MaritalStatus") = 0
                        Case "Unmarried"
                            .Item("MaritalStatus") = 1
                    End Select
                    ' Val turns empty or non-numeric text into 0 children.
                    .Item("NoOfChild") = Val(sprEmployeeInfo_Sheet1.Cells(i, 39).Text)
                    .Item("NameOnCheck") = sprEmployeeInfo_Sheet1.Cells(i, 40).Text
                    .Item("Category") = sprEmployeeInfo_Sheet1.Cells(i, 41).Text
                    .Item("Remark") = sprEmployeeInfo_Sheet1.Cells(i, 42).Text
                    .Item("UAN") = sprEmployeeInfo_Sheet1.Cells(i, 43).Text
                    ' Column 47 holds the payment code set by the check-box handlers.
                    .Item("PaymentMode") = Val(sprEmployeeInfo_Sheet1.Cells(i, 47).Value)
                    .Item("AttendanceBonus") = sprEmployeeInfo_Sheet1.Cells(i, 54).Text
                    .Item("DoNotComputeMLWF") = sprEmployeeInfo_Sheet1.Cells(i, 55).Text
                    ' Only the exact text "Yes" marks the row eligible; anything else, including a
                    ' blank cell, stores 0.
                    If sprEmployeeInfo_Sheet1.Cells(i, 56).Text = "Yes" Then
                        .Item("EligibleForABRY") = 1
                    Else
                        .Item("EligibleForABRY") = 0
                    End If

                End With

            End If


        Next

        ' Update sends the statements for every changed row in one pass; AcceptChanges then marks
        ' the rows unchanged before the grid is reloaded.
        sqlCmdBuilder = New SqlCommandBuilder(daEmployeeDet)
        daEmployeeDet.Update(dtEmployeeDett)
        dtEmployeeDett.AcceptChanges()
        LoadEmployeeDetails()
        MsgBox("Employeee Details saved succesfully", MsgBoxStyle.OkOnly)
L0:

        Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmEmployeeInfoUpdate - btnSaveEmpDet_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Resets every PF/VPF control, then fills them from the [Employee PFVPF Details] rows for the
    ''' active employee, also setting the form-level PF flag, account number and applicable-date
    ''' fields. With no row the panel stays blank; with several, each row overwrites what the one
    ''' before set.
    ''' </summary>
    Private Sub loadPFVPFDetails()
        On Error GoTo L1
        Dim daPFVPF As SqlDataAdapter
        Dim dtPFVPF As New DataTable
        Dim drPFVPF As DataRow




        ' Clearing first keeps the previous employee's values from showing when this employee has
        ' no stored row.
        txtEmployeePFAccountNo.Text = Nothing
        mskPFRegistrationDate.Text = ""
        txtPFMaxAmount.Text = Nothing
        chkEmpPFApplicable.Checked = False
        chkEmpVPFApplicable.Checked = False
        chkFixPFTo15000.Checked = False
        chkAlwaysClaculatePFOnBasicOnly.Checked = False
        txtEmployeePFAccountNo.Text = Nothing
        mskPFRegistrationDate.Text = ""
        mskPFSettlementDate.Text = ""
        txtVPFRate.Text = Nothing
        txtVPFAmount.Text = Nothing
        mskVPFDate.Text = ""
        StrSql = ""

        ' The deductor number is joined into the text, while the employee id from column 2 of the
        ' active row is passed as a parameter.
        StrSql = "Select * From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID"
        daPFVPF = New SqlDataAdapter(StrSql, cnTpForms)
        daPFVPF.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 2).Text)
        dtPFVPF.Clear()
        daPFVPF.Fill(dtPFVPF)

        For v = 0 To dtPFVPF.Rows.Count - 1
            drPFVPF = dtPFVPF.Rows(v)
            If dtPFVPF.Rows.Count > 0 Then
                intPFApplicable = IIf(IsDBNull(drPFVPF("PFApplicable")) = True, 0, drPFVPF("PFApplicable"))
                strPFAccountNo = IIf(IsDBNull(drPFVPF("PFAccountNo")) = True, "", drPFVPF("PFAccountNo"))
                strPFApplicable = IIf(IsDBNull(drPFVPF("PFApplicableDate")) = True, "", drPFVPF("PFApplicableDate"))
                ' PFApplicable 1 fills the PF and VPF fields; 2 unticks PF and the fix-to-15000
                ' box; a null, read as 0, or any other value leaves the reset state.
                Select Case intPFApplicable
                    Case 1
                        chkEmpPFApplicable.Checked = True
                        ' An account number stored as "-1" is shown as an empty box.
                        txtEmployeePFAccountNo.Text = IIf(strPFAccountNo = "-1", "", strPFAccountNo)
                        mskPFRegistrationDate.Text = IIf(IsDBNull(drPFVPF("PFRegistrationDate")) = True, "", drPFVPF("PFRegistrationDate"))
                        mskPFSettlementDate.Text = IIf(IsDBNull(drPFVPF("PFSettlementDate")) = True, "", drPFVPF("PFSettlementDate"))
                        ' A null maximum shows as 0, unlike the other fields, which show blank.
                        txtPFMaxAmount.Text = IIf(IsDBNull(drPFVPF("PFMaxAmount")) = True, 0, drPFVPF("PFMaxAmount"))
                        ' The VPF fields are filled only when the flag equals
                        ' VPFApplicable.VPF_Applicavle; otherwise they keep the blanks set at the
                        ' start.
                        Select Case drPFVPF("VPFApplicable")
                            Case VPFApplicable.VPF_Applicavle
                                chkEmpVPFApplicable.Checked = True
                                txtVPFRate.Text = IIf(IsDBNull(drPFVPF("VPFRate")) = True, "", drPFVPF("VPFRate"))
                                txtVPFAmount.Text = IIf(IsDBNull(drPFVPF("VPFAmount")) = True, "", drPFVPF("VPFAmount"))
                                mskVPFDate.Text = IIf(IsDBNull(drPFVPF("VPFDate")) = True, "", drPFVPF("VPFDate"))
                            Case VPFApplicable.VPF_NotApplicable
                                chkEmpVPFApplicable.Checked = False
                        End Select
                        ' A null flag is treated as False; the same rule applies to
                        ' AlwaysClaculatePFOnBasicOnly below.
                        If IIf(IsDBNull(drPFVPF("FixPFTo15000")) = True, False, drPFVPF("FixPFTo15000")) = True Then
                            chkFixPFTo15000.Checked = True
                        Else
                            chkFixPFTo15000.Checked = False
                        End If
                        If IIf(IsDBNull(drPFVPF("AlwaysClaculatePFOnBasicOnly")) = True, False, drPFVPF("AlwaysClaculatePFOnBasicOnly")) = True Then
                            chkAlwaysClaculatePFOnBasicOnly.Checked = True
                        Else
                            chkAlwaysClaculatePFOnBasicOnly.Checked = False
                        End If
                    Case 2
                        chkEmpPFApplicable.Checked = False
                        chkFixPFTo15000.Checked = False
                End Select
            Else
                intPFApplicable = 0
                strPFAccountNo = Nothing
            End If
        Next
L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmEmployeeInfoUpdate - loadPFVPFDetails", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Hides the PF/VPF panel without saving anything; the next open resets the controls and
    ''' reloads them from the database.
    ''' </summary>
    Private Sub btnPFVPFclose_Click(sender As Object, e As EventArgs) Handles btnPFVPFclose.Click
        pnlPFVPF.Visible = False
    End Sub
End Class
