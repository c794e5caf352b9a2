Imports System.Data.OleDb
Imports System.Math

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region " Mouse Events for Fill From Att Regi & Opening Balance Buttons"

    ''' <summary>
    ''' MouseHover fires only after the pointer rests on the button, not on entry, so the highlight
    ''' appears after a pause; the MouseLeave handler resets it.
    ''' </summary>
    Private Sub btnFillFromAttendanceRegister_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnFillFromAttendanceRegister.MouseHover
        ' The theme flag is read on every event, so changing it applies without reopening this
        ' screen.
        If TPFormMain.blnApplyColorTheme = True Then
            ' Reading My.Forms creates a default instance of the attendance register form if none
            ' exists yet, so hovering can construct that form without showing it.
            My.Forms.frmAttaindenceRegForm.BtnMouseoverEffect(btnFillFromAttendanceRegister)
        End If
    End Sub
    Private Sub btnFillFromAttendanceRegister_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnFillFromAttendanceRegister.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.btmMouseLeaveEffect(btnFillFromAttendanceRegister)
        End If
    End Sub

    Private Sub btnDefinedOpeningBalance_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefinedOpeningBalance.MouseHover
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.BtnMouseoverEffect(btnDefinedOpeningBalance)
        End If
    End Sub
    Private Sub btnDefinedOpeningBalance_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefinedOpeningBalance.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.btmMouseLeaveEffect(btnDefinedOpeningBalance)
        End If
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.MouseHover
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.BtnMouseoverEffect(btnDelete)
        End If
    End Sub
    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            My.Forms.frmAttaindenceRegForm.btmMouseLeaveEffect(btnDelete)
        End If
    End Sub

#End Region

#Region "Event handlers of the payslip menu, arrears, loan adjustment and opening balance panels"
    ''' <summary>
    ''' Prints (or e-mails) the default payslip of the selected employees, or of all employees,
    ''' through GeneratePayslip, as the payslip export does.
    ''' </summary>
    Private Sub RunDefaultPayslip(ByVal blnForAll As Boolean, ByVal blnEmail As Boolean)
        ' Any runtime error jumps to L1, which logs it and resumes at L0, so the cursor and the
        ' two payslip flags are reset on both the normal and the error path.
        On Error GoTo L1
        ' An expired demo licence stops before any flag is set or any grid is read.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Contoso Softworks Pvt. Ltd." & vbCrLf & "Ph: (000) 5550100(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A read-only user without admin level gets no message; the menu item simply does nothing.
        If blnReadOnly And blnAdminLevel = False Then Exit Sub
        ' Payslips are built only from the payment details grid, so the choice depends on which
        ' grid has focus when the menu is used.
        If Me.ActiveControl.Name = "sprAttaindenceReg" Then
            MsgBox("To generate Salary Slips select Payment Details below.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' One non-empty row is the total row only, so there are no employees.
        If sprpaymentSummary_Sheet1.NonEmptyRowCount <= 1 Then Exit Sub
        Dim intCol As Integer
        ' These two flags are set only for the length of the GeneratePayslip call and cleared
        ' again at L0, so a later call never inherits "all" or "e-mail" from an earlier one.
        blnGeneratePayslipForAll = blnForAll
        blnEmailPayslip = blnEmail
        ' The sum query is built only when year-to-date details are printed; the optional
        ' special-commission and overtime sums are appended only when those columns are in use.
        If blnPrintYtoDDetailsInPayslip = True Then
            strSelectSum = "Select Sum(PF) As PF,Sum(ESIC) AS ESIC,Sum(PT) As PT , Sum(TDS) As TDS,Sum(Advance) As Advance,Sum(LoanInstallment) As LoanInstallemnt"
            If SpecialCommissionApplicable = True Then strSelectSum = strSelectSum & ",Sum(SpecialCommission) As SpCommission"
            If blnShowOvertimeColumn = True Then strSelectSum = strSelectSum & ",Sum(Overtime) As Overtime "
            ' Each column from 6 up to the one before the gross salary column gets a Sum aliased A
            ' plus its index. For example, with gross at column 9 this adds A6, A7 and A8. Header
            ' row 1 text is the database column name, and it is bracketed so spaces in it are
            ' kept.
            For intCol = 6 To intGrossSalaryColumn - 1
                strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text & "]) As A" & intCol.ToString
            Next
            ' Columns after gross and before PF get D plus their index. When PF directly follows
            ' gross, this loop runs zero times and no D sums are added.
            For intCol = intGrossSalaryColumn + 1 To intPFColumn - 1
                strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text & "]) As D" & intCol.ToString
            Next
        End If
        GeneratePayslip()
' Common exit, reached after a normal run and by Resume from the error block.
L0:
        Me.Cursor = Cursors.Default
        blnGeneratePayslipForAll = False
        blnEmailPayslip = False
        Exit Sub
' Resume L0 clears the error state as well as jumping, so the cleanup below it still runs once.
L1:
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - RunDefaultPayslip", True)
        Resume L0
    End Sub

    Private Sub DefaultPayslipForAllEmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultPayslipForAllEmployeesToolStripMenuItem.Click
        ' The four payslip menu items differ only in the two arguments (all employees or selected,
        ' print or e-mail).
        RunDefaultPayslip(True, False)
    End Sub

    Private Sub DefaultPayslipforSelectedEmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultPayslipforSelectedEmployeeToolStripMenuItem.Click
        RunDefaultPayslip(False, False)
    End Sub

    Private Sub ToAllEmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToAllEmployeesToolStripMenuItem.Click
        RunDefaultPayslip(True, True)
    End Sub

    Private Sub ToSelectedEmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToSelectedEmployeeToolStripMenuItem.Click
        RunDefaultPayslip(False, True)
    End Sub

    ''' <summary>Export Sheet: the grid that has focus, else the payment details.</summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Compared by instance with Is, so only the attendance grid itself counts; any other focus
        ' exports the payment details.
        If Me.ActiveControl Is sprAttaindenceReg Then
            ExportoExcel(sprAttaindenceReg)
        Else
            ExportoExcel(sprpaymentSummary)
        End If
    End Sub

    ''' <summary>Prepare Salary sheet: the same job as the Payment Details button (F5).</summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' The menu's sender and arguments are passed straight through, so the button handler runs
        ' exactly as if clicked.
        PaymentDetails_Click(sender, e)
    End Sub

    Private Sub cnxtMnuSpread_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cnxtMnuSpread.Opening
        ' The payslip, loan and salary-sheet items act on the payment details; with the attendance
        ' grid active only its own items stay enabled.
        Dim blnPayment As Boolean = Not (Me.ActiveControl Is sprAttaindenceReg)
        ToolStripMenuItem2.Enabled = blnPayment
        ToolStripMenuItem3.Enabled = blnPayment
        mnuExportPayslips.Enabled = blnPayment
        mnuAdjustLoan.Enabled = blnPayment
        mnuModifySalaryDetails.Enabled = blnPayment
        mnuRefreshFromLeaveManagment.Enabled = Not blnPayment
        mnuSaveAttRegister.Enabled = Not blnPayment
    End Sub

    ''' <summary>The leave columns are filled again for the month from leave management.</summary>
    Private Sub mnuRefreshFromLeaveManagment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefreshFromLeaveManagment.Click
        If blnReadOnly And blnAdminLevel = False Then Exit Sub
        ' Calling the month handler directly reruns the whole load for the month shown, just as
        ' picking the month again would.
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Enlarges a grid over the whole group (a second click puts it back); the original bounds are
    ''' kept in the grid's Tag.
    ''' </summary>
    Private Sub ToggleExpandGrid(ByVal sprGrid As FarPoint.Win.Spread.FpSpread)
        ' A Tag of Nothing means "not expanded". The Tag doubles as the saved bounds, so any other
        ' use of this grid's Tag would break the toggle.
        If sprGrid.Tag Is Nothing Then
            sprGrid.Tag = sprGrid.Bounds
            ' The enlarged grid spans from the higher grid's top to the lower grid's bottom and
            ' keeps its own left and width. For example, tops 10 and 220 with bottoms 210 and 500
            ' give top 10 and height 490.
            Dim intTop As Integer = Math.Min(sprAttaindenceReg.Top, sprpaymentSummary.Top)
            Dim intBottom As Integer = Math.Max(sprAttaindenceReg.Bottom, sprpaymentSummary.Bottom)
            sprGrid.SetBounds(sprGrid.Left, intTop, sprGrid.Width, intBottom - intTop)
            sprGrid.BringToFront()
        Else
            ' The second click restores the exact rectangle saved on the first click and clears
            ' the Tag, so a third click expands again.
            sprGrid.Bounds = CType(sprGrid.Tag, Rectangle)
            sprGrid.Tag = Nothing
        End If
    End Sub

    Private Sub picExpandAttDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExpandAttDetails.Click
        ToggleExpandGrid(sprAttaindenceReg)
        ' The picture is raised after the grid has been brought forward, so it stays clickable
        ' above the enlarged grid.
        picExpandAttDetails.BringToFront()
    End Sub

    Private Sub picExpantPaymentDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExpantPaymentDetails.Click
        ToggleExpandGrid(sprpaymentSummary)
        picExpantPaymentDetails.BringToFront()
    End Sub

    Private Sub sprAttaindenceReg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprAttaindenceReg.KeyDown
        ' Both indexes are -1 when no cell is active, which the checks below rely on.
        Dim intRow As Integer = sprAttaindenceReg_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprAttaindenceReg_Sheet1.ActiveColumnIndex
        ' Ctrl+F and Ctrl+N go to the main form's search with the key pressed, so that routine
        ' decides what each one does.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprAttaindenceReg, Keys.F)
        ElseIf e.KeyCode = Keys.N And e.Modifiers = Keys.Control Then
            TPFormMain.SearchInSpreadSheet(sprAttaindenceReg, Keys.N)
        ElseIf e.KeyCode = Keys.Delete And intRow <> -1 And intCol > 1 Then
            If sprAttaindenceReg_Sheet1.Cells(intRow, intCol).Locked = False And sprAttaindenceReg_Sheet1.IsSelected(intRow, intCol) Then
                sprAttaindenceReg_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter And intRow <> -1 And intCol <> -1 Then
            If intCol < sprAttaindenceReg_Sheet1.ColumnCount - 1 Then sprAttaindenceReg_Sheet1.SetActiveCell(intRow, intCol + 1)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the salary and TDS rows of the month for every listed employee whose payment is not
    ''' marked made, as deleting the rows one by one does, and loads the month again.
    ''' </summary>
    Private Sub butDeleteAllPaymentDetaills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeleteAllPaymentDetaills.Click
        If blnReadOnly And blnAdminLevel = False Then Exit Sub
        If sprpaymentSummary_Sheet1.NonEmptyRowCount <= 1 Then Exit Sub
        ' When delete security is on, the dialog sets ExitWithoutDeletion to decide whether to go
        ' on.
        If DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If ExitWithoutDeletion = True Then Exit Sub
        End If
        If MsgBox("This will delete the Payment details of all listed employees for " & cboMonth.Text & " (except those marked paid)." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.No Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' Both deletes run as one batch with shared parameters, once per employee, so an
            ' employee's salary row and TDS row for the month go together.
            StrSql = "Delete From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And FY=@FY And SalMonth=@Month" & vbCrLf & _
                     "Delete From [Employee TDS Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And FY=@FY And MonthName=@Month"
            ' The loop stops one short of the non-empty count to skip the total row. For example,
            ' 5 non-empty rows visit rows 0 to 3.
            For intRow As Integer = 0 To sprpaymentSummary_Sheet1.NonEmptyRowCount - 2
                ' A payment-made cell that is empty or unchecked is not True, so that row is
                ' deleted; rows with a blank employee ID are skipped.
                If sprpaymentSummary_Sheet1.Cells(intRow, intPaymentMadeColumn).Value <> True And Trim(sprpaymentSummary_Sheet1.Cells(intRow, 0).Text) <> "" Then
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                    sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString)
                    ' FY is the first four characters of the financial-year text, matching how the
                    ' other queries in this file key the year.
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
                    ' A timeout of 0 lets the batch run without a time limit.
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            LogError(ex.Message, "butDeleteAllPaymentDetaills_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
        ' The reload runs after Finally even when an error occurred, so the grids show what is
        ' actually left in the database.
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>Opens the arrears computation panel and works the arrears out for the chosen pay scale.</summary>
    Private Sub btnAutoCalculateArrears_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoCalculateArrears.Click
        pnlautoCalculateArrears.Visible = True
        pnlautoCalculateArrears.BringToFront()
        ' With a pay scale already chosen, the arrears are worked out at once instead of waiting
        ' for a new selection.
        If cboArrearsPayScale.SelectedIndex <> -1 Then cboArrearsPayScale_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub btnAutoCalculateArrears_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnAutoCalculateArrears.KeyDown
        If e.KeyCode = Keys.Escape Then pnlautoCalculateArrears.Visible = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        grpLoanAdjustment.Visible = False
    End Sub

    ''' <summary>Puts the payment row of the chosen employee forward, so the adjustment is recorded for it.</summary>
    Private Sub cboEmployeeName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeName.SelectedIndexChanged
        ' The combo items are matched to grid rows by position. An index at or past the total row,
        ' or no selection, is ignored.
        If cboEmployeeName.SelectedIndex = -1 Or cboEmployeeName.SelectedIndex >= sprpaymentSummary_Sheet1.NonEmptyRowCount - 1 Then Exit Sub
        sprpaymentSummary_Sheet1.SetActiveCell(cboEmployeeName.SelectedIndex, 1)
        txtInstallment.Text = Nothing
        ' Clearing the amount also removes the salmon error colour that a failed save may have
        ' set.
        txtInstallment.BackColor = cboEmployeeName.BackColor
    End Sub

    ''' <summary>
    ''' Records that the installment amount of the chosen employee is adjusted, this month, against
    ''' the month chosen in the list ([Loan Adjustment Details], as the loan menu shows it).
    ''' </summary>
    Private Sub btnLoanInstallmentSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoanInstallmentSave.Click
        If blnReadOnly And blnAdminLevel = False Then Exit Sub
        If cboEmployeeName.SelectedIndex = -1 Or cboEmployeeName.SelectedIndex >= sprpaymentSummary_Sheet1.NonEmptyRowCount - 1 Then Exit Sub
        ' Val turns non-numeric text into 0, so blank, text and negative amounts are all rejected.
        If Val(txtInstallment.Text) <= 0 Then
            txtInstallment.BackColor = Color.Salmon
            MsgBox("Enter the installment amount to adjust.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Trim(cboAdjustInstallment.Text) = "" Then
            MsgBox("Select the month in which the installment is to be adjusted.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            ' Each save inserts a new row and nothing is replaced, so saving twice records two
            ' adjustments.
            StrSql = "Insert Into [Loan Adjustment Details] (DeductorAssesseeNo,EmployeeID,MonthInWhichLoanToAdjust,AmountAdjusted,MonthAdjusted,FY)" & _
                     " Values (@DeductorAssesseeNo,@EmployeeID,@AdjustMonth,@AmountAdjusted,@MonthAdjusted,@FY)"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(cboEmployeeName.SelectedIndex, 0).Text.ToString)
            ' The month to adjust comes from the form-level strAdjustMonth. When it is Nothing, an
            ' empty string is sent so the parameter still has a value.
            sqlCmdTPForms.Parameters.AddWithValue("@AdjustMonth", If(strAdjustMonth, ""))
            sqlCmdTPForms.Parameters.AddWithValue("@AmountAdjusted", Val(txtInstallment.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@MonthAdjusted", cboAdjustInstallment.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.ExecuteNonQuery()
            MsgBox("Loan installment adjustment saved for " & cboEmployeeName.Text & ".", MsgBoxStyle.Information)
            ' The panel closes only after a successful insert; on an error it stays open with the
            ' entries kept.
            grpLoanAdjustment.Visible = False
        Catch ex As Exception
            LogError(ex.Message, "btnLoanInstallmentSave_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Lists the listed employees with their opening balance of each carry-forward leave, from
    ''' [Employee Leaves Opening Balance] (one column per leave).
    ''' </summary>
    Private Sub btnDefinedOpeningBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefinedOpeningBalance.Click
        Dim lstLeaves As New List(Of String)
        Try
            For intCol As Integer = 0 To sprAttaindenceReg_Sheet1.ColumnCount - 1
                ' A leave column is included when its header row 1 Tag reads as 1 and its header
                ' text is not blank. That text then names both the leave and the database column.
                If Val(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Tag) = 1 And Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text) <> "" Then
                    lstLeaves.Add(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text))
                End If
            Next
            If lstLeaves.Count = 0 Then
                MsgBox("No leave of the month is carried forward.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Clear removes rows but keeps the table's columns, so the refill below lands in the
            ' same table.
            dsLeavesOpeningBalance.Clear()
            StrSql = "Select * From [Employee Leaves Opening Balance] Where DeductorAssesseeNo=@DeductorAssesseeNo"
            CheckDatabaseConnection()
            Dim adOpening As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adOpening.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adOpening.Fill(dsLeavesOpeningBalance, "OpeningBalance")
            ' Tables(0) is the table just filled; the save handler reads the same table, so this
            ' panel must be opened before saving.
            Dim dtOpening As DataTable = dsLeavesOpeningBalance.Tables(0)

            sprDefinedOpeningBalance_Sheet1.RowCount = 0
            ' Columns 0 to 3 are fixed (ID in 1, name in 2), and each carried-forward leave takes
            ' a column from index 4.
            sprDefinedOpeningBalance_Sheet1.ColumnCount = 4 + lstLeaves.Count
            For intLeave As Integer = 0 To lstLeaves.Count - 1
                sprDefinedOpeningBalance_Sheet1.ColumnHeader.Cells(0, 4 + intLeave).Text = lstLeaves(intLeave)
                sprDefinedOpeningBalance_Sheet1.Columns(4 + intLeave).Label = lstLeaves(intLeave)
            Next
            ' At least one row is kept, so the panel still shows a grid when the register is
            ' empty.
            sprDefinedOpeningBalance_Sheet1.RowCount = Math.Max(sprAttaindenceReg_Sheet1.NonEmptyRowCount, 1)
            For intRow As Integer = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
                Dim strEmployeeID As String = Trim(sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text)
                ' Only numeric IDs are used, which keeps the DataTable Select filter below a plain
                ' number comparison.
                If strEmployeeID <> "" And IsNumeric(strEmployeeID) Then
                    sprDefinedOpeningBalance_Sheet1.Cells(intRow, 1).Text = strEmployeeID
                    sprDefinedOpeningBalance_Sheet1.Cells(intRow, 2).Text = sprAttaindenceReg_Sheet1.Cells(intRow, 1).Text
                    ' A table that has no EmployeeId column yet yields no saved rows, so every
                    ' balance starts blank.
                    Dim drSaved() As DataRow = If(dtOpening.Columns.Contains("EmployeeId"), dtOpening.Select("EmployeeId=" & strEmployeeID), New DataRow() {})
                    For intLeave As Integer = 0 To lstLeaves.Count - 1
                        ' Only the first matching row is read; a missing leave column or a null
                        ' value leaves the cell blank.
                        If drSaved.Length > 0 AndAlso dtOpening.Columns.Contains(lstLeaves(intLeave)) AndAlso Not IsDBNull(drSaved(0)(lstLeaves(intLeave))) Then
                            sprDefinedOpeningBalance_Sheet1.Cells(intRow, 4 + intLeave).Text = drSaved(0)(lstLeaves(intLeave)).ToString
                        End If
                    Next
                End If
            Next
            pnlOpeningBalance.Visible = True
            pnlOpeningBalance.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnDefinedOpeningBalance_Click", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Saves the opening balances on screen: a leave the table has no column for gets one (a float
    ''' column named by the leave, as the leave columns of the attendance register are added), and
    ''' each employee's row is replaced.
    ''' </summary>
    Private Sub btnSaveLeavesOpeningBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveLeavesOpeningBalance.Click
        If blnReadOnly And blnAdminLevel = False Then Exit Sub
        Dim cmdOpening As SqlClient.SqlCommand
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            Dim dtOpening As DataTable = dsLeavesOpeningBalance.Tables(0)
            ' The column check uses the table loaded when the panel opened, so columns added since
            ' then by other users are not seen.
            If Not dtOpening.Columns.Contains("EmployeeId") Then
                cmdOpening = New SqlClient.SqlCommand("Alter Table [Employee Leaves Opening Balance] Add [EmployeeId] [bigint] Null", cnTpForms)
                cmdOpening.ExecuteNonQuery()
            End If
            For intCol As Integer = 4 To sprDefinedOpeningBalance_Sheet1.ColumnCount - 1
                Dim strLeave As String = sprDefinedOpeningBalance_Sheet1.Columns(intCol).Label
                If Not dtOpening.Columns.Contains(strLeave) Then
                    ' Any "]" in a leave name is doubled, so the name stays a single bracketed
                    ' column name.
                    cmdOpening = New SqlClient.SqlCommand("Alter Table [Employee Leaves Opening Balance] Add [" & Replace(strLeave, "]", "]]") & "] [float] Null", cnTpForms)
                    cmdOpening.ExecuteNonQuery()
                End If
            Next
            For intRow As Integer = 0 To sprDefinedOpeningBalance_Sheet1.RowCount - 1
                ' Rows whose ID cell reads as 0 or blank are not saved.
                If Val(sprDefinedOpeningBalance_Sheet1.Cells(intRow, 1).Text) > 0 Then
                    Dim strColumns As String = "DeductorAssesseeNo,EmployeeId"
                    Dim strValues As String = "@DeductorAssesseeNo,@EmployeeId"
                    cmdOpening = New SqlClient.SqlCommand()
                    cmdOpening.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                    cmdOpening.Parameters.AddWithValue("@EmployeeId", Val(sprDefinedOpeningBalance_Sheet1.Cells(intRow, 1).Text))
                    For intCol As Integer = 4 To sprDefinedOpeningBalance_Sheet1.ColumnCount - 1
                        strColumns = strColumns & ",[" & Replace(sprDefinedOpeningBalance_Sheet1.Columns(intCol).Label, "]", "]]") & "]"
                        ' Parameters are named after the grid column, for example @L4 and @L5. Val
                        ' stores a blank balance as 0, not null.
                        strValues = strValues & ",@L" & intCol.ToString
                        cmdOpening.Parameters.AddWithValue("@L" & intCol.ToString, Val(sprDefinedOpeningBalance_Sheet1.Cells(intRow, intCol).Text))
                    Next
                    ' Delete followed by insert in one batch replaces the employee's row for this
                    ' deductor, whether or not it existed before.
                    cmdOpening.CommandText = "Delete From [Employee Leaves Opening Balance] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeId=@EmployeeId" & vbCrLf & _
                                             "Insert Into [Employee Leaves Opening Balance] (" & strColumns & ") Values (" & strValues & ")"
                    cmdOpening.Connection = cnTpForms
                    cmdOpening.ExecuteNonQuery()
                End If
            Next
            ' The balances are read again, as the leave computation reads them.
            dsLeavesOpeningBalance.Clear()
            ' Dropping the tables, not just their rows, lets the refill pick up columns added by
            ' the Alter statements above.
            dsLeavesOpeningBalance.Tables.Clear()
            Dim adOpening As New SqlClient.SqlDataAdapter("Select * From [Employee Leaves Opening Balance] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
            adOpening.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adOpening.Fill(dsLeavesOpeningBalance, "OpeningBalance")
            pnlOpeningBalance.Visible = False
        Catch ex As Exception
            LogError(ex.Message, "btnSaveLeavesOpeningBalance_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCancelOpeningBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelOpeningBalance.Click
        pnlOpeningBalance.Visible = False
    End Sub

    ''' <summary>Balances are numbers of leaves: anything else typed is cleared.</summary>
    Private Sub sprDefinedOpeningBalance_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDefinedOpeningBalance.EditChange
        ' Only the balance columns from 4 on are checked; ID and name cells are left alone.
        If e.Column < 4 Then Exit Sub
        Dim strText As String = Trim(sprDefinedOpeningBalance_Sheet1.Cells(e.Row, e.Column).Text)
        ' Text that is not numeric clears the whole cell; an empty cell is allowed and is saved as
        ' 0.
        If strText <> "" And Not IsNumeric(strText) Then sprDefinedOpeningBalance_Sheet1.Cells(e.Row, e.Column).ResetText()
    End Sub

    Private Sub sprDefinedOpeningBalance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprDefinedOpeningBalance.KeyDown
        Dim intRow As Integer = sprDefinedOpeningBalance_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprDefinedOpeningBalance_Sheet1.ActiveColumnIndex
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprDefinedOpeningBalance, Keys.F)
        ElseIf e.KeyCode = Keys.Delete And intRow <> -1 And intCol >= 4 Then
            sprDefinedOpeningBalance_Sheet1.Cells(intRow, intCol).ResetText()
        ElseIf e.KeyCode = Keys.Escape Then
            pnlOpeningBalance.Visible = False
        End If
    End Sub

    Private Sub btnAutoCalculateArrears_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoCalculateArrears.MouseHover
        ' This is the same hover and leave pair as the buttons above, for the arrears button. In
        ' VB a form name used as a value refers to its default instance.
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnAutoCalculateArrears)
        End If
    End Sub

    Private Sub btnAutoCalculateArrears_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoCalculateArrears.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnAutoCalculateArrears)
        End If
    End Sub

#End Region
End Class
