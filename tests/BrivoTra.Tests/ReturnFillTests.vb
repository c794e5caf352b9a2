''' <summary>Jobs of the PT and PF return forms that their buttons run, with an organisation picked (see FormsOrg).</summary>
<Collection("Program")>
Public Class ReturnFillTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub FormIIIBCountsTheSlabsOfThePeriodsSalaryMonthsFromTheSalaryDetails()
        FormsOrg.Open()
        Dim fy = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        Exec("Insert Into [Deductor Salary Structure](AssesseeNo,DeductorId,FinancialYear,SalaryDetails,PTApplicable) Values(@p0,@p1,@p2,'Wages','1')", FormsOrg.AssesseeNo, FormsOrg.DeductorId, fy)
        For Each row In {({1, "APR", 12000}), ({2, "APR", 6000}), ({1, "MAY", 12000})}
            Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages) Values(@p0,@p1,@p2,@p3,@p4)", FormsOrg.AssesseeNo, row(0), fy, row(1), row(2))
        Next
        Main.MAHARASHTRANewReturnToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormIIIB
        Assert.Equal("01/04/" & fy, f.mskPeriodFrom.Text) ' the April return
        Answering(Sub() f.btnFillFromSalary.PerformClick())
        Dim sheet = f.sprComputation_Sheet1
        Assert.Equal({"0", "1", "1"}, {sheet.Cells(4, 3).Text, sheet.Cells(3, 3).Text, sheet.Cells(5, 3).Text})
        Assert.Equal("", sheet.Cells(5, 4).Text) ' May is outside the period
        Assert.Equal("200", f.txtTotalTaxPayable.Text)
        ' Without a period there is nothing to count.
        f.mskPeriodTo.Text = ""
        Assert.Contains("Give the period of the return.", Answering(Sub() f.btnFillFromSalary.PerformClick()))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub Form3AShowsThePickedMembersSavedReturnOrTheirAccount()
        FormsOrg.Open()
        Dim fy = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable,PFAccountNo) Values(1,@p0,1,'MH/1/11'),(2,@p0,1,'MH/1/22')", FormsOrg.AssesseeNo)
        Exec("Insert Into [AnnualReturn2BasicInfo](AssesseeNo,FinancialYear,EmployeeID,ReasonForLeaving) Values(@p0,@p1,2,'Retired')", FormsOrg.AssesseeNo, fy)
        Answering(Sub() Main.FormNo3AToolStripMenuItem1.PerformClick())
        Dim f = BrivoTra.My.MyProject.Forms.frmAnnualReturn2
        Answering(Sub() f.cboEmployeeList.SelectedIndex = 1) ' Ravi, picked: the list's value change loads his saved return
        Assert.Equal("Retired", f.mskReasonForLeaving.Text)
        Answering(Sub() f.cboEmployeeList.SelectedIndex = 0) ' Asha, with none saved: her PF account and the statutory rate
        Assert.Equal({"MH/1/11", "12%", ""}, {f.txtAccountNo.Text, f.txtStatutoryRate.Text, f.mskReasonForLeaving.Text})
        Answering(Sub() f.Close())
    End Sub
End Class
