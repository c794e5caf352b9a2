Imports BrivoTra

''' <summary>The advance-tax challan and the employees-joined report of the test organisation (see Org).</summary>
<Collection("Program")>
Public Class ChallanAndJoinedTests

    ''' <summary>
    ''' Runs before each test, since xUnit makes a new instance for each one.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    <Fact>
    Public Sub AdvanceTaxChallanNumbersItsInstallmentFromTheChallanDate()
        RunMenu("Challan280ToolStripMenuItem6_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmChallan280
        Press(f.btnNew)
        f.mskChallanDate.Text = "10/06/" & FY()
        ' Choosing advance tax after the date lets the form number the installment from that date:
        ' 10 June gives installment 1.
        f.optadvetax.PerformClick()
        Assert.Equal("1", f.txtInstallmentNo.Text)
    End Sub

    <Fact>
    Public Sub AdvanceTaxChallanMovedToAnotherYearIsSavedThereAndLeavesTheSameIdOfOtherYearsAlone()
        ' ay is FY() as a number. The two rows below sit in ay − 1 and ay under the same ChallanID
        ' 1.
        Dim ay = CInt(FY())
        Exec("Delete From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS280'", AssesseeNo)
        Exec("Insert Into [Challan] (ChallanID,AssesseeNo,AY,ChallanNo,ChallanDate,TypeOfPayment,IncomeTax,Total) Values (1,@p0,@p1,'ITNS280','10/06/2025','100',7000,7000)", AssesseeNo, CStr(ay - 1))
        Exec("Insert Into [Challan] (ChallanID,AssesseeNo,AY,ChallanNo,ChallanDate,TypeOfPayment,IncomeTax,Total) Values (1,@p0,@p1,'ITNS280','10/06/2026','100',5000,5000)", AssesseeNo, CStr(ay))
        RunMenu("Challan280ToolStripMenuItem6_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmChallan280
        ' Loads the challan of the open year: 5000 from ay, not 7000 from ay − 1.
        Raise(f, "cboChallanList1_SelectedIndexChanged", EventArgs.Empty) ' the year's only challan, as a click picks it
        Assert.Equal("5000", f.txtTax.Text)
        ' For ay 2026 this gives "2027-28".
        f.cboAssessmentYear.Text = (ay + 1) & "-" & Right(CStr(ay + 2), 2) ' typed, not picked from the list
        f.txtTax.Text = "6000"
        Answering(Sub() f.butSave.PerformClick(), answer:="Yes")
        ' The row moved to ay + 1 with its new amount.
        Assert.Equal(6000.0, CDbl(Scalar("Select IncomeTax From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS280' And AY=@p1", AssesseeNo, CStr(ay + 1))))
        ' The ay − 1 row with the same ID keeps its 7000.
        Assert.Equal(7000.0, CDbl(Scalar("Select IncomeTax From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS280' And AY=@p1", AssesseeNo, CStr(ay - 1))))
        ' Two rows in all, so the ay row was moved rather than copied.
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS280'", AssesseeNo)))
    End Sub

    <Fact>
    Public Sub AdvanceTaxChallanOfIncomeTaxOnCompaniesShowsThatChoiceWhenLoaded()
        Exec("Delete From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS280'", AssesseeNo)
        Exec("Insert Into [Challan] (ChallanID,AssesseeNo,AY,ChallanNo,ChallanDate,TaxApplicable,TypeOfPayment,IncomeTax,Total) Values (1,@p0,@p1,'ITNS280','10/06/2026',1,'100',5000,5000)", AssesseeNo, FY())
        RunMenu("Challan280ToolStripMenuItem6_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmChallan280
        Raise(f, "cboChallanList1_SelectedIndexChanged", EventArgs.Empty) ' the year's only challan, as a click picks it
        Assert.Equal("5000", f.txtTax.Text)
        ' The stored TaxApplicable 1 checks the companies option and clears the other one, while
        ' TypeOfPayment 100 checks advance tax.
        Assert.True(f.optTaxOnCompany.Checked)
        Assert.False(f.optTaxOtherCompany.Checked)
        Assert.True(f.optadvetax.Checked)
    End Sub

    <Fact>
    Public Sub ChallanOfTaxOnDistributedIncomeKeepsItsTypeOfPaymentWhenLoadedAndSavedAgain()
        Exec("Delete From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS280'", AssesseeNo)
        Exec("Insert Into [Challan] (ChallanID,AssesseeNo,AY,ChallanNo,ChallanDate,TaxApplicable,TypeOfPayment,IncomeTax,Total) Values (1,@p0,@p1,'ITNS280','10/06/2026',1,'107',5000,5000)", AssesseeNo, FY())
        RunMenu("Challan280ToolStripMenuItem6_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmChallan280
        Raise(f, "cboChallanList1_SelectedIndexChanged", EventArgs.Empty) ' the year's only challan, as a click picks it
        Assert.True(f.optDistributedIncomTax.Checked)
        f.txtTax.Text = "6000"
        Answering(Sub() f.butSave.PerformClick(), answer:="Yes")
        ' After the save, the type of payment is still 107 while the tax changed.
        Assert.Equal("107", CStr(Scalar("Select TypeOfPayment From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS280'", AssesseeNo)))
        Assert.Equal(6000.0, CDbl(Scalar("Select IncomeTax From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS280'", AssesseeNo)))
    End Sub

    <Fact>
    Public Sub AdvanceTaxChallanPreviewWritesTheWholeTotalInItsAmountBoxes()
        RunMenu("Challan280ToolStripMenuItem6_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmChallan280
        Press(f.btnNew)
        f.mskChallanDate.Text = "10/06/" & FY()
        f.optadvetax.PerformClick()
        f.txtTax.Text = "12000"
        ' 12000 plus 4% of it (480) gives 12480.
        Assert.Equal("12480", f.txtTotalPayment.Text) ' with the cess of 4%
        Press(f.butPreview)
        Dim report = FormsOrg.Previewed()
        ' 12480 is spelt out box by box: Twelve in the thousands box and Four in the hundreds box.
        Assert.Equal("Twelve|Four", FormsOrg.Text(report, "txtThousand1") & "|" & FormsOrg.Text(report, "txthundred"))
    End Sub

    <Fact>
    Public Sub ChequeDateMarginChangedAloneIsSavedForTheBank()
        ' Clears the organisation's banks and the bank's stored dimensions, so Cheque Bank is the
        ' only bank and has nothing saved.
        Exec("Delete From [DeductorBankDetails] Where AssesseeNo=@p0", AssesseeNo)
        Exec("Insert Into [DeductorBankDetails](AssesseeNo,BankName) Values(@p0,'Cheque Bank')", AssesseeNo)
        Exec("Delete From [ChequeBookDimensions] Where ChequeBookName='Cheque Bank'")
        RunMenu("Challan280ToolStripMenuItem6_Click")
        ' The cheque button on the challan form opens the cheque printing form on the
        ' organisation's bank.
        Press(Global.BrivoTra.My.MyProject.Forms.frmChallan280.butPrintCheque)
        Dim c = Global.BrivoTra.My.MyProject.Forms.frmChqPrintingForm
        Assert.Equal("Cheque Bank", c.cboCheque.Text)
        c.mskDateTopMargin.Text = "25"
        ' Only the date's top margin changed, yet cancelling asks to save it, and answering Yes
        ' stores it.
        Assert.Contains("Do you want to save the dimensions for Cheque Bank.?", Answering(Sub() c.cmdCancel.PerformClick(), answer:="Yes"))
        Assert.Equal("25", CStr(Scalar("Select DateTop From [ChequeBookDimensions] Where ChequeBookName='Cheque Bank'")))
    End Sub

    <Fact>
    Public Sub TdsChallanShowsItsDrawnOnAndPaymentBanksEachInItsOwnBox()
        Exec("Delete From [DeductorBankDetails] Where AssesseeNo=@p0", AssesseeNo)
        ' The two banks have different names, so each box can be told apart.
        Exec("Insert Into [DeductorBankDetails](AssesseeNo,BankName) Values(@p0,'Bank Of Drawing')", AssesseeNo)
        Exec("Insert Into [DeductorBankDetails](AssesseeNo,BankName) Values(@p0,'Bank Of Payment')", AssesseeNo)
        Exec("Delete From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS281'", AssesseeNo)
        Exec("Insert Into [Challan] (ChallanID,AssesseeNo,AY,ChallanNo,ChallanDate,IncomeTax,Total,DrawnOnBank,BankBranchName) Values (1,@p0,@p1,'ITNS281','10/06/2026',5000,5000,'Bank Of Drawing','Bank Of Payment')", AssesseeNo, CStr(CInt(FY()) + 1)) ' the assessment year the challan opens in
        RunMenu("Challan281ToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmChallan281
        ' Opening the form loads the year's challan without any pick.
        Assert.Equal("5000", f.txtTax.Text)
        Assert.Equal("Bank Of Drawing|Bank Of Payment", f.cboDrawnBank.Text & "|" & f.cboPymentbank.Text)
    End Sub

    <Fact>
    Public Sub TdsChallanTaxOfARecentYearTakesItsCessIntoTheTotal()
        Exec("Delete From [Challan] Where AssesseeNo=@p0 And ChallanNo='ITNS281'", AssesseeNo)
        RunMenu("Challan281ToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmChallan281
        ' At 4%, a tax of 10000 gives a cess of 400 and a total of 10400.
        f.txtTax.Text = "10000"
        Assert.Equal("400|10400", f.txtEducationCess.Text & "|" & f.txtTotalPayment.Text) ' 4% from 2019-2020
    End Sub

    <Fact>
    Public Sub EmployeesJoinedListsThoseWhoJoinedInTheOrganisationsYear()
        ' Removes employee 620 first, so a rerun still leaves exactly one joiner.
        Exec("Delete From [EmployeeInfo] Where DeductorId=@p0 And EmployeeId=620", DeductorId)
        Exec("Insert Into [EmployeeInfo] (DeductorId,EmployeeId,AssesseeNo,EmpID,FirstName,LastName,JoinDate) Values (@p0,620,@p1,'20','Newly','Joined',@p2)", DeductorId, AssesseeNo, "01/07/" & FY())
        ' Adds a year range for the organisation only when it has none, so reruns never add a
        ' second row.
        If CInt(Scalar("Select Count(*) From [Deductor FY Range Info] Where DeductorAssesseeNo=@p0", AssesseeNo)) = 0 Then
            Exec("Insert Into [Deductor FY Range Info](DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf) Values(@p0,@p1,'APR','01','Month End','1')", AssesseeNo, FY())
        End If
        RunMenu("MISReportsNewToolStripMenuItem6_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReportNew
        f.EmployeesJoinedBetweenThePeriodToolStripMenuItem1.PerformClick()
        ' The heading names the year from FY() to the next, e.g. 2026-2027.
        Assert.Equal("Employees Joined In F.Y. : " & FY() & "-" & (CInt(FY()) + 1), f.lblHeading.Text)
        Dim sh = f.sprReport_Sheet1
        ' Joins each row's cells with "|" and drops rows whose cells are all empty.
        Dim rows = Enumerable.Range(0, sh.RowCount).Select(Function(r) String.Join("|", Enumerable.Range(0, sh.ColumnCount).Select(Function(c) sh.Cells(r, c).Text))).Where(Function(r) r.Replace("|", "") <> "").ToList()
        Assert.Equal(2, rows.Count)
        ' Column 0 holds EmpID "20", column 1 is empty and column 2 joins the first and last
        ' names.
        Assert.StartsWith("20||Newly Joined|", rows(0))
        ' The total row carries the count 1 in column 2.
        Assert.StartsWith("Total Employees :||1|", rows(1))
    End Sub
End Class
