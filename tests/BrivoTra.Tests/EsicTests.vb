''' <summary>The ESIC forms, each opened by its menu item with an organisation picked.</summary>
<Collection("Program")>
Public Class EsicTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub Form5APreviewShowsTheStatementOnScreen()
        FormsOrg.Open()
        ' Nothing is saved first: the preview takes the amount, the place and the month straight
        ' from the form.
        Main.mnuAdvanceOfPayment.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm5A
        f.txtTotContrAmt.Text = "5400"
        f.txtPlace.Text = "Pune"
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.IsType(Of BrivoTra.Form5AESIC)(report)
        Assert.Equal("5400", FormsOrg.Text(report, "txtTotContrAmt"))
        Assert.Equal("Pune", FormsOrg.Text(report, "txtPlace"))
        ' The month is whatever the combo shows on opening, so the test fixes no month of its own.
        Assert.Equal(f.cboMonth.Text, FormsOrg.Text(report, "txtMonth"))
        f.Close()
    End Sub

    <Fact>
    Public Sub EmployerRegistrationIsSavedAndReloaded()
        FormsOrg.Open()
        Main.EmployersRegistrationFormToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmESICEmployerRegistration
        f.txtEmployerCode.Text = "31000123450001001"
        f.txtFactoryName.Text = "Acme Works"
        f.txtnatureOfWork.Text = "Garments"
        f.txtFactoryNature.Text = "Private Ltd"
        f.btnSave.PerformClick()
        ' The query joins the three columns with | so one Scalar checks them all. The factory name
        ' is not read back from the form below.
        Assert.Equal("Acme Works|Garments|Private Ltd", Scalar("Select FactoryName+'|'+NatureOfWork+'|'+NatureOfFactory From [Employer ESIC Registration Form] Where DeductorAssesseeNo=@p0", FormsOrg.AssesseeNo))
        f.Close()
        ' Reopened through the menu, the fields are filled from the saved registration row.
        Main.EmployersRegistrationFormToolStripMenuItem1.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmESICEmployerRegistration
        Assert.Equal({"31000123450001001", "Garments", "Private Ltd"}, {f.txtEmployerCode.Text, f.txtnatureOfWork.Text, f.txtFactoryNature.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub Form6RegisterIsComputedFromTheSalaries()
        FormsOrg.Open()
        ' The salary rows are stored under the first four characters of the selected financial
        ' year.
        Dim fy = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' Employee 1 has April and May with ESIC deducted. Employee 2 has April with 0 ESIC and so
        ' stays out of the register.
        For Each row In {({1, "APR", 30, 15000, 113}), ({1, "MAY", 31, 16000, 120}), ({2, "APR", 30, 30000, 0})}
            Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,ActualWorkingDays,GrossSalary,ESIC) Values(@p0,@p1,@p2,@p3,@p4,@p5,@p6)", FormsOrg.AssesseeNo, row(0), fy, row(1), row(2), row(3), row(4))
        Next
        Main.mnuESICEmployeeRegister.PerformClick()
        Dim sheet = BrivoTra.My.MyProject.Forms.frmForm6_ESIC.SprRegister_Sheet1
        ' Only the employee with ESIC deducted; per month days, wages, contribution, then the totals.
        Assert.Equal("Asha  Rao", sheet.Cells(0, 1).Text)
        Assert.Equal("", sheet.Cells(1, 1).Text)
        ' From column 6 there are three columns per month: April's days, wages and contribution,
        ' then May's.
        Assert.Equal({"30", "15000", "113", "31", "16000", "120"}, Enumerable.Range(6, 6).Select(Function(c) sheet.Cells(0, c).Text))
        ' The totals start at column 42, after twelve months of three columns each (6+36). They
        ' are 61 days, 31000 wages, 233 contribution and the daily average 31000/61=508.19…, shown
        ' here as 508.
        Assert.Equal({"61", "31000", "233", "508"}, Enumerable.Range(42, 4).Select(Function(c) sheet.Cells(0, c).Text))
        BrivoTra.My.MyProject.Forms.frmForm6_ESIC.Close()
    End Sub
End Class
