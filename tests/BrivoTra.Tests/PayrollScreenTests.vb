''' <summary>The payroll screens: payslip settings, the bank e-transfer file, the old PF e-return, the ESIC
''' challan and the TDS grids, each opened as the program opens it, with an organisation picked.</summary>
<Collection("Program")>
Public Class PayrollScreenTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub PayslipSettingsShowTheLayoutSaveItAndShowItAgain()
        FormsOrg.Open()
        Main.mnuPayslipSettings.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPaySlip
        ' Cell 6,0 of the layout is the Employee Name label, which shows the layout loaded from
        ' the menu.
        Assert.Equal("Employee Name", f.sprPayslip.ActiveSheet.Cells(6, 0).Text)
        ' The paper list as an installed printer gives it (there is none here).
        Dim papers As New DataTable
        ' Width and height are stored as text. A4's 827 is the value expected to be saved as
        ' WidthPaper.
        papers.Columns.Add("PaperName") : papers.Columns.Add("Width") : papers.Columns.Add("Height")
        papers.Rows.Add("A4", "827", "1169")
        ' Binding the one-row table makes A4 the current paper, and the save reads its width.
        f.cboPaperSize.DataSource = papers
        f.cboPaperSize.DisplayMember = "PaperName"
        f.txtFontSize.Text = "11"
        f.txtPaidLeavesHeading.Text = "Paid Leaves"
        f.txtLoanAcctNo.Text = "Loan A/c No"
        f.chkShowSignature.Checked = True
        f.sprPayslip.ActiveSheet.Cells(1, 0).Text = "Acme Works"
        ' The save's messages must include the success notice.
        Assert.Contains("Payslip Setting Saved Successfully", Answering(Sub() f.butSave.PerformClick()))
        Assert.Equal(827.0, CDbl(Scalar("Select WidthPaper From PayslipSetting Where DeductorAssesseeNo=@p0", FormsOrg.AssesseeNo)))
        f.Close()
        ' When the screen is opened again from the menu, it must show the saved font size,
        ' headings, typed cell and signature tick.
        Main.mnuPayslipSettings.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmPaySlip
        Assert.Equal({"11", "Paid Leaves", "Loan A/c No", "Acme Works"}, {f.txtFontSize.Text, f.txtPaidLeavesHeading.Text, f.txtLoanAcctNo.Text, f.sprPayslip.ActiveSheet.Cells(1, 0).Text})
        Assert.True(f.chkShowSignature.Checked)
        f.Close()
    End Sub

    <Fact>
    Public Sub OldPfReturnIsFilledFromTheSalariesSavedWrittenToAFileAndDeleted()
        FormsOrg.Open()
        ' Employee 1 is made PF applicable with account 1234, which becomes the first field of the
        ' return.
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable,PFAccountNo) Values(1,@p0,1,'1234')", FormsOrg.AssesseeNo)
        Main.PFEReturnToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFeReturn
        ' The salary is inserted after the form opens, using the year from the form's own year
        ' box. PF 960 is 12% of wages 8000.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,1,@p1,'APR',8000,960,8000)", FormsOrg.AssesseeNo, Left(f.cboFinancialYear.Text, 4))
        f.cboMonth.Text = "APR"
        ' Filling from the salary reads the APR row. With the pension share at 541, the fund
        ' column gets 960 - 541 = 419.
        Answering(Sub() f.btnFillfrmSalary.PerformClick())
        ' Above the 6500 ceiling the pension share is fixed at 541 and the rest of the 12% goes to the fund.
        Assert.Equal({"1234", "Asha Rao", "541", "419"}, {f.sprPF_Sheet1.Cells(0, 0).Text, f.sprPF_Sheet1.Cells(0, 1).Text, f.sprPF_Sheet1.Cells(0, 6).Text, f.sprPF_Sheet1.Cells(0, 8).Text})
        Assert.Contains("Details Saved Sucessfully!", Answering(Sub() f.btnSave.PerformClick()))
        ' The save writes the member name into PFeReturn for APR.
        Assert.Equal("Asha Rao", Scalar("Select MemberName From PFeReturn Where DeductorAssesseeNo=@p0 And PFMonth='APR'", FormsOrg.AssesseeNo))
        Dim file = Path.Combine(Path.GetTempPath(), "pf-ereturn-test.txt")
        ' The second argument answers the file dialog by choosing the temp path, and "Yes" answers
        ' the question that follows.
        Assert.Contains("File Generated Succesfully", Answering(Sub() f.btnPrepareFile.PerformClick(), Sub(d) ChooseFile(d, file), "Yes"))
        ' The file must hold one line, with fields separated by #~#.
        Dim fields = IO.File.ReadAllLines(file).Single().Split({"#~#"}, StringSplitOptions.None)
        IO.File.Delete(file)
        Assert.Equal({"1234", "Asha Rao", "8000"}, fields.Take(3).ToArray())
        ' Delete must remove the saved rows and clear the grid.
        Answering(Sub() f.btnDelete.PerformClick())
        Assert.Equal(0, CInt(Scalar("Select Count(*) From PFeReturn Where DeductorAssesseeNo=@p0", FormsOrg.AssesseeNo)))
        Assert.Equal("", f.sprPF_Sheet1.Cells(0, 1).Text)
        f.btnClose.PerformClick()
        ' Close is expected to leave the form not visible.
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub BankTransferFileListsTheMonthsSalariesPaidIntoTheBank()
        FormsOrg.Open()
        Dim fy = BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text
        ' This is the organisation's own bank, the only entry expected in the bank list.
        Exec("Insert Into [DeductorBankDetails](AssesseeNo,BankName,AccountNo) Values(@p0,'AXIS BANK','910010012345678')", FormsOrg.AssesseeNo)
        ' Employee 1 is linked to assessee 7011, whose account below is marked for salary
        ' transfer. Employee 2 has no transfer account.
        Exec("Update [EmployeeInfo] Set AssesseeNo=7011 Where EmployeeId=1")
        Exec("Insert Into [DeductorBankDetails](AssesseeNo,BankName,AccountNo,IFSCCode,UseForSalaryTransfer) Values(7011,'Axis Bank','920020034567','UTIB0000001',1)")
        ' April's payable amounts are 15000.25 for employee 1 and 11000 for employee 2.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,SalaryPayable) Values(@p0,1,@p1,'APR',16000,15000.25),(@p0,2,@p1,'APR',12000,11000)", FormsOrg.AssesseeNo, Left(fy, 4))
        ' As the salary screen's e-transfer item hands the month on and opens the form.
        BrivoTra.TPFormMain.strMonth = "APR"
        BrivoTra.TPFormMain.strFinancialYear = fy
        ' The period is "Apr" plus the last two digits of the year start. For example, a year text
        ' starting 2025 gives Apr25.
        BrivoTra.TPFormMain.strSalPeriod = "Apr" & Right(Left(fy, 4), 2)
        Dim f = BrivoTra.My.MyProject.Forms.frmESalaryTransfer
        f.Show()
        Assert.Equal({"AXIS BANK | 910010012345678"}, f.cboBankList1.Items.Cast(Of String)().ToArray())
        ' Picking the bank brings up a dialog, and the test presses that dialog's accept button.
        Answering(Sub() f.cboBankList1.SelectedIndex = 0, Sub(d) DirectCast(d.AcceptButton, Button).PerformClick())
        ' The file path is the label text after its fixed prefix.
        Dim file = f.lblFileName.Text.Substring("Your Text file is created on - ".Length)
        Dim text = IO.File.ReadAllText(file)
        IO.File.Delete(file)
        Assert.Contains("920020034567", text)
        Assert.Contains("INR DR 15000.25", text) ' the debit keeps the paise of its credits
        Assert.DoesNotContain("11000", text) ' the other employee has no transfer account
        f.Close()
    End Sub

    ''' <summary>Two employees paid into their Canara Bank accounts (the second only when <paramref name="both"/>), and the
    ''' e-transfer screen opened for April as the salary screen opens it.</summary>
    Private Shared Function CanaraTransfer(both As Boolean) As BrivoTra.frmESalaryTransfer
        FormsOrg.Open()
        Dim fy = BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text
        Exec("Insert Into [DeductorBankDetails](AssesseeNo,BankName,AccountNo) Values(@p0,'CANARA BANK','120001234567')", FormsOrg.AssesseeNo)
        ' Employees 1 and 2 become assessees 7011 and 7012 (7010 + EmployeeId), matching the two
        ' Canara accounts inserted next.
        Exec("Update [EmployeeInfo] Set AssesseeNo=7010+EmployeeId Where EmployeeId In (1,2)")
        Exec("Insert Into [DeductorBankDetails](AssesseeNo,BankName,AccountNo,IFSCCode,UseForSalaryTransfer) Values(7011,'Canara Bank','130001','CNRB0000001',1),(7012,'Canara Bank','130002','CNRB0000001',1)")
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,SalaryPayable) Values(@p0,1,@p1,'APR',16000,15000)", FormsOrg.AssesseeNo, Left(fy, 4))
        If both Then PayRaviInApril()
        BrivoTra.TPFormMain.strMonth = "APR"
        BrivoTra.TPFormMain.strFinancialYear = fy
        BrivoTra.TPFormMain.strSalPeriod = "Apr" & Right(Left(fy, 4), 2)
        Dim f = BrivoTra.My.MyProject.Forms.frmESalaryTransfer
        f.Show()
        ' Picking the bank builds the transfer sheets for the month.
        Answering(Sub() f.cboBankList1.SelectedIndex = 0)
        Return f
    End Function

    Private Shared Sub PayRaviInApril()
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,SalaryPayable) Values(@p0,2,@p1,'APR',12000,11000)", FormsOrg.AssesseeNo, Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4))
    End Sub

    ''' <summary>Format 3 run again with more employees: the old grand-total row's span and the sheet's spare rows are gone,
    ''' and only the format 3 sheet is shown.</summary>
    <Fact>
    Public Sub BankTransferFormat3RunAgainListsEveryEmployeeInFull()
        Dim f = CanaraTransfer(True)
        ' The condition "= -1" matches no salary, so format 3 lists no employee and the grand
        ' total sits in row 0.
        f.cboOperator.Text = "="
        f.txtAmount.Text = "-1"
        f.optFormat3.Checked = True
        Assert.Equal("GRAND TOTAL", f.sprFile3_Sheet1.Cells(0, 0).Text)
        ' Choosing format 3 must hide the default sheet.
        Assert.False(f.sprFile.Visible)
        f.optFormat2.Checked = True
        f.cboOperator.Text = ">="
        ' The switch to format 2 and back re-runs format 3 with ">= -1", which matches both
        ' salaries. That gives 3 rows: two employees, then the total.
        f.optFormat3.Checked = True
        Assert.Equal(3, f.sprFile3_Sheet1.RowCount)
        ' Row 0 now holds an employee, and the span the earlier total row had must not remain on
        ' it.
        Assert.Equal(1, f.sprFile3_Sheet1.Cells(0, 0).ColumnSpan)
        Assert.Equal("GRAND TOTAL", f.sprFile3_Sheet1.Cells(2, 0).Text)
        f.Close()
    End Sub

    ''' <summary>The bank picked again after another employee is paid: the old grand-total span of format 2 stays off his row.</summary>
    <Fact>
    Public Sub BankTransferPickedAgainListsTheNewEmployeeInFull()
        Dim f = CanaraTransfer(False)
        ' With only employee 1 paid, the grand total is in row 1.
        Assert.Equal("GRAND TOTAL", f.sprFile2_Sheet1.Cells(1, 0).Text)
        PayRaviInApril()
        ' The index is cleared first, so setting 0 again is a real change and raises the selection
        ' event.
        f.cboBankList1.SelectedIndex = -1
        Answering(Sub() f.cboBankList1.SelectedIndex = 0)
        ' Ravi Shah is now listed before Asha Rao, and the total moves to row 2.
        Assert.Equal({"Ravi Shah", "Asha Rao", "GRAND TOTAL"}, {f.sprFile2_Sheet1.Cells(0, 1).Text, f.sprFile2_Sheet1.Cells(1, 1).Text, f.sprFile2_Sheet1.Cells(2, 0).Text})
        Assert.Equal(1, f.sprFile2_Sheet1.Cells(1, 0).ColumnSpan)
        f.Close()
    End Sub

    <Fact>
    Public Sub EsicChallanTotalsTheMonthsContributionsAndPreviewsThem()
        FormsOrg.Open()
        ' The employer code is expected to appear on the challan screen.
        Exec("Insert Into [Employer ESIC Registration Form](DeductorAssesseeNo,EmployerCode) Values(@p0,'31000123450000999')", FormsOrg.AssesseeNo)
        Dim fy = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' The employer's share comes from the organisation's ESIC rate: 3.25% of 15000 and 20000, rounded up, 488 and 650.
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.btnDeductorPFESICDetails.PerformClick()
        BrivoTra.My.MyProject.Forms.frmDeductorPFESICDetails.txtESICEmployerContributionRate.Text = "3.25"
        Answering(Sub() BrivoTra.My.MyProject.Forms.frmDeductorPFESICDetails.btnSave.PerformClick())
        ' The MAY row belongs to another month and must not count in APR's totals.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,ESIC) Values(@p0,1,@p1,'APR',15000,113),(@p0,2,@p1,'APR',20000,150),(@p0,1,@p1,'MAY',15000,113)", FormsOrg.AssesseeNo, fy)
        Main.ChallanToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmESICChallan
        Assert.Equal("31000123450000999", f.txtEmployerCode.Text)
        f.cboMonth.Text = "APR"
        ' Wages are 15000 + 20000 = 35000. The employee share is 113 + 150 = 263, and the employer
        ' share is 488 + 650 = 1138.
        Assert.Equal({"2", "35000", "263", "1138"}, {f.txtNoOfEmployees.Text, f.txtTotalWages.Text, f.txtEmployeeShare.Text, f.txtEmployerShare.Text})
        f.txtInterest.Text = "9"
        ' The total is 263 + 1138 + 9 interest = 1410.
        Assert.Equal("1410", f.txtTotal.Text)
        f.btnPreview.PerformClick()
        ' The preview's report must carry the same total and the month with the year start.
        Dim report = FormsOrg.Previewed()
        Assert.IsType(Of BrivoTra.ESICCHallanNew)(report)
        Assert.Equal("1410", FormsOrg.Text(report, "txtTotal"))
        Assert.Equal("APR " & fy, FormsOrg.Text(report, "txtMonth"))
        Answering(Sub() f.Close())
    End Sub

    ''' <summary>A left click on a cell of a grid, as the mouse gives it.</summary>
    Private Shared Sub ClickCell(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer)
        ' The members are looked up by name and may be public or not, so both kinds are searched.
        Const Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim rect = DirectCast(spread.GetType().GetMethod("CellRect", Flags).Invoke(spread, {row, col}), Drawing.Rectangle)
        ' OnMouseDown is protected on Control, so it is called by reflection. The point is 2
        ' pixels inside the cell's top-left corner, so it lands in that cell.
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(spread, {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 2, rect.Y + 2, 0)})
    End Sub

    <Fact>
    Public Sub TdsComputationGridTicksItsBasesAndOpensTheAdjustmentOfAnEmployee()
        Org.Ready()
        RunMenu("DefineTDSDetailsToolStripMenuItem1_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSComputation
        Dim sheet = f.sprEmployeeTDSSheet_Sheet1
        Assert.Equal({"Employee Name", "Estimated", "Y to D", "Adjust"}, {sheet.Columns(0).Label, sheet.Columns(2).Label, sheet.Columns(5).Label, sheet.Columns(11).Label})
        ' A click on column 2, Estimated, of row 0 is expected to tick it.
        Answering(Sub() ClickCell(f.sprEmployeeTDSSheet, 0, 2))
        Assert.True(CBool(sheet.Cells(0, 2).Value))
        ' A click on column 11, Adjust, must show the adjustment panel, whose grid has a Month
        ' column and 12 rows.
        Answering(Sub() ClickCell(f.sprEmployeeTDSSheet, 0, 11))
        Assert.True(f.grpTDSAdjustment.Visible)
        Assert.Equal("Month", f.sprTDSAdjustment_Sheet1.Columns(0).Label)
        Assert.Equal(12, f.sprTDSAdjustment_Sheet1.RowCount)
    End Sub

    <Fact>
    Public Sub Form16DeductionPickedFromItsListTakesItsSection()
        Org.Ready()
        RunMenu("Form16FY1112ToolStripMenuItem_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmForm16New
        Assert.Equal({"Description", "Section", "Deductible Amount"}, {f.SprInvestment_Sheet1.Columns(0).Label, f.SprInvestment_Sheet1.Columns(1).Label, f.SprInvestment_Sheet1.Columns(2).Label})
        ' A click on the first cell is expected to put exactly one combo box on the deductions
        ' grid.
        ClickCell(f.sprDeductions, 0, 0)
        Dim box = f.sprDeductions.Controls.OfType(Of ComboBox)().Single()
        box.SelectedIndex = box.FindStringExact("Mediclaim Insurance Premium")
        Const Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, which WinForms
        ' raises only for changes the user makes. Both protected handlers are called to act as a
        ' user who picks an item and closes the list.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Flags).Invoke(box, {EventArgs.Empty})
        GetType(ComboBox).GetMethod("OnDropDownClosed", Flags).Invoke(box, {EventArgs.Empty})
        ' The picked deduction must bring its section, 80D, into column 1.
        Assert.Equal("80D", f.sprDeductions_Sheet1.Cells(0, 1).Text)
        f.Close()
    End Sub
End Class
