Imports FarPoint.Win.Spread

''' <summary>Monthly Payment Details: a month's salary prepared from the typed attendance and saved, and its payslips.</summary>
<Collection("Program")>
Public Class MonthlyPaymentTests
    ''' <summary>
    ''' The main form is taken from the application's default forms when the test instance is built.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>An organisation set up as a user sets it up (salary structure, PF / ESIC registration, both employees in
    ''' PF, pay w.e.f. APR on Pay Structure), then the screen opened at APR as its menu item opens it once the demo's free
    ''' registration is done.</summary>
    Friend Function OpenAtApril() As BrivoTra.frmDeductorWiseEmployeepaymentStructure
        ' The steps follow a user's order: the organisation and its heads, then PF and ESIC, then
        ' pay. The payment screen reads all of them.
        FormsOrg.Open()
        FormsOrg.AddHraHead()
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.btnDeductorPFESICDetails.PerformClick()
        Dim pf = BrivoTra.My.MyProject.Forms.frmDeductorPFESICDetails
        pf.mskPFRegistrationDate.Text = "01/04/2020"
        pf.mskESICRegDate.Text = "01/04/2020"
        ' 0.75 is the employee's ESIC rate in percent, and the 126 expected in the salary test is
        ' 0.75% of 16800.
        pf.txtESICEmployeeContributionRate.Text = "0.75"
        Answering(Sub() pf.btnSave.PerformClick())
        ' Both employees are in PF with FixPFTo15000 set, so their PF is taken on at most 15000.
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable,PFAccountNo,FixPFTo15000) Values(1,@p0,1,'101',1),(2,@p0,1,'102',1)", FormsOrg.AssesseeNo)
        ' Only employee 2 is under ESIC, so employee 1's ESIC stays 0.
        Exec("Insert Into [Employee ESIC Details](EmployeeID,DeductorAssesseeNo,ESICApplicable,ESICID) Values(2,@p0,1,'3102')", FormsOrg.AssesseeNo)
        Answering(Sub() Main.ToolStripMenuItem8.PerformClick())
        Dim pay = BrivoTra.My.MyProject.Forms.frmEmployeepayStructure
        ' Each entry is a row, a column and a text, for employee rows 0 and 1 in columns 6 and 7.
        For Each cell In {New Object() {0, 6, "20000"}, New Object() {0, 7, "8000"}, New Object() {1, 6, "12000"}, New Object() {1, 7, "4800"}}
            pay.sprPaymentStructure_Sheet1.Cells(cell(0), cell(1)).Text = cell(2) ' Basic Pay*, HRA
            ' The Change handler is raised by hand after each cell is set, so the screen takes up
            ' the value as an edit.
            Org.Raise(pay, "sprPaymentStructure_Change", New ChangeEventArgs(cell(0), cell(1)))
        Next
        Answering(Sub() pay.cmdSave.PerformClick())
        pay.Close()
        Return FormsOrg.PaymentScreen("APR")
    End Function

    <Fact>
    Public Sub SalaryPreparedFromTypedAttendanceIsSavedWithPFAndESIC()
        Dim f = OpenAtApril()
        f.sprAttaindenceReg_Sheet1.Cells(0, 5).Text = "28" ' present days, typed
        ' Raising EditChange makes the screen take up the typed days.
        Org.Raise(f, "sprAttaindenceReg_EditChange", New EditorNotifyEventArgs(0, 5))
        ' F5 on the form prepares the month's payments, and Org.Raise returns the messages they
        ' show.
        Dim said = Org.Raise(f, "frmDeductorWiseEmployeepaymentStructure_KeyDown", New KeyEventArgs(Keys.F5))
        Assert.Contains("Payment Details prepared for 2 Employee(s) for APR of F.Y." & f.cboFinancialYear.Text & ".", said)
        Dim saved = From id In {1, 2}
                    Select String.Join("|", From c In {"GrossSalary", "PF", "ESIC", "NetSalary"}
                                            Select CStr(Scalar("Select " & c & " From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=@p1 And SalMonth='APR'", FormsOrg.AssesseeNo, id)))
        ' For employee 1, 28/30 of 20000+8000 gives the expected 26133.34. PF is 1800, 12% of
        ' 15000, so net is 24333.34. Employee 2 has no typed days and gets the full 16800, with PF
        ' 1440 (12% of 12000), ESIC 126 and net 15234.
        Assert.Equal({"26133.34|1800|0|24333.34", "16800|1440|126|15234"}, saved) ' 28 of 30 days; PF on 15000 at most
        ' The typed days are also saved in the attendance register.
        Assert.Equal(28.0, CDbl(Scalar("Select PresentDays From [Employee Attaindence Register] Where DeductorAssesseeNo=@p0 And EmployeeId=1 And MonthName='APR'", FormsOrg.AssesseeNo)))
        ' Close runs inside Answering, so any box it shows is answered instead of blocking the
        ' test.
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub ExportWritesEachEmployeesPayslip()
        Dim f = OpenAtApril()
        ' A fixed folder under the temp path, deleted at the end together with its files.
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "payslips-test")).FullName
        f.sprpaymentSummary.Focus()
        Dim said = Answering(Sub() f.mnuExportPayslips.PerformClick(),
                             Sub(d)
                                 ' The folder dialog, answered with the folder.
                                 Dim dialog = d.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d)
                                 ' The box shown holds the FolderBrowserDialog in its non-public
                                 ' owner field. Its path is set and the box closed with OK, so the
                                 ' export writes into that folder.
                                 DirectCast(dialog, FolderBrowserDialog).SelectedPath = folder
                                 d.DialogResult = DialogResult.OK
                             End Sub)
        Assert.Contains("Salary Slips for all Employees has been successfully exported on path " & folder, said)
        ' The file name joins the employee's full name, the month and " Payslip", with no space
        ' before the month.
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "Ravi ShahAPR Payslip.pdf")))
        IO.Directory.Delete(folder, True)
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub DeletingAMonthWhileOnlyRegisteredEmployeesAreShownKeepsTheOthers()
        Dim f = OpenAtApril()
        ' ERUA marks employee 1 as registered and employee 2 as not.
        Exec("Update [EmployeeInfo] Set ERUA='1' Where DeductorId=@p0 And EmployeeId=1; Update [EmployeeInfo] Set ERUA='0' Where DeductorId=@p0 And EmployeeId=2", FormsOrg.DeductorId)
        ' The month is prepared for both employees before the view changes.
        Org.Raise(f, "frmDeductorWiseEmployeepaymentStructure_KeyDown", New KeyEventArgs(Keys.F5))
        Dim index = BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        ' The view is shared state of the organisation screen, so it is kept here and restored in
        ' Finally.
        Dim shown = index.varRUSDA
        index.varRUSDA = BrivoTra.frmOrganisationIndex.RUSDA.Show_R
        Try
            ' The private click handler is invoked directly, with the delete button as sender.
            Dim delete = f.GetType().GetMethod("btnDelete_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Assert.Contains(Answering(Sub() delete.Invoke(f, {f.btnDelete, EventArgs.Empty}), answer:="Yes"), Function(m) m.StartsWith("This will delete the Attendance & Payment details of all Employees for APR"))
        Finally
            index.varRUSDA = shown
        End Try
        ' After the delete, the count is 0 for the registered employee and 1 for the other.
        Dim left = From id In {1, 2} Select CInt(Scalar("Select Count(*) From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=@p1 And SalMonth='APR'", FormsOrg.AssesseeNo, id))
        Assert.Equal({0, 1}, left) ' the unregistered employee is not in the view, so his month stays
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub ASalaryChangedInALaterMonthWithFBPCarriedForwardIsSavedOnItsRow()
        ' The first APR visit sets up the structure and pay, and the screen is closed again at
        ' once.
        Answering(Sub() OpenAtApril().Close())
        Exec("Update [Deductor Salary Structure] Set FBPCarryForward=1 Where AssesseeNo=@p0 And SalaryDetails='HRA'", FormsOrg.AssesseeNo)
        Dim f = FormsOrg.PaymentScreen("MAY")
        Org.Raise(f, "frmDeductorWiseEmployeepaymentStructure_KeyDown", New KeyEventArgs(Keys.F5))
        ' The net salary column's index is held in a field of the screen and read by reflection.
        Dim net = CInt(f.GetType().GetField("intNetsalaryColumn", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f))
        f.sprpaymentSummary_Sheet1.Cells(0, net).Text = "20000" ' the net salary changed on the salary sheet, and the row saved again
        ' ModifyDetails saves the given summary row, here row 0.
        Dim modify = f.GetType().GetMethod("ModifyDetails", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Answering(Sub() modify.Invoke(f, {0}))
        ' A minimum and maximum that both equal 20000 show that no row keeps the earlier net pay.
        Dim saved = From c In {"Count(*)", "Min(NetSalary)", "Max(NetSalary)"} Select CDbl(Scalar("Select " & c & " From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=1 And SalMonth='MAY'", FormsOrg.AssesseeNo))
        Assert.Equal({1.0, 20000.0, 20000.0}, saved) ' one row for MAY, holding the change
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub TheArrearsOfAnEmployeeWithNoneShowNoRows()
        Dim f = OpenAtApril()
        ' The arrears column's index is also a field of the screen. A button click in that column
        ' fills the arrears sheet for the employee.
        Dim arrears = CInt(f.GetType().GetField("intAttArearsColumn", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f))
        Answering(Sub() Org.Raise(f, "sprAttaindenceReg_ButtonClicked", New EditorNotifyEventArgs(0, arrears)))
        ' The employee has no arrears, so the sheet has no rows at all.
        Assert.Equal(0, f.sprArrears_Sheet1.RowCount)
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub TheAttendanceOfAnEmployeeOfABranchWithAnApostropheIsSaved()
        Answering(Sub() OpenAtApril().Close())
        ' The doubled quote writes a single apostrophe into the branch name.
        Exec("Insert Into [Employee Branch Info](DeductorAssesseeNo,BranchName,State) Values(@p0,'St. Mary''s Road','MAHARASHTRA')", FormsOrg.AssesseeNo)
        Exec("Update [EmployeeInfo] Set Branch='St. Mary''s Road' Where DeductorId=@p0 And EmployeeId=1", FormsOrg.DeductorId)
        Dim index = BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        ' The office type is shared state of the organisation screen, so it is kept here and
        ' restored in Finally.
        Dim office = index.cboOfficeType.SelectedIndex
        Answering(Sub() index.cboOfficeType.SelectedIndex = 0) ' an office whose branches are listed
        Try
            Dim f = FormsOrg.PaymentScreen("APR")
            f.sprAttaindenceReg_Sheet1.Cells(0, 5).Text = "28" ' present days, typed
            Org.Raise(f, "sprAttaindenceReg_EditChange", New EditorNotifyEventArgs(0, 5))
            Answering(Sub() f.butSaveAttendanceDetails.PerformClick())
            ' The saved days show that the apostrophe in the branch name did not stop the save.
            Assert.Equal(28.0, CDbl(Scalar("Select PresentDays From [Employee Attaindence Register] Where DeductorAssesseeNo=@p0 And EmployeeId=1 And MonthName='APR'", FormsOrg.AssesseeNo)))
            Answering(Sub() f.Close())
        Finally
            Answering(Sub() index.cboOfficeType.SelectedIndex = office)
        End Try
    End Sub

    ''' <summary>A private function of the payment screen, run on a screen that is not shown.</summary>
    Private Shared Function Compute(name As String, ParamArray args As Object()) As Object
        ' The form is built inside Answering because its masked boxes show a message while they
        ' are set up.
        Dim f As BrivoTra.frmDeductorWiseEmployeepaymentStructure = Nothing
        Answering(Sub() f = New BrivoTra.frmDeductorWiseEmployeepaymentStructure()) ' its masked boxes say so as they are set up
        Dim m = f.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim result As Object = Nothing
        ' The method runs on a pool thread, so one that never returns fails the test after 20
        ' seconds instead of hanging it.
        Dim run = Threading.Tasks.Task.Run(Sub() result = m.Invoke(f, args))
        Dim done = run.Wait(20000)
        ' The form is disposed only after the run has finished, since a running method still uses
        ' it.
        If done Then Answering(Sub() f.Dispose())
        Assert.True(done, name & " is still working")
        Return result
    End Function

    <Fact>
    Public Sub TheLastSlabPaysAtItsLowerBoundWhenItsConditionHolds()
        Dim slab As New DataTable()
        For Each c In {"AllFrom", "AllTo", "AllPayable", "OtherCompareValue"}
            slab.Columns.Add(c, GetType(Double))
        Next
        For Each c In {"AlternateCodnBoleanOperator", "AlternateFormula", "AlternateCompareOperator"}
            slab.Columns.Add(c, GetType(String))
        Next
        ' The first slab pays 100 from 0 to 9999, with no condition.
        slab.Rows.Add(0, 9999, 100, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value)
        slab.Rows.Add(10000, DBNull.Value, 500, 1000, "AND", "1500", ">=") ' 10000 and up, when 1500 >= 1000
        ' At 10000 the value sits on the last slab's lower bound and 1500 >= 1000 holds, so 500 is
        ' paid, not the first slab's 100.
        Assert.Equal(500.0, CDbl(Compute("ComupteAllowanceFromSlab", 10000.0, slab.Select(), 2, 0, False, "", "", 0.0)))
    End Sub

    <Fact>
    Public Sub AFormulaWithABracketIsWorkedOutForThePreviousMonth()
        ' The extra spaces are ignored and the bracket is worked first: 1 + (2 + 3) + 4 = 10.
        Assert.Equal(10.0, CDbl(Compute("ComputeAllowanceSlabOfPreviousMonth", "1   +   (   2   +   3   )   +   4", 0, "", "", 0.0, 0)))
    End Sub

    <Fact>
    Public Sub ThePayslipsClassCaptionTakesTheNameTheOrganisationGivesIt()
        FormsOrg.Open()
        Exec("Insert Into [CustomizeEarningsandDeductions](DeductorAssesseeNo,EarningsandDeductions,AlternativeName) Values(@p0,'Class','Grade')", FormsOrg.AssesseeNo)
        Dim index = BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        ' The alternative names are read again from storage, so the organisation screen's data set
        ' holds the new Grade name.
        index.dsAlternativeName.Clear()
        index.adAlternativeName.Fill(index.dsAlternativeName, "AlternativeName")
        Dim report As New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Dim f = FormsOrg.PaymentScreen("APR")
        ' The method is private, so it is invoked by reflection.
        f.GetType().GetMethod("CustomizePayslipLabels", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {report})
        Answering(Sub() f.Close())
        ' Looks up a text object of the report by name and gives its caption.
        Dim caption = Function(name As String) DirectCast(report.ReportDefinition.ReportObjects(name), CrystalDecisions.CrystalReports.Engine.TextObject).Text
        Assert.Equal({"Grade", Nothing}, {caption("txtClass"), caption("txtLocation")}) ' the location keeps the report's own caption
    End Sub

    ''' <summary>The screen at APR, with the payslip layout saved from the payslip settings (the layout the customised
    ''' payslips are built from), and those settings left open.</summary>
    Private Function OpenWithPayslipLayout() As BrivoTra.frmDeductorWiseEmployeepaymentStructure
        Dim f = OpenAtApril()
        Main.mnuPayslipSettings.PerformClick()
        Dim ps = BrivoTra.My.MyProject.Forms.frmPaySlip
        ' The paper size combo gets a one-row table with the name, width and height columns it
        ' reads, so the save has a paper to store.
        Dim papers As New DataTable
        papers.Columns.Add("PaperName") : papers.Columns.Add("Width") : papers.Columns.Add("Height")
        papers.Rows.Add("A4", "827", "1169")
        ps.cboPaperSize.DataSource = papers
        ps.cboPaperSize.DisplayMember = "PaperName"
        ps.txtFontSize.Text = "10"
        Answering(Sub() ps.butSave.PerformClick())
        ' Focus goes back to the summary grid, which the payslip menu items work from.
        f.sprpaymentSummary.Focus()
        Return f
    End Function

    <Fact>
    Public Sub CustomisedPayslipsShowTheLoansBelowTheNetPayWhenTheLeavesAreHidden()
        Dim f = OpenWithPayslipLayout()
        Dim ps = BrivoTra.My.MyProject.Forms.frmPaySlip
        ' With loans shown and paid leaves hidden, the loan rows follow the net pay.
        ps.chkShowLoanDetails.Checked = True
        ps.chkShowPaidLeaveDetails.Checked = False
        ps.txtLoanHead.Text = "Loans"
        Answering(Sub() f.CustomizePayslipsForAllEmployeesToolStripMenuItem.PerformClick())
        Dim sheet = ps.sprPayslip.ActiveSheet
        ' Asha's slip: totals on row 21, net pay 26200 on row 22, and the loan rows inserted from row 25.
        Assert.Equal({"26200", "1", "Loans"}, {sheet.Cells(22, 5).Text, CStr(sheet.Cells(22, 0).ColumnSpan), sheet.Cells(25, 0).Text})
        Answering(Sub() f.Close())
    End Sub

    ''' <summary>What the customised payslips of all employees log, with "Total Overtime Hrs" in the layout that the
    ''' given grid of the payslip settings holds, when Asha's attendance is saved for APR and Ravi's is not yet.</summary>
    Private Function LoggedWhenALaterSlipHasNoAttendance(layout As Func(Of BrivoTra.frmPaySlip, FarPoint.Win.Spread.FpSpread)) As String
        Dim f = OpenWithPayslipLayout()
        Dim ps = BrivoTra.My.MyProject.Forms.frmPaySlip
        ' Row 11 of the chosen layout grid gets the overtime caption in column 0 and its field in
        ' column 1.
        layout(ps).ActiveSheet.Cells(11, 0).Text = "Total Overtime Hrs"
        layout(ps).ActiveSheet.Cells(11, 1).Text = "Total Overtime Hrs"
        Answering(Sub() ps.butSave.PerformClick())
        ' Only employee 1 gets an attendance row, so the second slip finds none to look up.
        Exec("Insert Into [Employee Attaindence Register] (DeductorId,DeductorAssesseeNo,EmployeeId,AY,MonthName,OvertimrHrs) Values (@p0,@p1,1,@p2,'APR','2')", FormsOrg.DeductorId, FormsOrg.AssesseeNo, Left(f.cboFinancialYear.Text, 4))
        Dim log = Path.Combine(Application.StartupPath, "ErrorLog.txt")
        ' The log's length before the run, so that only what this run adds is returned.
        Dim before = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        Answering(Sub() f.CustomizePayslipsForAllEmployeesToolStripMenuItem.PerformClick())
        Answering(Sub() f.Close())
        ' Returns the text added to the log since then, or an empty string when no log file
        ' exists.
        Return If(File.Exists(log), File.ReadAllText(log).Substring(before), "")
    End Function

    <Fact>
    Public Sub CustomisedPayslipsLogALookupThatFailsOnALaterSlip()
        Assert.Contains("GenerateCustomizePayslipAll", LoggedWhenALaterSlipHasNoAttendance(Function(ps) ps.sprPayslip))
    End Sub

    <Fact>
    Public Sub TheOtherCustomisedPayslipLayoutLogsALookupThatFailsOnALaterSlip()
        ' A shared flag picks the other layout, and Finally resets it so other tests use the
        ' standard one.
        BrivoTra.TPFormMain.blnCustomizePayslipVeltetra = True ' the organisation's own payslip layout
        Try
            Assert.Contains("GenerateCustomizePayslipAllVeltetra", LoggedWhenALaterSlipHasNoAttendance(Function(ps) ps.sprPayslipOther))
        Finally
            BrivoTra.TPFormMain.blnCustomizePayslipVeltetra = False
        End Try
    End Sub

    <Fact>
    Public Sub CustomisedPayslipsForJanuaryShowNothingPaidOnALoanWithNothingDueThatMonth()
        Dim f = OpenWithPayslipLayout()
        Dim ps = BrivoTra.My.MyProject.Forms.frmPaySlip
        ps.chkShowLoanDetails.Checked = True
        ps.chkShowPaidLeaveDetails.Checked = False
        Dim years = BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,LoanInstallment) Values(@p0,1,@p1,'MAY',1000)", FormsOrg.AssesseeNo, Left(years, 4))
        Exec("Insert Into [Employee Loan Basic Details](EmployeeId,DeductorAssesseeNo,LoanName,LoanDate,LoanAmount) Values(1,@p0,'Car','02/04/2025',24000),(1,@p0,'Bike','01/04/2025',12000)", FormsOrg.AssesseeNo)
        ' The Bike loan's one installment fell due in MAY, the Car loan's falls due in JAN.
        Exec("Insert Into [Employee Loan Intstallment details](DeductorAssesseeNo,EmployeeID,LoanID,LDate,InstallmentDues,PrincipleSum,RowID) Values(@p0,1,'Bike','01/04/2025',@p1,1000,1),(@p0,1,'Car','02/04/2025',@p2,2000,2)", FormsOrg.AssesseeNo, "MAY-" & Left(years, 4), "JAN-" & Mid(years, 6, 4))
        ' Setting the month text moves the screen to JAN.
        Answering(Sub() f.cboMonth.Text = "JAN")
        f.sprpaymentSummary.Focus()
        Answering(Sub() f.CustomizePayslipsForAllEmployeesToolStripMenuItem.PerformClick())
        Dim sheet = ps.sprPayslip.ActiveSheet
        Dim loans = From r In Enumerable.Range(0, sheet.RowCount) Where sheet.Cells(r, 1).Text = "Car" Or sheet.Cells(r, 1).Text = "Bike"
                    Select String.Join("|", sheet.Cells(r, 1).Text, sheet.Cells(r, 4).Text, sheet.Cells(r, 5).Text)
        ' Car shows its 2000 due in JAN and a balance of 24000 - 2000 = 22000. Bike shows 0 paid
        ' that month and 12000.
        Assert.Equal({"Car|2000.00|22000.00", "Bike|0.00|12000.00"}, loans)
        Answering(Sub() f.Close())
    End Sub

    ''' <summary>Paid principal and balance merges of the Balance caption row and of the loans below it, on the customised
    ''' payslip that the given menu item builds for Asha, with her loans listed in the given order, each with its amount
    ''' and the principal due in APR.</summary>
    Private Function LoanSpans(item As Func(Of BrivoTra.frmDeductorWiseEmployeepaymentStructure, ToolStripMenuItem), ParamArray loans As Integer()()) As IEnumerable(Of String)
        Dim f = OpenWithPayslipLayout()
        Dim ps = BrivoTra.My.MyProject.Forms.frmPaySlip
        ps.chkShowLoanDetails.Checked = True
        ps.chkShowPaidLeaveDetails.Checked = False
        ps.txtLoanBal.Text = "Balance"
        Dim years = BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,LoanInstallment) Values(@p0,1,@p1,'APR',2000)", FormsOrg.AssesseeNo, Left(years, 4))
        For n = 0 To loans.Length - 1
            ' Each loan gets a later day than the one before, with a leading 0, so up to nine
            ' loans give valid dates.
            Dim loanDate = "0" & (n + 1) & "/04/2025"
            Exec("Insert Into [Employee Loan Basic Details](EmployeeId,DeductorAssesseeNo,LoanName,LoanDate,LoanAmount) Values(1,@p0,@p1,@p2,@p3)", FormsOrg.AssesseeNo, "Loan " & n, loanDate, loans(n)(0))
            Exec("Insert Into [Employee Loan Intstallment details](DeductorAssesseeNo,EmployeeID,LoanID,LDate,InstallmentDues,PrincipleSum,RowID) Values(@p0,1,@p1,@p2,@p3,@p4,1)", FormsOrg.AssesseeNo, "Loan " & n, loanDate, "APR-" & Left(years, 4), loans(n)(1))
        Next
        f.sprpaymentSummary_Sheet1.SetActiveCell(0, 0) ' Asha's row, picked as a user picks it
        ' Row 0 is added to the sheet's selection through its private AddSelection, so the
        ' selected-employee item finds it.
        f.sprpaymentSummary_Sheet1.GetType().GetMethod("AddSelection", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.sprpaymentSummary_Sheet1, New Object() {0, -1, 1, -1})
        Answering(Sub() item(f).PerformClick())
        Dim sheet = ps.sprPayslip.ActiveSheet
        ' The first loan's row is found by its name, and the caption row lies just above it.
        Dim first = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 1).Text = "Loan 0")
        ' Each entry reads rowspan|paid|rowspan|balance from columns 4 and 5, for the caption row
        ' and then each loan row.
        Dim spans = (From r In Enumerable.Range(first - 1, loans.Length + 1) Select String.Join("|", sheet.Cells(r, 4).RowSpan, sheet.Cells(r, 4).Text, sheet.Cells(r, 5).RowSpan, sheet.Cells(r, 5).Text)).ToList()
        Answering(Sub() f.Close())
        ' ToList ran before the close, so the spans were read while the sheet still held the slip.
        Return spans
    End Function

    ' Two loans of 12000 with 1000 due: paid and balance each merged over the two loan rows, below the caption row.
    <Fact>
    Public Sub CustomisedPayslipsMergeTheBalancesOfLoansWithEqualRepaymentsBelowTheirCaption()
        ' Each balance is 12000 - 1000 = 11000, and the span of 2 on the first loan row covers
        ' both loan rows.
        Assert.Equal({"1||1|Balance", "2|1000.00|2|11000.00", "1|1000.00|1|11000.00"}, LoanSpans(Function(f) f.CustomizePayslipsForAllEmployeesToolStripMenuItem, {12000, 1000}, {12000, 1000}))
    End Sub

    <Fact>
    Public Sub TheSelectedEmployeesCustomisedPayslipMergesTheBalancesOfLoansWithEqualRepaymentsBelowTheirCaption()
        Assert.Equal({"1||1|Balance", "2|1000.00|2|11000.00", "1|1000.00|1|11000.00"}, LoanSpans(Function(f) f.CustomizePayslipforSelectedToolStripMenuItem, {12000, 1000}, {12000, 1000}))
    End Sub

    ' Paid is merged, while each loan keeps its own balance in sight.
    <Fact>
    Public Sub CustomisedPayslipsShowTheBalanceOfEachLoanWithAnEqualRepaymentButAnotherAmount()
        ' The paid 1000 spans both rows, while the balances 24000 - 1000 = 23000 and 11000 differ
        ' and stay apart.
        Assert.Equal({"1||1|Balance", "2|1000.00|1|23000.00", "1|1000.00|1|11000.00"}, LoanSpans(Function(f) f.CustomizePayslipsForAllEmployeesToolStripMenuItem, {24000, 1000}, {12000, 1000}))
    End Sub

    <Fact>
    Public Sub TheSelectedEmployeesCustomisedPayslipShowsTheBalanceOfEachLoanWithAnEqualRepaymentButAnotherAmount()
        Assert.Equal({"1||1|Balance", "2|1000.00|1|23000.00", "1|1000.00|1|11000.00"}, LoanSpans(Function(f) f.CustomizePayslipforSelectedToolStripMenuItem, {24000, 1000}, {12000, 1000}))
    End Sub

    ' The first and last loans repay the same, the one between them another amount: nothing is merged.
    <Fact>
    Public Sub CustomisedPayslipsShowThePaidPrincipalOfEachLoanAfterOneThatRepaysAnotherAmount()
        ' The middle loan's balance is 12000 - 500 = 11500. It breaks the run of equal repayments,
        ' so every span is 1.
        Assert.Equal({"1||1|Balance", "1|1000.00|1|11000.00", "1|500.00|1|11500.00", "1|1000.00|1|11000.00"}, LoanSpans(Function(f) f.CustomizePayslipsForAllEmployeesToolStripMenuItem, {12000, 1000}, {12000, 500}, {12000, 1000}))
    End Sub

    <Fact>
    Public Sub TheSelectedEmployeesCustomisedPayslipShowsThePaidPrincipalOfEachLoanAfterOneThatRepaysAnotherAmount()
        Assert.Equal({"1||1|Balance", "1|1000.00|1|11000.00", "1|500.00|1|11500.00", "1|1000.00|1|11000.00"}, LoanSpans(Function(f) f.CustomizePayslipforSelectedToolStripMenuItem, {12000, 1000}, {12000, 500}, {12000, 1000}))
    End Sub

    <Fact>
    Public Sub PresentDaysOnSlabOnesLowerBoundEarnSlabOnesAllowance()
        FormsOrg.Open()
        Dim f = FormsOrg.PaymentScreen("APR")
        ' Employee 1 gets per-day rates of 30 for slab one and 20 for slab two, for APR (MonthNo
        ' 0).
        Exec("Insert Into [Attendance Allowance Slab](DeductorID,EmployeeID,FY,MonthNo,Slab1PerDayAllowance,Slab2PerDayAllowance) Values(@p0,1,@p1,0,30,20)", FormsOrg.DeductorId, f.cboFinancialYear.Text)
        Dim args As Object() = {"1", 24.25, 0.0, 0.0} ' 24.25 present days in APR
        ' Invoke copies ByRef parameters back into the args array, so the rate is read from
        ' args(2) afterwards.
        f.GetType().GetMethod("GetAttendanceAllowanceSlabRate", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, args)
        Assert.Equal(30.0, CDbl(args(2)))
        Answering(Sub() f.Close())
    End Sub
End Class
