''' <summary>The Form III-B period and the Karnataka slabs, with the organisation of FormsOrg picked.</summary>
<Collection("Program")>
Public Class ProfessionTaxSlipTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' Takes the first four characters of the financial year picked. This is used for the expected
    ''' period dates and the saved rows.
    ''' </summary>
    Private Shared Function Year() As String
        Return Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
    End Function

    <Fact>
    Public Sub FormIIIBAndItsMTR6AreForTheReturnsMonth()
        FormsOrg.Open()
        Main.MAHARASHTRANewReturnToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormIIIB
        ' The return opens on April of that year, with its period written day, month, year.
        Assert.Equal({"01/04/" & Year(), "30/04/" & Year()}, {f.mskPeriodFrom.Text, f.mskPeriodTo.Text})
        ' The MTR6 report previewed from the form must carry the same period.
        f.butMTR6.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal({"01/04/" & Year(), "30/04/" & Year()}, {FormsOrg.Text(report, "txtFrom"), FormsOrg.Text(report, "txtTo")})
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub KarnatakaReturnChargesTheSeededSlabOnASalaryOf25000()
        FormsOrg.Open()
        ' As the organisation list's selection does after loading the organisation.
        Dim index = BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        ' GetMethod reaches the private AddPTSlab, which is run with no arguments.
        index.GetType().GetMethod("AddPTSlab", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(index, Nothing)
        Exec("Insert Into [Employee Branch Info](DeductorAssesseeNo,BranchName,State) Values(@p0,'Mysuru','KARNATAKA')", FormsOrg.AssesseeNo)
        Exec("Update [EmployeeInfo] Set Branch='Mysuru' Where DeductorId=@p0", FormsOrg.DeductorId)
        Exec("Insert Into [Deductor Salary Structure](AssesseeNo,DeductorId,FinancialYear,SalaryDetails,PTApplicable) Values(@p0,@p1,@p2,'GrossSalary','1')", FormsOrg.AssesseeNo, FormsOrg.DeductorId, Year())
        ' 25000 must reach the slab charged 200, and 24999 the slab below it.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary) Values(@p0,1,@p1,'APR',25000),(@p0,2,@p1,'APR',24999)", FormsOrg.AssesseeNo, Year())
        Main.KARNATAKAToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm5AKarnataka
        ' One employee in each slab row and a total of 200 show that 25000 is the first salary
        ' charged.
        Assert.Equal({"1", "1"}, {f.SprPFTax_Sheet1.Cells(0, 1).Text, f.SprPFTax_Sheet1.Cells(1, 1).Text})
        Assert.Equal("200", f.txtTotAmt.Text)
        Answering(Sub() f.Close())
    End Sub
End Class
