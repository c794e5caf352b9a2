''' <summary>The Challan Summary of the TDS reports, on the test organisation (see FormsOrg), when
''' challan IDs of two assessment years are the same.</summary>
<Collection("Program")>
Public Class ChallanSummaryYearTests

    <Fact>
    Public Sub ChallanSummaryListsOnlyTheYearsChallan()
        FormsOrg.Open()
        ' An ITNS 280 challan of AY 2026 and the salary TDS challan of AY 2027, both ID 1.
        Exec("Insert Into [Challan](ChallanID,AssesseeNo,AY,DateOfPayment,ChallanSrNo,BSRCode,IncomeTax,Total) Values(1,@p0,'2026','15/06/2026','00045','0510001',15600,15600)", FormsOrg.AssesseeNo)
        Exec("Insert Into [Challan](ChallanID,AssesseeNo,AY,SectionCode,DateOfPayment,ChallanSrNo,BSRCode,IncomeTax,Total) Values(1,@p0,'2027','192','07/09/2026','00123','0510001',9383,9383)", FormsOrg.AssesseeNo)
        Exec("Insert Into [Employee Quarterly TDS Details](ChallanID,DeductorAssesseeNo,FinancialYear,Quarter,EmployeeID,ChallanFlag,EmployeeName,MonthName,TDS,TotalTDS) Values(1,@p0,'2026','Q2',1,2,'Asha Rao','AUG',9383,9383)", FormsOrg.AssesseeNo)
        RunMenu("TDSReportsToolStripMenuItem_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSReport
        f.cboFY.Text = "2026-2027"
        f.cboQuarter.Text = "Q2"
        f.cboReportOption.Text = "Salary TDS"
        Assert.Empty(Answering(Sub() f.cboReportType.Text = "Challan Summary Report"))
        Dim sheet = f.sprTDSReport_Sheet1
        Assert.Equal({"192", "9383", "Total", "9383"}, {sheet.Cells(0, 0).Text, CStr(sheet.Cells(0, 9).Value), sheet.Cells(1, 0).Text, CStr(sheet.Cells(1, 9).Value)})
    End Sub

    <Fact>
    Public Sub ChallanSummaryAfterAnEmptyDetailsReportStaysPrintable()
        FormsOrg.Open()
        Exec("Insert Into [Challan](ChallanID,AssesseeNo,AY,SectionCode,DateOfPayment,ChallanSrNo,BSRCode,IncomeTax,Total) Values(1,@p0,'2027','192','07/09/2026','00123','0510001',9383,9383)", FormsOrg.AssesseeNo)
        Exec("Insert Into [Employee Quarterly TDS Details](ChallanID,DeductorAssesseeNo,FinancialYear,Quarter,EmployeeID,ChallanFlag,EmployeeName,MonthName,TDS,TotalTDS) Values(1,@p0,'2026','Q2',1,2,'Asha Rao','AUG',9383,9383),(2,@p0,'2026','Q1',1,2,'Asha Rao','MAY',100,100)", FormsOrg.AssesseeNo)
        RunMenu("TDSReportsToolStripMenuItem_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSReport
        f.cboFY.Text = "2026-2027"
        f.cboQuarter.Text = "Q1" ' its challan 2 is not entered
        f.cboReportOption.Text = "Salary TDS"
        Answering(Sub() f.cboReportType.Text = "Challan Details Report")
        f.cboQuarter.Text = "Q2"
        Answering(Sub() f.cboReportType.Text = "Challan Summary Report")
        Assert.True(f.sprTDSReport_Sheet1.Visible) ' preview and print act only on a visible sheet
    End Sub
End Class
