''' <summary>The Y-to-D salary summary and the challan details of the TDS reports, on the
''' test organisation (see FormsOrg) with a month's salaries.</summary>
<Collection("Program")>
Public Class SummaryChallanAndTransferTests

    ''' <summary>
    ''' Saves a salary structure, inserts April pay for employees 1 and 2, builds the year-to-date
    ''' summary, opens a second screen on the same connection and then checks that ErrorLog.txt
    ''' gained no text.
    ''' </summary>
    <Fact>
    Public Sub YtoDSummaryListsEachEmployeesHeadsAndLeavesNoReaderOpen()
        FormsOrg.Open()
        ' Answering returns the messages the action showed, so an empty result means the menu
        ' raised no message box.
        Assert.Empty(Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.SalaryStructToolStripMenuItem.PerformClick()))
        Dim struct = BrivoTra.My.MyProject.Forms.frmDeductorSalaryStructure ' a new structure starts with Basic Pay*
        Assert.Equal({"Salary Structure saved successfully."}, Answering(Sub() struct.btnSave.PerformClick()))
        struct.Close()
        ' The amounts go into the [Basic Pay*] column that the saved structure created, so that
        ' head appears among the summary's columns.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,MonthID,[Basic Pay*],GrossSalary) Values(@p0,1,@p1,'APR',1,60000,60000),(@p0,2,@p1,'APR',1,45000,45000)", FormsOrg.AssesseeNo, FY())
        Dim log = Path.Combine(Application.StartupPath, "ErrorLog.txt")
        ' The log's current length is recorded first, and a missing file counts as 0, so that only
        ' text written during this test is compared later.
        Dim logged = If(IO.File.Exists(log), IO.File.ReadAllText(log).Length, 0)
        RunMenu("MISReportsNewToolStripMenuItem6_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmMISReportNew
        Assert.Empty(Answering(Sub() f.EmployeeWiseYToDSalarySummaryToolStripMenuItem1.PerformClick()))
        Dim sheet = f.sprReport_Sheet1
        Assert.Equal("Basic Pay*", sheet.Columns(6).Label)
        ' Each employee appears as "E<id> - <name>" in column 0, with the Basic Pay* amount in
        ' column 6 to two decimals, and rows follow employee order.
        Assert.Equal({"E1 - Asha Rao", "60000.00", "E2 - Ravi Shah", "45000.00"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 6).Text, sheet.Cells(1, 0).Text, sheet.Cells(1, 6).Text})
        ' A later screen reads on the same connection.
        RunMenu("TransactionLogToolStripMenuItem_Click")
        ' Substring(logged) keeps only what was appended after the length was taken, so earlier
        ' entries from other tests cannot fail this check.
        Assert.Equal("", If(IO.File.Exists(log), IO.File.ReadAllText(log).Substring(logged), ""))
    End Sub

    ''' <summary>
    ''' The challan, its TDS row and the salary row are all keyed so that they meet: ChallanID 5,
    ''' employee 1, August, and FY 2008 with AY 2009.
    ''' </summary>
    <Fact>
    Public Sub ChallanDetailsListTheChallansSalaryRows()
        FormsOrg.Open()
        Exec("Insert Into [Challan](ChallanID,AssesseeNo,AY,SectionCode,DateOfPayment,ChallanSrNo,BSRCode) Values(5,@p0,'2009','192','07/09/2008','00123','0510001')", FormsOrg.AssesseeNo)
        Exec("Insert Into [Employee Quarterly TDS Details](ChallanID,DeductorAssesseeNo,FinancialYear,Quarter,EmployeeID,ChallanFlag,EmployeeName,EmployeePan,MonthName,TDS,TotalTDS) Values(5,@p0,'2008','Q2',1,2,'Asha Rao','ABCPR1234K','AUG',6981,6981)", FormsOrg.AssesseeNo)
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,MonthID,SalaryPayable) Values(@p0,1,'2008','AUG',5,77019)", FormsOrg.AssesseeNo)
        RunMenu("TDSReportsToolStripMenuItem_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSReport
        f.cboFY.Text = "2008-2009"
        f.cboQuarter.Text = "Q2"
        f.cboReportOption.Text = "Salary TDS"
        ' The year, quarter and option are set before the report type, because changing the report
        ' type is the step that builds the report here.
        Assert.Empty(Answering(Sub() f.cboReportType.Text = "Challan Details Report"))
        Dim sheet = f.sprTDSReport_Sheet1
        ' Row 3 is the first employee row under the report's heading rows, and columns 3 and 9
        ' hold the salary payable and the TDS.
        Assert.Equal({"Asha Rao", "77019", "6981"}, {sheet.Cells(3, 0).Text, CStr(sheet.Cells(3, 3).Value), CStr(sheet.Cells(3, 9).Value)})
    End Sub
End Class
