Imports BrivoTra

''' <summary>The MIS reports, Form 16 and the salary challans of the test organisation (see Org).</summary>
<Collection("Program")>
Public Class ReportsAndChallanTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Org.Ready runs before every test here.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    Private Shared Sub Salary(employeeId As Integer, month As String, monthId As Integer, gross As Double, pf As Double, tds As Double)
        ' The existing row for the employee and month is removed first, so calling this again
        ' replaces the figures instead of adding a second row.
        Exec("Delete From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=@p1 And FY=@p2 And SalMonth=@p3", AssesseeNo, employeeId, FY(), month)
        ' Wages and gross both take @p5, the cess is 4% of TDS, and the payable is worked out in
        ' SQL. For gross 40000, PF 0 and TDS 3000, that gives cess 120 and payable 37000.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,MonthID,Wages,PF,VPF,GrossSalary,TDS,Surcharge,EduCess,SalaryPayable) Values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,0,@p5,@p7,0,@p8,@p5-@p6-@p7)",
             AssesseeNo, employeeId, FY(), month, monthId, gross, pf, tds, tds * 0.04)
    End Sub

    ''' <summary>The MIS report screen as its menu opens it, with the months of the year from April.</summary>
    Private Shared Function Mis() As frmMISReportNew
        ' The year range is inserted only when none exists for the organisation, so repeated calls
        ' never add a second range. It makes the month list start from April.
        If CInt(Scalar("Select Count(*) From [Deductor FY Range Info] Where DeductorAssesseeNo=@p0", AssesseeNo)) = 0 Then
            Exec("Insert Into [Deductor FY Range Info](DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf) Values(@p0,@p1,'APR','01','Month End','1')", AssesseeNo, FY())
        End If
        RunMenu("MISReportsNewToolStripMenuItem6_Click")
        Return Global.BrivoTra.My.MyProject.Forms.frmMISReportNew
    End Function

    Private Shared Function Cells(f As frmMISReportNew, row As Integer) As String
        ' Every column of the row is joined with "|", empty cells giving empty fields, so a whole
        ' report row is compared as one string.
        Return String.Join("|", Enumerable.Range(0, f.sprReport_Sheet1.ColumnCount).Select(Function(c) f.sprReport_Sheet1.Cells(row, c).Text))
    End Function

    <Fact>
    Public Sub PfSummaryListsTheMonthsContributions()
        Salary(601, "APR", 1, 20000, 1800, 0)
        Dim f = Mis()
        f.PFSummaryReportToolStripMenuItem1.PerformClick()
        f.cboMonth.SelectedIndex = f.cboMonth.Items.IndexOf("APR")
        ' PF wages, employee PF, VPF, pension (8.33% of 15000), employer PF, total
        Assert.Equal("1|Emp1 Rao||20000|1800|0|1250|550|3600", Cells(f, 0))
    End Sub

    <Fact>
    Public Sub EmployeePfReportListsTheChosenEmployeesMonths()
        Salary(602, "APR", 1, 10000, 1200, 0)
        Salary(602, "MAY", 2, 10000, 1200, 0)
        Dim f = Mis()
        f.EmployeePFReportToolStripMenuItem.PerformClick()
        ' The combo lists names with two spaces between first and last name, so the exact find
        ' needs that spacing.
        f.cboEmp_Ded_Purchaser.SelectedIndex = f.cboEmp_Ded_Purchaser.FindStringExact("Emp2  Rao")
        ' The last column runs on across months: 2400 in April and 2400 + 2400 = 4800 after May.
        Assert.Equal("APR|10000|1200|0|1200|2400|2400", Cells(f, 0))
        Assert.Equal("MAY|10000|1200|0|1200|2400|4800", Cells(f, 1))
        Assert.StartsWith("PF Report of Emp2", f.lblHeading.Text)
    End Sub

    <Fact>
    Public Sub PaymentSummaryTotalsTheMonthsHeads()
        Salary(603, "JUN", 3, 30000, 0, 2000)
        Salary(604, "JUN", 3, 20000, 0, 0)
        Dim f = Mis()
        f.SummaryToolStripMenuItem.PerformClick()
        f.cboMonth.SelectedIndex = f.cboMonth.Items.IndexOf("JUN")
        ' Each row becomes "label=value", so the checks below hold whatever order the summary rows
        ' come in.
        Dim lines = Enumerable.Range(0, f.sprReport_Sheet1.RowCount).Select(Function(r) f.sprReport_Sheet1.Cells(r, 0).Text & "=" & f.sprReport_Sheet1.Cells(r, 1).Text).ToList()
        Assert.Contains("No. of Employees=2", lines)
        ' The gross is 30000 + 20000 = 50000. TDS is 2000 because only employee 603 had tax
        ' deducted.
        Assert.Contains("Gross Salary=50000", lines)
        Assert.Contains("TDS=2000", lines)
        Assert.StartsWith("Monthly Payment Summary for JUN", f.lblHeading.Text)
    End Sub

    <Fact>
    Public Sub EmployeeWiseTdsReportTotalsTheYearsTax()
        Salary(605, "JUL", 4, 40000, 0, 3000)
        Salary(605, "AUG", 5, 40000, 0, 3000)
        Dim f = Mis()
        f.EmployeeWiseTDSReportToolStripMenuItem.PerformClick()
        Dim rows = Enumerable.Range(0, f.sprReport_Sheet1.RowCount).Select(Function(r) Cells(f, r)).ToList()
        ' Two months of 40000 and 3000 give 80000 gross and 6000 tax. The cess is 4% of 6000 =
        ' 240, from the Salary helper, and the total is 6240.
        Assert.Contains("5|Emp5 Rao|80000|6000|0|240|6240", rows)
        Assert.Contains(rows, Function(r) r.StartsWith("Total|"))
    End Sub

    ''' <summary>The attendance report of Emp9 for April, from the given punches (day of April, status, hour).</summary>
    Private Shared Function AttendanceReport(ParamArray punches() As Object) As List(Of String)
        ' Employee 609's attendance is deleted before and again in Finally, so one call's punches
        ' never reach another test.
        Exec("Delete From [Daily Attendance] Where EmployeeID=609")
        Try
            ' The arguments come in threes, as day of April, status and hour, so the loop steps by
            ' 3.
            For i = 0 To punches.Length - 1 Step 3
                Dim day = New Date(CInt(FY()), 4, CInt(punches(i)))
                Exec("Insert Into [Daily Attendance](DeductorAssesseeNo,EmployeeID,AttendanceDate,AttendanceStatus,AttendanceTime) Values(@p0,609,@p1,@p2,@p3)", AssesseeNo, day, punches(i + 1), day.AddHours(CInt(punches(i + 2))))
            Next
            Dim f = Mis()
            f.MonthlyReportOfSelectedEmployeeToolStripMenuItem1.PerformClick()
            f.cboEmp_Ded_Purchaser.SelectedIndex = f.cboEmp_Ded_Purchaser.FindStringExact("Emp9  Rao")
            f.cboMonth.SelectedIndex = f.cboMonth.Items.IndexOf("APR")
            Return Enumerable.Range(0, f.sprReport_Sheet1.RowCount).Select(Function(r) Cells(f, r)).ToList()
        Finally
            Exec("Delete From [Daily Attendance] Where EmployeeID=609")
        End Try
    End Function

    <Fact>
    Public Sub AttendanceReportCountsEachPairOfADayOnceInTheTotal()
        ' Two pairs on 7 April, 9–13 and 14–18, give 4 hours each. The day's total must be 8, not
        ' counted once per pair plus again for the day.
        Dim rows = AttendanceReport(7, "IN", 9, 7, "OUT", 13, 7, "IN", 14, 7, "OUT", 18)
        Assert.Equal(2, rows.Where(Function(r) r.EndsWith("|4")).Count())
        Assert.Contains("|||Total|8", rows)
    End Sub

    <Fact>
    Public Sub AttendanceReportGivesNoHoursForADayWithAnOutButNoIn()
        ' 7 April's pair gives 9 hours. 8 April has only an OUT at 17, so it shows 0 hours and the
        ' total stays 9.
        Dim rows = AttendanceReport(7, "IN", 9, 7, "OUT", 18, 8, "OUT", 17)
        Assert.Contains(rows, Function(r) r.StartsWith("08/04/" & FY() & "||") AndAlso r.EndsWith("|0"))
        Assert.Contains("|||Total|9", rows)
    End Sub
    Private Shared Function Form16() As frmForm16New
        ' Form 16 is opened through its menu handler, as a user would open it.
        RunMenu("Form16FY1112ToolStripMenuItem_Click")
        Return Global.BrivoTra.My.MyProject.Forms.frmForm16New
    End Function

    <Fact>
    Public Sub Form16IsFilledFromTheTdsComputationAndSaved()
        Exec("Delete From [Employee TDS Computation Details] Where DeductorAssesseeNo=@p0 And EmployeeID=606", AssesseeNo)
        ' The computation gives gross 600000 less 50000 exempt, which the fill must show as
        ' 550000. The tax is 30000 plus 1200 cess, shown as 31200.
        Exec("Insert Into [Employee TDS Computation Details](DeductorAssesseeNo,EmployeeID,FY,GrossSalary,ExempUs10,EntAll,Dedus16iii,LossFromHPandOtherIncome,OtherDeduction,TAX,Surcharge,EC,ReliefUs89)" &
             " Values(@p0,606,@p1,600000,50000,0,2500,0,25000,30000,0,1200,0)", AssesseeNo, FY())
        Dim f = Form16()
        Press(f.btnNew)
        f.cboEmpName.SelectedIndex = f.cboEmpName.FindStringExact("Emp6  Rao")
        Press(f.btnFillFromComputation)
        Assert.Equal("550000", f.txtBalance.Text) ' salary less the allowances exempt under section 10
        Assert.Equal("31200", f.txtTaxPayable.Text) ' tax and education cess
        Assert.Contains("Form 16 saved.", Press(f.btnSave))
        ' The saved row is found by the employee's PAN and the form serial the screen shows, and
        ' its balance must match the 550000 filled.
        Assert.Equal(550000.0, CDbl(Scalar("Select Balance From [FormNo16NewCorp] Where AssesseeNo=@p0 And PAN='ABCPR1236K' And FormSrNo=@p1", AssesseeNo, f.txtFormSrNo.Text)))
    End Sub

    <Fact>
    Public Sub Form16QuarterButtonRefillsItsReceiptNumber()
        Exec("Delete From [TDS Computation Acknowledgment Nos] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' Only a Q2 acknowledgment is stored, so the button must fill the second receipt box from
        ' it and leave the first box empty.
        Exec("Insert Into [TDS Computation Acknowledgment Nos](DeductorAssesseeNo,Quarter,FY,AckNo,FormSRNO) Values(@p0,'Q2',@p1,'123456789012345','Form24Q')", AssesseeNo, FY())
        Dim f = Form16()
        f.txtReceiptNo2.Text = "typed"
        ' Button2 must replace the typed text with the stored number, not keep what was typed.
        Press(f.Button2)
        Assert.Equal("123456789012345", f.txtReceiptNo2.Text)
        Assert.Equal("", f.txtReceiptNo1.Text)
    End Sub

    <Fact>
    Public Sub Form16PrintOpensTheCertificateRegisterOfTheYear()
        Dim f = Form16()
        ' The register's AY is the first four characters of the screen's assessment year, so the
        ' printed register is the year the form shows.
        Exec("Insert Into [FormNo16NewCorp](AssesseeNo,AY,FormSrNo,EmployeeName,PAN) Values(@p0,@p1,99,'Emp7 Rao','ABCPR1237K')", AssesseeNo, Left(f.cboAssessmentYear.Text, 4))
        Press(f.btnprint)
        Dim register = Global.BrivoTra.My.MyProject.Forms.frmBulk16AForm
        Assert.True(register.Visible)
        register.cboPeriod.SelectedIndex = 0 ' Annual, the only period of this register
        Assert.Contains("Emp7 Rao", Enumerable.Range(0, register.sprPartname_Sheet1.RowCount).Select(Function(r) register.sprPartname_Sheet1.Cells(r, 0).Text))
        register.Close()
    End Sub

    <Fact>
    Public Sub Form16NeedsAnEmployeeToSaveAndASavedComputationToFill()
        Dim f = Form16()
        Press(f.btnNew)
        ' Both the selected index and the text are cleared, so no employee is chosen when Save is
        ' pressed.
        f.cboEmpName.SelectedIndex = -1
        f.cboEmpName.Text = ""
        Assert.Contains("Select the Employee.", Press(f.btnSave))
        f.cboEmpName.SelectedIndex = f.cboEmpName.FindStringExact("Emp8  Rao")
        ' No computation row is stored for this employee here, so Fill must refuse with a message
        ' naming him.
        Assert.Contains("The TDS computation of Emp8  Rao is not saved for the year.", Press(f.btnFillFromComputation))
    End Sub

    <Fact>
    Public Sub ChallanIsPreparedFromTheQuartersTdsAndSavedWithItsBankDetails()
        Exec("Delete From [Employee TDS Details] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' One April deduction of 1000 tax and 40 cess. Save Transaction sums it into the
        ' employee's Q1 total of 1040.
        Exec("Insert Into [Employee TDS Details](DeductorAssesseeNo,EmployeeID,FY,MonthName,DateOfPayment,TDSDeducted,Surcharge,EducationCess,TaxableAmount) Values(@p0,607,@p1,'APR',@p2,'1000',0,40,50000)", AssesseeNo, FY(), New Date(CInt(FY()), 4, 30))
        RunMenu("ToolStripMenuItem12_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmPrepareChallan
        f.cboQuarter.SelectedIndex = 0
        f.chkFillFromMonth.Checked = True
        Press(f.butSaveTransaction)
        Assert.Equal(1040.0, CDbl(Scalar("Select TotalTDS From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=@p0 And EmployeeID=607 And Quarter='Q1'", AssesseeNo)))
        ' Prepare for all asks for a payment date; its dialog's accept button takes the date it
        ' offers.
        Answering(Sub() f.mnuPrepareChallanForAll.PerformClick(), Sub(d) DirectCast(d.AcceptButton, Button).PerformClick()) ' the payment date asked: today
        Dim challanId = Scalar("Select ChallanID From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=@p0 And EmployeeID=607 And Quarter='Q1'", AssesseeNo)
        ' The challan's income tax is 1000, which excludes the 40 cess counted in the quarter's
        ' 1040 total.
        Assert.Equal(1000.0, CDbl(Scalar("Select IncomeTax From Challan Where AssesseeNo=@p0 And ChallanID=@p1", AssesseeNo, challanId)))
        f.sprEChallan_Sheet1.Cells(0, 17).Text = "0510308"
        f.sprEChallan_Sheet1.Cells(0, 18).Text = "07/05/" & FY()
        f.sprEChallan_Sheet1.Cells(0, 19).Text = "12345"
        ' F6 saves the bank code, date and serial typed in columns 17 to 19 onto the challan row
        ' linked by ChallanID, and moves the deduction's ChallanFlag to 2.
        Press(f.btnF6)
        Assert.Equal("0510308", Scalar("Select BSRCode From Challan Where AssesseeNo=@p0 And ChallanID=@p1", AssesseeNo, challanId))
        Assert.Equal(2, CInt(Scalar("Select ChallanFlag From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=@p0 And EmployeeID=607", AssesseeNo)))
    End Sub
    <Fact>
    Public Sub ChallanInterestOnTdsOfMay2010PaidInFebruary2011CountsFebruaryAt1Point5Percent()
        ' 10000 deducted and paid 15/05/2010, the challan 10/02/2011: 1% for May and June, 1.5% for July to February.
        Dim interest As Double
        ' The interest comes back through the last, by-reference argument. At 1% and 1.5% of 10000
        ' per month, the expected result is 200 + 1200 = 1400.
        TPFormMain.CalculateTDSInterestForProfessional("N", "15/05/2010", "2010-2011", 10000, "10/02/2011", "15/05/2010", interest)
        Assert.Equal(2 * 100.0 + 8 * 150.0, interest)
    End Sub

    <Fact>
    Public Sub ChallanInterestOnMarch2010TdsChargesJuneOnlyAt1Percent()
        ' 10000 deducted on 31/03/2010 (book entry), due 31/05/2010, the challan 20/09/2010: 1% for March to June, 1.5% for July to September.
        Dim interest As Double
        ' Here the first argument is "Y", the book-entry case. Four months at 100 and three at 150
        ' give 850.
        TPFormMain.CalculateTDSInterestForProfessional("Y", "31/03/2010", "2009-2010", 10000, "20/09/2010", "31/03/2010", interest)
        Assert.Equal(4 * 100.0 + 3 * 150.0, interest)
    End Sub

    <Fact>
    Public Sub CertificatesFrom24QListTheQ4EmployeesOfTheYearsStatements()
        Dim f = Form16()
        Dim ay = Left(f.cboAssessmentYear.Text, 4)
        Exec("Delete From [Form 24Q Challan Details] Where AssesseeNo=@p0", AssesseeNo)
        Exec("Delete From [Form 24Q Sal DetailNew] Where AssesseeNo=@p0", AssesseeNo)
        ' A Q4 statement with a single employee is stored for the form's assessment year; the
        ' certificate list must be built from it.
        Exec("Insert Into [Form 24Q Challan Details](AssesseeNo,AY,Quarter,ReturnType,SrNo) Values(@p0,@p1,'Q4','Original',1)", AssesseeNo, ay)
        Exec("Insert Into [Form 24Q Sal DetailNew](AssesseeNo,AY,Quarter,ReturnType,SrNo,Mode,EmployeePAN,EmployeeName) Values(@p0,@p1,'Q4','Original',1,'Add','ABCPR1239K','Emp9 Rao')", AssesseeNo, ay)
        Press(f.btnFillFrom24Q)
        Dim g = Global.BrivoTra.My.MyProject.Forms.frmBulkFormGeneration
        ' Rows 0 to 3 of the party list are the quarters. Only Q4 (row 3) is ticked, with its
        ' return type; Q1 (row 0) has no statement.
        Assert.True(CBool(g.sprPartyList_Sheet1.Cells(3, 1).Value)) ' Q4 has a statement
        Assert.Equal("Original", g.sprPartyList_Sheet1.Cells(3, 2).Text)
        Assert.False(CBool(g.sprPartyList_Sheet1.Cells(0, 1).Value))
        Assert.Equal("Emp9 Rao|ABCPR1239K", g.sprCertificateList_Sheet1.Cells(0, 0).Text & "|" & g.sprCertificateList_Sheet1.Cells(0, 1).Text)
        g.Close()
    End Sub

    <Fact>
    Public Sub Form16AYearlyListAfterAMonthHoldsTheWholeYearsDeductees()
        ' The column is added only when INFORMATION_SCHEMA returns no row for it, so running the
        ' test again leaves the table as it is.
        If Scalar("Select Column_name From INFORMATION_SCHEMA.COLUMNS Where Table_name='Form 26Q TDS Details' And Column_name='DateOfTDS'") Is Nothing Then Exec("Alter Table [Form 26Q TDS Details] Add [DateOfTDS] nvarchar(10) Null") ' as the 26Q return keeps it
        ' The AY is the last four characters of the first financial-year range, and the deduction
        ' dates use its starting year.
        Dim fy = CStr(Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex.FinancialYearRange(0)), ay = Right(fy, 4)
        Exec("Delete From [Form 26Q Challan Details] Where AssesseeNo=@p0; Delete From [Form 26Q TDS Details] Where AssesseeNo=@p0", AssesseeNo)
        Exec("Insert Into [Form 26Q Challan Details](AssesseeNo,AY,Quarter,ReturnType,SectionCode,SrNo) Values(@p0,@p1,'Q1','Original','194C',1)", AssesseeNo, ay)
        ' Two deductees in the same Q1 statement are dated 15 April and 15 May, so a list filtered
        ' by month keeps one of them and the yearly list keeps both.
        Exec("Insert Into [Form 26Q TDS Details](AssesseeNo,AY,Quarter,ReturnType,ChallanRowNo,UpdationMode,DudecteePAN,DudecteeName,DateOfTDS) Values(@p0,@p1,'Q1','Original',1,'Add','AAAPA1111A','Payee A',@p2),(@p0,@p1,'Q1','Original',1,'Add','BBBPB2222B','Payee B',@p3)",
             AssesseeNo, ay, "15/04/" & Left(fy, 4), "15/05/" & Left(fy, 4))
        ' The shared register kind is set before the form is shown, so it loads as the Form 16A
        ' register.
        BrivoTra.TPFormMain.intCertificateRegister = BrivoTra.TPFormMain.CERTIFICATEREGISTER.FORM16A
        Dim g = Global.BrivoTra.My.MyProject.Forms.frmBulkFormGeneration
        g.Show()
        g.cboFY.SelectedIndex = 0
        g.cboCertificateGenerationType.SelectedIndex = 2 ' APR
        ' For April only the first payee, deducted on 15 April, is listed; the payee of 15 May is
        ' left out.
        Assert.Equal(1, g.sprCertificateList_Sheet1.RowCount) ' Payee A
        g.cboCertificateGenerationType.SelectedIndex = 0 ' the year
        ' Choosing the year after a month must list both payees, not keep the April filter.
        Assert.Equal(2, g.sprCertificateList_Sheet1.RowCount)
        g.Close()
    End Sub

    <Fact>
    Public Sub Form27AAndTheReturnFileNeedWhatTheyRestOn()
        RunMenu("ToolStripMenuItem12_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmPrepareChallan
        f.cboQuarter.SelectedIndex = 1
        ' 27A is the PDF the validation utility leaves; none is there before the return file is made.
        Assert.Contains(Press(f.btnF10), Function(m) m.StartsWith("Form 27A PDF file not present at ") AndAlso m.EndsWith("First generate the e-TDS FVU File then click this button"))
        ' The return file names the person responsible for deduction first.
        Dim org = Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        Dim authority = org.TDSAuthority
        ' A data set holding one empty table stands for no person responsible. The original is put
        ' back in Finally so later tests keep the real details.
        org.TDSAuthority = New DataSet()
        org.TDSAuthority.Tables.Add()
        Try
            Assert.Contains("Give the details of Person Responsible.", Press(f.btnF9))
        Finally
            org.TDSAuthority = authority
        End Try
    End Sub
    <Fact>
    Public Sub ReturnFileOfTheQuarterIsWrittenFromItsChallansAndDeductions()
        ' The challans are stored under the assessment year, one after the starting year, while
        ' the deductions use the starting year.
        Dim ay = CStr(CInt(FY()) + 1)
        Exec("Delete From Challan Where AssesseeNo=@p0 And AY=@p1 And ChallanID In (50,51)", AssesseeNo, ay)
        Exec("Delete From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=@p0 And Quarter='Q3'", AssesseeNo)
        Exec("Insert Into Challan(ChallanID,AssesseeNo,AY,ChallanNo,Quarter,IncomeTax,Surcharge,EducationCess,Interest,Fees,Penalty,Other,Total,TaxApplicable,ChallanDate,DateOfPayment,BSRCode,ChallanSrNo,ChqNo,ChqDate,DrawnOnBank,BankBranchName,TransferVoucherNo,BookEntry)" &
             " Values(50,@p0,@p1,'ITNS281','Q3',2000,0,80,0,0,0,0,2080,9,@p2,@p2,'0510308','00042','','','','','','')", AssesseeNo, ay, "07/11/" & FY())
        Exec("Insert Into [Employee Quarterly TDS Details](DeductorAssesseeNo,FinancialYear,Quarter,EmployeeID,ChallanID,ChallanFlag,EmployeePan,EmployeeName,TransactionID,MonthName,TotalTDS,TDS,Surcharge,EducationCess,DeductionDate,DateofPayment,DepositDate,AmountPaid,SrNo,ReasonForNonDeduction)" &
             " Values(@p0,@p1,'Q3',608,50,2,'ABCPR1238K','Emp8 Rao',80,'OCT',2080,2000,0,80,@p2,@p2,@p2,60000,0,'')", AssesseeNo, FY(), "31/10/" & FY())
        ' A second challan paid in cash, with no cheque number, serial or payment date kept.
        Exec("Insert Into Challan(ChallanID,AssesseeNo,AY,ChallanNo,Quarter,IncomeTax,Surcharge,EducationCess,Interest,Fees,Penalty,Other,Total,TaxApplicable,ChallanDate,BSRCode)" &
             " Values(51,@p0,@p1,'ITNS281','Q3',1000,0,40,0,0,0,0,1040,9,@p2,'0510309')", AssesseeNo, ay, "07/12/" & FY())
        Exec("Insert Into [Employee Quarterly TDS Details](DeductorAssesseeNo,FinancialYear,Quarter,EmployeeID,ChallanID,ChallanFlag,EmployeePan,EmployeeName,TransactionID,MonthName,TotalTDS,TDS,Surcharge,EducationCess,DeductionDate,DateofPayment,DepositDate,AmountPaid,SrNo,ReasonForNonDeduction)" &
             " Values(@p0,@p1,'Q3',607,51,2,'ABCPR1237K','Emp7 Rao',81,'NOV',1040,1000,0,40,@p2,@p2,@p2,30000,0,'')", AssesseeNo, FY(), "30/11/" & FY())
        ' ReturnFile(2) builds the third-quarter (Q3) return from the two challans and deductions
        ' inserted above.
        Dim lines = ReturnFile(2)
        Assert.StartsWith("1^FH^SL1^R^", lines(0))
        Assert.StartsWith("2^BH^1^2^24Q^", lines(1)) ' two challans
        ' Each challan line is picked out by its bank code, so the cheque challan and the cash
        ' challan are checked separately.
        Dim cheque = lines.Single(Function(l) l.Contains("^CD^") AndAlso l.Contains("0510308"))
        Dim cash = lines.Single(Function(l) l.Contains("^CD^") AndAlso l.Contains("0510309"))
        ' The undated challan keeps every field in its place: an empty date, then "0" and Y for no cheque.
        Assert.Equal(cheque.Split("^"c).Length, cash.Split("^"c).Length)
        ' After the cash challan's bank code, its empty serial and date fields stand before the
        ' 1000.00 tax amount.
        Assert.Contains("^0510309^^^^^^1000.00^", cash)
        Assert.Contains("^0^Y^^", cash)
        Assert.Contains(lines, Function(l) l.Contains("^DD^") AndAlso l.Contains("ABCPR1238K"))
    End Sub
    ''' <summary>The return file F9 writes for the quarter chosen (0 for Q1), the person responsible given.</summary>
    Private Shared Function ReturnFile(quarter As Integer) As String()
        Dim org = Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        Dim authority = org.TDSAuthority
        org.TDSAuthority = New DataSet()
        ' One person row is built with all the columns the return file reads, so F9 does not stop
        ' for a missing person responsible.
        Dim person = org.TDSAuthority.Tables.Add()
        For Each column In {"PersonResponsibleName", "PersonResponsibleDesignation", "PRFlatNo", "PRBuilding", "PRRoad", "PRArea", "PRCity", "PRState", "PRPIN", "PRSTD", "PRTelephoneNo", "PREmail", "PRMobileNo", "PRPAN", "DeductorType", "Ministry", "MinistryOtherName", "PAOCode", "PAORegistrationNo", "DDONo", "DDoRegistrationNo"}
            person.Columns.Add(column)
        Next
        person.Rows.Add("Asha Rao", "Manager", "1", "Acme House", "MG Road", "Camp", "Pune", "MAHARASHTRA", "411001", "020", "5550100", "asha@example.com", "9999999999", "ABCPR1111K", "Company", "0", "", "", "", "", "")
        ' The temp folder is fixed, so the old return is deleted first; otherwise a stale file
        ' could be read if no new one were written.
        Dim dir = Path.Combine(Path.GetTempPath(), "fvu-test")
        Directory.CreateDirectory(dir)
        Dim csi = Path.Combine(dir, "challans.csi"), written = Path.Combine(dir, "return.txt")
        ' An empty challan file is enough for the file dialog to accept the path.
        File.WriteAllText(csi, "")
        File.Delete(written)
        Try
            RunMenu("ToolStripMenuItem12_Click")
            Dim f = Global.BrivoTra.My.MyProject.Forms.frmPrepareChallan
            f.cboQuarter.SelectedIndex = quarter
            ' The challan file the portal gives, then where the return goes; the validation utility is not installed here.
            Answering(Sub() f.mnuGenerateFVU.PerformClick(), Sub(d) ChooseFile(d, If(d.Text.Contains("Challan"), csi, written)))
        Finally
            ' The organisation's own person-responsible data is restored even when generating the
            ' file fails.
            org.TDSAuthority = authority
        End Try
        ' The return is read back line by line, and each test searches its lines for the record it
        ' checks.
        Return File.ReadAllLines(written)
    End Function

    ''' <summary>A second-quarter challan, paid on 7 August, with no deductee on it yet.</summary>
    Private Shared Sub SecondQuarterChallan()
        Dim ay = CStr(CInt(FY()) + 1)
        ' Challan 52 and every Q2 deduction are removed first, so each test's deductees are the
        ' only ones on the challan.
        Exec("Delete From Challan Where AssesseeNo=@p0 And AY=@p1 And ChallanID=52", AssesseeNo, ay)
        Exec("Delete From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=@p0 And Quarter='Q2'", AssesseeNo)
        Exec("Insert Into Challan(ChallanID,AssesseeNo,AY,ChallanNo,Quarter,IncomeTax,Surcharge,EducationCess,Interest,Fees,Penalty,Other,Total,TaxApplicable,ChallanDate,DateOfPayment,BSRCode,ChallanSrNo,ChqNo,ChqDate,DrawnOnBank,BankBranchName,TransferVoucherNo,BookEntry)" &
             " Values(52,@p0,@p1,'ITNS281','Q2',1000,0,40,0,0,0,0,1040,9,@p2,@p2,'0510311','00044','','','','','','')", AssesseeNo, ay, "07/08/" & FY())
    End Sub

    ''' <summary>A deductee of that challan (601 to 611), with the reason for no deduction and the dates kept (DBNull for none).</summary>
    Private Shared Sub SecondQuarterDeductee(employeeId As Integer, reason As String, paid As Object, deducted As Object, deposited As Object)
        ' The PAN, name and transaction number come from the employee id: 601 gives PAN
        ' ABCPR1231K, name Emp1 and transaction 601. The dates bind as deduction, payment and
        ' deposit date in that order.
        Exec("Insert Into [Employee Quarterly TDS Details](DeductorAssesseeNo,FinancialYear,Quarter,EmployeeID,ChallanID,ChallanFlag,EmployeePan,EmployeeName,TransactionID,MonthName,TotalTDS,TDS,Surcharge,EducationCess,DeductionDate,DateofPayment,DepositDate,AmountPaid,SrNo,ReasonForNonDeduction)" &
             " Values(@p0,@p1,'Q2',@p2,52,2,@p3,@p4,@p2,'JUL',1040,1000,0,40,@p5,@p6,@p7,60000,0,@p8)", AssesseeNo, FY(), employeeId, "ABCPR123" & (employeeId - 600) & "K", "Emp" & (employeeId - 600) & " Rao", deducted, paid, deposited, reason)
    End Sub

    <Fact>
    Public Sub ReturnFileLeavesOutTheDeductionDateOfADeducteeByItsOwnReasonForNoDeduction()
        SecondQuarterChallan()
        SecondQuarterDeductee(601, "", "31/07/" & FY(), "31/07/" & FY(), "07/08/" & FY())
        SecondQuarterDeductee(602, "B", "31/07/" & FY(), "31/07/" & FY(), "07/08/" & FY())
        Dim lines = ReturnFile(1)
        ' Paid on 31 July and deposited on 7 August, as the file dates them.
        Assert.Contains(lines, Function(l) l.Contains("^DD^") AndAlso l.Contains("^ABCPR1231K^") AndAlso l.Contains("^60000.00^07/31/" & FY() & "^07/31/" & FY() & "^08/07/" & FY() & "^"))
        ' With reason B, the deduction date is left empty between the payment and deposit dates,
        ' while both of those are still written.
        Assert.Contains(lines, Function(l) l.Contains("^DD^") AndAlso l.Contains("^ABCPR1232K^") AndAlso l.Contains("^60000.00^07/31/" & FY() & "^^08/07/" & FY() & "^"))
    End Sub

    <Fact>
    Public Sub ReturnFileKeepsADeducteesFieldsInPlaceWhicheverDatesItLacks()
        SecondQuarterChallan()
        SecondQuarterDeductee(601, "", "31/07/" & FY(), "31/07/" & FY(), "07/08/" & FY())
        SecondQuarterDeductee(602, "B", "31/07/" & FY(), DBNull.Value, DBNull.Value) ' nothing deducted
        SecondQuarterDeductee(603, "", "31/07/" & FY(), DBNull.Value, DBNull.Value)
        SecondQuarterDeductee(604, "", "31/07/" & FY(), "31/07/" & FY(), DBNull.Value) ' not deposited yet
        SecondQuarterDeductee(605, "", DBNull.Value, "31/07/" & FY(), "07/08/" & FY()) ' no payment date kept
        Dim lines = ReturnFile(1)
        ' Finds the single deductee line carrying the PAN and splits it on "^" into its fields.
        Dim fields = Function(pan As String) lines.Single(Function(l) l.Contains("^DD^") AndAlso l.Contains("^" & pan & "^")).Split("^"c)
        Dim whole = fields("ABCPR1231K")
        For Each pan In {"ABCPR1232K", "ABCPR1233K", "ABCPR1234K"}
            Assert.Equal(whole.Length, fields(pan).Length)
            ' Whatever dates are missing, the line keeps the full field count, and the payment
            ' date stays at field 22.
            Assert.Equal("07/31/" & FY(), fields(pan)(22))
        Next
        ' The reason for no deduction sits at field 29, after every date field.
        Assert.Equal("B", fields("ABCPR1232K")(29))
        ' Employee 604 has a deduction date at field 23 but no deposit yet, so field 24 is empty.
        Assert.Equal("07/31/" & FY() & "|", fields("ABCPR1234K")(23) & "|" & fields("ABCPR1234K")(24))
        Assert.Equal(whole.Length, fields("ABCPR1235K").Length)
        ' Employee 605 has no payment date kept, yet its deposit date still lands at field 24.
        Assert.Equal("08/07/" & FY(), fields("ABCPR1235K")(24))
    End Sub

    ''' <summary>A fourth-quarter challan with the tax kept for the one employee (601 to 611) on it.</summary>
    Private Shared Sub FourthQuarterTax(employeeId As Integer)
        Dim ay = CStr(CInt(FY()) + 1)
        ' Challan 53 and every Q4 deduction are removed first, so the return holds only the one
        ' employee given.
        Exec("Delete From Challan Where AssesseeNo=@p0 And AY=@p1 And ChallanID=53", AssesseeNo, ay)
        Exec("Delete From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=@p0 And Quarter='Q4'", AssesseeNo)
        Exec("Insert Into Challan(ChallanID,AssesseeNo,AY,ChallanNo,Quarter,IncomeTax,Surcharge,EducationCess,Interest,Fees,Penalty,Other,Total,TaxApplicable,ChallanDate,DateOfPayment,BSRCode,ChallanSrNo,ChqNo,ChqDate,DrawnOnBank,BankBranchName,TransferVoucherNo,BookEntry)" &
             " Values(53,@p0,@p1,'ITNS281','Q4',1500,0,60,0,0,0,0,1560,9,@p2,@p2,'0510310','00043','','','','','','')", AssesseeNo, ay, "07/02/" & ay)
        Exec("Insert Into [Employee Quarterly TDS Details](DeductorAssesseeNo,FinancialYear,Quarter,EmployeeID,ChallanID,ChallanFlag,EmployeePan,EmployeeName,TransactionID,MonthName,TotalTDS,TDS,Surcharge,EducationCess,DeductionDate,DateofPayment,DepositDate,AmountPaid,SrNo,ReasonForNonDeduction)" &
             " Values(@p0,@p1,'Q4',@p2,53,2,@p3,@p4,83,'JAN',1560,1500,0,60,@p5,@p5,@p5,40000,0,'')", AssesseeNo, FY(), employeeId, "ABCPR123" & (employeeId - 600) & "K", "Emp" & (employeeId - 600) & " Rao", "31/01/" & ay)
    End Sub

    <Fact>
    Public Sub FourthQuarterReturnGivesAnEmployeeWithNoSalaryMonthsTheWholeYear()
        Exec("Delete From [Monthly Salary Details] Where EmployeeID=605 And FY=@p0", FY())
        FourthQuarterTax(605)
        Dim lines = ReturnFile(3)
        ' With no salary months, the period runs from 1 April to 31 March of the next year,
        ' written ddMMyyyy, and the category is G.
        Assert.Contains(lines, Function(l) l.Contains("^SD^") AndAlso l.Contains("^ABCPR1235K^^Emp5 Rao^G^0104" & FY() & "^3103" & CStr(CInt(FY()) + 1) & "^"))
    End Sub

    <Fact>
    Public Sub FourthQuarterReturnWritesTheCategoryOfAnEmployeeWhoseBirthDateIsNoDate()
        ' 31 February is not a date, yet the salary line must still carry category G. The valid
        ' birth date is restored in Finally.
        Exec("Update [EmployeeInfo] Set DOB='31/02/1985' Where DeductorId=@p0 And EmployeeId=606", DeductorId)
        Try
            FourthQuarterTax(606)
            Dim lines = ReturnFile(3)
            Assert.Contains(lines, Function(l) l.Contains("^SD^") AndAlso l.Contains("^ABCPR1236K^^Emp6 Rao^G^0104" & FY() & "^"))
        Finally
            Exec("Update [EmployeeInfo] Set DOB='01/01/1985' Where DeductorId=@p0 And EmployeeId=606", DeductorId)
        End Try
    End Sub
    <Fact>
    Public Sub ShiftReportFollowsAMonthlyRotationToItsLastShift()
        Exec("Delete From [ShiftMaster] Where DeductorAssesseeNo=@p0 And ShiftID In (93,94); Delete From [RotationMaster] Where DeductorAssesseeNo=@p0 And RotationID=93; Delete From [RotationDetails] Where DeductorAssesseeNo=@p0 And RotationID=93; Delete From [EmployeeShiftDetails] Where DeductorAssesseeNo=@p0 And EmployeeID=609", AssesseeNo)
        ' Shift times are stored as times on 1 January 1900: the day shift runs 09:00–21:00 and
        ' the night shift 21:00–09:00.
        Exec("Insert Into [ShiftMaster](DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode,InTime,OutTime) Values(@p0,'',93,'Day','D',@p1,@p2),(@p0,'',94,'Night','N',@p2,@p1)", AssesseeNo, New Date(1900, 1, 1, 9, 0, 0), New Date(1900, 1, 1, 21, 0, 0))
        ' Two shifts changing every month, the day shift from April.
        Exec("Insert Into [RotationMaster](DeductorAssesseeNo,RotationID,PatternName,RotationType,RotationPeriod,NoOfShift) Values(@p0,93,'Monthly',1,2,2)", AssesseeNo)
        Exec("Insert Into [RotationDetails](DeductorAssesseeNo,RotationID,Branch,ShiftID,SrNo) Values(@p0,93,'',93,1),(@p0,93,'',94,2)", AssesseeNo)
        ' Employee 609 starts on the first shift of the rotation, the day shift, from 1 April.
        Exec("Insert Into [EmployeeShiftDetails](DeductorAssesseeNo,EmployeeID,RotationID,RDate,CurrentShift) Values(@p0,609,93,@p1,1)", AssesseeNo, New Date(CInt(FY()), 4, 1))
        Dim f = Mis()
        Answering(Sub() f.ShiftDetailsOfEmployeeToolStripMenuItem1.PerformClick(), Sub(d)
                                                                                      ' 15 May lies in the rotation's second month, so the
                                                                                      ' report's date falls on the last shift of the pair.
                                                                                      d.Controls.OfType(Of TextBox)().First().Text = "15/05/" & FY()
                                                                                      d.AcceptButton.PerformClick()
                                                                                  End Sub)
        Dim sh = f.sprReport_Sheet1
        ' Employee 609's row is found by code "9" in column 0, since the row order is not relied
        ' on.
        Dim row = Enumerable.Range(0, sh.RowCount).First(Function(r) sh.Cells(r, 0).Text = "9")
        Assert.Equal("Night|N", sh.Cells(row, 7).Text & "|" & sh.Cells(row, 10).Text)
    End Sub

    <Fact>
    Public Sub StaffPositionCountsTheStaffWithoutALeavingDate()
        Exec("Delete From [Employee Department Info] Where DeductorAssesseeNo=@p0 And Departmentname='Stores'", AssesseeNo)
        Exec("Insert Into [Employee Department Info](DeductorAssesseeNo,Departmentname) Values(@p0,'Stores')", AssesseeNo)
        ' Employee 611 is put on payroll in a Stores department made just for this test; Finally
        ' clears the department and type again.
        Exec("Update [EmployeeInfo] Set Department='Stores',EmployementType='On Payroll' Where EmployeeId=611")
        Salary(611, "OCT", 7, 25000, 0, 0)
        Try
            Dim f = Mis()
            f.StaffPositionWithTotalPayToolStripMenuItem1.PerformClick()
            f.cboMonth.SelectedIndex = f.cboMonth.Items.IndexOf("OCT")
            Dim sh = f.sprReport_Sheet1
            ' The column is found by its header Tag, type and department joined by ":", so the
            ' check does not depend on where the column sits.
            Dim c = Enumerable.Range(0, sh.ColumnCount).First(Function(i) CStr(sh.ColumnHeader.Cells(0, i).Tag) = "On Payroll:Stores")
            ' The count column shows one employee without a leaving date, and the next column
            ' shows his 25000 October pay.
            Assert.Equal("1|25000", sh.Cells(0, c).Text & "|" & sh.Cells(0, c + 1).Text)
        Finally
            Exec("Update [EmployeeInfo] Set Department='',EmployementType=Null Where EmployeeId=611")
            Exec("Delete From [Employee Department Info] Where DeductorAssesseeNo=@p0 And Departmentname='Stores'", AssesseeNo)
        End Try
    End Sub

    <Fact>
    Public Sub ChallanForAllOfMoreThanTenDeductionsTakesThemOnlyOnce()
        Dim ay = CStr(CInt(FY()) + 1)
        Exec("Delete From [Employee TDS Details] Where DeductorAssesseeNo=@p0", AssesseeNo)
        Exec("Delete From Challan Where AssesseeNo=@p0 And AY=@p1", AssesseeNo, ay)
        ' Eleven employees, 601 to 611, each have 1000 deducted in April, more than ten deductions
        ' for one challan run.
        For id = 601 To 611
            Exec("Insert Into [Employee TDS Details](DeductorAssesseeNo,EmployeeID,FY,MonthName,DateOfPayment,TDSDeducted,Surcharge,EducationCess,TaxableAmount) Values(@p0,@p1,@p2,'APR',@p3,'1000',0,40,50000)", AssesseeNo, id, FY(), New Date(CInt(FY()), 4, 30))
        Next
        Try
            RunMenu("ToolStripMenuItem12_Click")
            Dim f = Global.BrivoTra.My.MyProject.Forms.frmPrepareChallan
            f.cboQuarter.SelectedIndex = 0
            f.chkFillFromMonth.Checked = True
            Press(f.butSaveTransaction)
            ' Prepare for all runs twice; the second run must not add a challan or take a
            ' deduction again.
            For Each time In {1, 2}
                Answering(Sub() f.mnuPrepareChallanForAll.PerformClick(), Sub(d) DirectCast(d.AcceptButton, Button).PerformClick()) ' the payment date asked: today
            Next
            Assert.Equal(1, CInt(Scalar("Select Count(*) From Challan Where AssesseeNo=@p0 And AY=@p1", AssesseeNo, ay)))
            ' The one challan holds 11 × 1000 = 11000, so each deduction was counted exactly once.
            Assert.Equal(11000.0, CDbl(Scalar("Select IncomeTax From Challan Where AssesseeNo=@p0 And AY=@p1", AssesseeNo, ay)))
        Finally ' the other challan tests start from no challan of the year
            Exec("Delete From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=@p0", AssesseeNo)
            Exec("Delete From Challan Where AssesseeNo=@p0 And AY=@p1", AssesseeNo, ay)
        End Try
    End Sub

    <Fact>
    Public Sub ChallanQuarterTypedInThePanelIsChosen()
        RunMenu("ToolStripMenuItem12_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmPrepareChallan
        f.cboQuarter.SelectedIndex = 0
        Press(f.btnF2)
        f.txtChangeQuarter.Text = "3"
        ' An Enter key press (character 13) on the change-quarter box chooses the typed quarter,
        ' so "3" gives Q3.
        Raise(f, "txtChangeQuarter_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal("Q3", f.cboQuarter.Text)
    End Sub
    <Fact>
    Public Sub ChallanOfTwentyOneCroresPrintsBothWordsOfTheCrores()
        RunMenu("ToolStripMenuItem12_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmPrepareChallan
        ' 210000000 is twenty-one crore, a number that needs two words for the crores.
        f.sprEChallan_Sheet1.Cells(0, 12).Text = "210000000"
        f.sprEChallan_Sheet1.SetActiveCell(0, 12)
        ' The preview is run with that cell active, as a user would do after typing the amount.
        f.mnuPreviewChallan.PerformClick()
        Dim report = FormsOrg.Previewed()
        ' Each crore word has its own report field, so both "Twenty" and "One" must be printed.
        Assert.Equal("Twenty|One", FormsOrg.Text(report, "txtCrores1") & "|" & FormsOrg.Text(report, "txtCrores2"))
    End Sub
End Class
