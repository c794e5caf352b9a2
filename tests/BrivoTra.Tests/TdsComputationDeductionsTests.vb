''' <summary>The section 16 deductions the saved TDS computation took off, as the Q4 24Q reads them.</summary>
<Collection("Program")>
Public Class TdsComputationDeductionsTests
    ''' <summary>
    ''' Field initialisers run before the constructor body, so this holds the default main-form
    ''' instance for every test of this class.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>Asha's 60000 + 24000 a month from April, her tax computed in the old regime and saved.</summary>
    Public Sub New()
        ' xUnit builds a new instance for each fact, so each test starts with a freshly opened
        ' organisation whose estimated tax was computed and saved.
        FormsOrg.Open()
        FormsOrg.PaidFromApril(1)
        Main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSComputation
        ' The update asks for confirmation; answering "Yes" lets it compute and save the estimate
        ' before the form is closed.
        Answering(Sub() f.UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem.PerformClick(), answer:="Yes")
        f.Close()
    End Sub

    <Fact>
    Public Sub Q4ReturnFileCarriesTheStandardDeductionAndTheSalaryLessTheSection16Deductions()
        ' The assessment year follows the financial year, so FY 2024 gives AY 2025, and "07/02/" &
        ' ay falls in January to March, the fourth quarter.
        Dim ay = CStr(CInt(FY()) + 1)
        ' The challan total 2080 is the 2000 tax plus 80 cess, matching the TotalTDS of the
        ' deductee row below, which refers to it by ChallanID 1.
        Exec("Insert Into Challan(ChallanID,AssesseeNo,AY,ChallanNo,Quarter,IncomeTax,Surcharge,EducationCess,Interest,Fees,Penalty,Other,Total,TaxApplicable,ChallanDate,DateOfPayment,BSRCode,ChallanSrNo,ChqNo,ChqDate,DrawnOnBank,BankBranchName,TransferVoucherNo,BookEntry)" &
             " Values(1,@p0,@p1,'ITNS281','Q4',2000,0,80,0,0,0,0,2080,9,@p2,@p2,'0510308','00042','','','','','','')", FormsOrg.AssesseeNo, ay, "07/02/" & ay)
        Exec("Insert Into [Employee Quarterly TDS Details](DeductorAssesseeNo,FinancialYear,Quarter,EmployeeID,ChallanID,ChallanFlag,EmployeePan,EmployeeName,TransactionID,MonthName,TotalTDS,TDS,Surcharge,EducationCess,DeductionDate,DateofPayment,DepositDate,AmountPaid,SrNo,ReasonForNonDeduction)" &
             " Values(@p0,@p1,'Q4',1,1,2,'ABCPR1231K','Asha Rao',1,'JAN',2080,2000,0,80,@p2,@p2,@p2,84000,0,'')", FormsOrg.AssesseeNo, FY(), "31/01/" & ay)
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,MonthID,GrossSalary) Values(@p0,1,@p1,'APR',0,84000)", FormsOrg.AssesseeNo, FY())
        Exec("Insert Into [TDS Authority Details](DeductorAssesseeNo,PersonResponsibleName,PersonResponsibleDesignation,PRCity,PRState,PRPIN,PRPAN,DeductorType,Ministry) Values(@p0,'Asha Rao','Manager','Pune','MAHARASHTRA','411001','ABCPR1111K','Company',0)", FormsOrg.AssesseeNo)
        ' The authority row was inserted straight into the table, so the form's cached copy is
        ' reloaded before the return reads it.
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.LoadTDSAuthorityDetails() ' as its screen's Save does
        Dim returnFile = Path.Combine(Path.GetTempPath(), "24Q4.txt"), csi = Path.Combine(Path.GetTempPath(), "24Q4.csi")
        ' The challan input file is emptied and the return file removed, so the file read
        ' afterwards can only be the one this generation wrote.
        File.WriteAllText(csi, "")
        File.Delete(returnFile)
        RunMenu("ToolStripMenuItem12_Click")
        Dim ch = BrivoTra.My.MyProject.Forms.frmPrepareChallan
        ch.cboQuarter.SelectedIndex = 3
        ' Each file dialog is answered by its title: one mentioning "Challan" gets the .csi path
        ' and any other gets the return file's path.
        Answering(Sub() ch.mnuGenerateFVU.PerformClick(), Sub(d) ChooseFile(d, If(d.Text.Contains("Challan"), csi, returnFile)))
        ch.Close()
        Dim lines = File.ReadAllLines(returnFile)
        ' Her salary detail: 1008000 gross, the section 16 deductions (2500 professional tax and the 50000 standard
        ' deduction) and her income under the head salaries, then a line for each deduction.
        Dim sd = lines.Single(Function(l) l.Contains("^SD^")).Split("^"c)
        ' 1008000 is 12 × 84000, 52500 is 50000 + 2500, and 955500 is 1008000 − 52500; these sit
        ' at fields 12, 15 and 16 of the caret-split line.
        Assert.Equal({"1008000.00", "52500.00", "955500.00"}, {sd(12), sd(15), sd(16)})
        Assert.Contains(lines, Function(l) l.EndsWith("^16(iii)^2500.00^"))
        Assert.Contains(lines, Function(l) l.EndsWith("^16(ia)^50000.00^"))
    End Sub
End Class
