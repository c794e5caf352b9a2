''' <summary>The professional tax returns and the bonus registers, each opened as its menu item or caller does with an organisation picked.</summary>
<Collection("Program")>
Public Class ProfessionTaxFormTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    Private Shared Function Year() As String
        Return Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
    End Function

    Private Shared Sub Salary(employeeId As Integer, month As String, gross As Double, Optional days As Integer = 30, Optional pt As Double = 0)
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,ActualWorkingDays,WorkingDays,PT) Values(@p0,@p1,@p2,@p3,@p4,@p5,@p5,@p6)", FormsOrg.AssesseeNo, employeeId, Year(), month, gross, days, pt)
    End Sub

    ''' <summary>Employees 1 and 2 work in a branch of the state; April's salaries carry 200 and 175 of tax, May's 200.</summary>
    Private Shared Sub MaharashtraSalaries()
        ' Called with no slab arrays, so Slabs inserts only the salary structure row. The salaries
        ' below carry their own PT amounts instead.
        Slabs("MAHARASHTRA")
        Exec("Insert Into [Employee Branch Info](DeductorAssesseeNo,BranchName,State) Values(@p0,'Pune','MAHARASHTRA')", FormsOrg.AssesseeNo)
        Exec("Update [EmployeeInfo] Set Branch='Pune' Where DeductorId=@p0", FormsOrg.DeductorId)
        Salary(1, "APR", 20000, pt:=200) : Salary(2, "APR", 9000, pt:=175) : Salary(1, "MAY", 20000, pt:=200)
    End Sub

    ''' <summary>The state's slabs in force from 2000 and the gross salary as the head the tax is charged on.</summary>
    Private Shared Sub Slabs(state As String, ParamArray slabs()() As Object)
        ' Each slab array holds the from amount, the to amount and the tax payable. The slabs are
        ' numbered from 1 in the order given, and all take the same effective date.
        For i = 0 To slabs.Length - 1
            Exec("Insert Into [PT Slabs Details](DeductorAssesseeNo,State,PTWEF,intRowNO,FromRs,ToRs,PtPayable,FinancialYear) Values(@p0,@p1,'2000-04-01',@p2,@p3,@p4,@p5,@p6)", FormsOrg.AssesseeNo, state, i + 1, slabs(i)(0), slabs(i)(1), slabs(i)(2), Year())
        Next
        Exec("Insert Into [Deductor Salary Structure](AssesseeNo,DeductorId,FinancialYear,SalaryDetails,PTApplicable) Values(@p0,@p1,@p2,'GrossSalary','1')", FormsOrg.AssesseeNo, FormsOrg.DeductorId, Year())
    End Sub

    <Fact>
    Public Sub AndhraPradeshReturnIsComputedSavedReloadedAndPreviewed()
        FormsOrg.Open()
        ' April's 18000 falls in the second slab (150) and 25000 in the third (200). May's 30000
        ' falls in the third.
        Slabs("ANDHRA PRADESH", {"0", "15000", 0}, {"15001", "20000", 150}, {"20001", "Above", 200})
        Exec("Insert Into [Employee Branch Info](DeductorAssesseeNo,BranchName,State) Values(@p0,'Vizag','ANDHRA PRADESH')", FormsOrg.AssesseeNo)
        Exec("Update [EmployeeInfo] Set Branch='Vizag' Where DeductorId=@p0", FormsOrg.DeductorId)
        Salary(1, "APR", 18000) : Salary(2, "APR", 25000) : Salary(1, "MAY", 30000)
        Main.AndhraPradeshToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm5AndhraPradesh
        ' April: one employee in each taxed slab, counted from the salaries of the state's branches.
        Assert.Equal({"", "1", "1"}, Enumerable.Range(0, 3).Select(Function(r) f.SprPFTax_Sheet1.Cells(r, 1).Text))
        ' The two taxed slabs give 150 + 200 = 350. The interest of 10 then brings the grand total
        ' to 360.
        Assert.Equal("350", f.txtTotAmt.Text)
        ' The label shows on a return not yet saved. It is gone once the saved return is reloaded,
        ' as checked after reopening.
        Assert.True(f.labReadOnly.Visible)
        f.txtInterest.Text = "10"
        Assert.Equal("360", f.txtGrandTot.Text)
        ' The leading zeros must survive the save and the reload.
        f.txtChkNo.Text = "004512"
        f.btnSave.PerformClick()
        Assert.Equal("350", Scalar("Select TotalAmt From [Form5AndhraPradesh] Where DeductorAssesseeNo=@p0 And PTMonth='APR'", FormsOrg.AssesseeNo))
        f.Close()
        ' Reopening through the menu loads the saved April return, with its cheque number and
        ' grand total kept.
        Main.AndhraPradeshToolStripMenuItem.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmForm5AndhraPradesh
        Assert.False(f.labReadOnly.Visible)
        Assert.Equal("004512", f.txtChkNo.Text)
        Assert.Equal("360", f.txtGrandTot.Text)
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.IsType(Of BrivoTra.Form5AndhraPradesh)(report)
        Assert.Equal("360", FormsOrg.Text(report, "txtGrandTot"))
        ' May: the one salary falls in the open top slab.
        f.cboMonths.SelectedIndex = 1
        Assert.Equal("200", f.txtTotAmt.Text)
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub MaharashtraReturnIsComputedSavedReloadedAndPreviewed()
        FormsOrg.Open()
        MaharashtraSalaries()
        Main.MAHARASHTRAToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormProfessionTax
        Dim t = f.sprTaxesOnEmployments_Sheet1
        ' April: the employees by the tax on their salaries, and the tax of each slab.
        Assert.Equal({"1", "175", "1", "200"}, {t.Cells(3, 2).Text, t.Cells(3, 3).Text, t.Cells(4, 2).Text, t.Cells(4, 3).Text})
        Assert.Equal("375", f.txtTaxAmount.Text)
        Assert.True(f.labReadOnly.Visible)
        f.txtInterestAmount.Text = "25"
        Assert.Equal("400", f.txtNetAmountPayable.Text)
        f.butSave1.PerformClick()
        Assert.Equal(400.0, CDbl(Scalar("Select NetAmountPayable From [ProfessionTax] Where AssesseeNo=@p0 And ReturnPeriod='APR'", FormsOrg.AssesseeNo)))
        ' May holds only employee 1's salary, taxed 200. Going back to April must reload the saved
        ' return, with its interest and slab tax.
        f.cboMonths.SelectedIndex = 1
        Assert.Equal("200", f.txtTaxAmount.Text)
        f.cboMonths.SelectedIndex = 0
        Assert.False(f.labReadOnly.Visible)
        Assert.Equal("25", f.txtInterestAmount.Text)
        Assert.Equal("175", t.Cells(3, 3).Text)
        f.butPreview1.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.IsType(Of BrivoTra.FormProfessionTax)(report)
        Assert.Equal("400", FormsOrg.Text(report, "txtNetAmountPayble"))
        Assert.Equal("1", FormsOrg.Text(report, "txtNoOfEmployees4"))
        ' An expired trial without the payroll module gives no return.
        BrivoTra.TPFormMain.TrialVersionExpired = True
        Try
            Assert.Contains("Trail Version of Payroll Module is Expired.Contact Northwind Software Pvt. Ltd.", Answering(Sub() f.butPreview1.PerformClick()))
        Finally
            BrivoTra.TPFormMain.TrialVersionExpired = False
        End Try
        ' Deleting the return must remove every row of the organisation from
        ' TaxesFromEmployements.
        Answering(Sub() f.butDelete1.PerformClick())
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [TaxesFromEmployements] Where AssesseeNo=@p0", FormsOrg.AssesseeNo)))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub NewerMaharashtraReturnIsComputedSavedAndReloaded()
        FormsOrg.Open()
        MaharashtraSalaries()
        ' No menu item opens this form; it opens as its sibling does, as an MDI child of the main form.
        Dim f = BrivoTra.My.MyProject.Forms.frmFormProfessionTaxNew
        f.Show()
        Assert.Equal("375", f.txtTaxAmount.Text)
        Assert.Equal("1", f.sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text)
        f.txtInterestAmount.Text = "25"
        f.butSave1.PerformClick()
        Assert.Equal(400.0, CDbl(Scalar("Select NetAmountPayable From [ProfessionTax] Where AssesseeNo=@p0 And ReturnPeriod='APR'", FormsOrg.AssesseeNo)))
        ' Moving to May and back reloads April from the saved return rather than recomputing it.
        f.cboMonths.SelectedIndex = 1
        f.cboMonths.SelectedIndex = 0
        Assert.False(f.labReadOnly.Visible)
        Assert.Equal("400", f.txtNetAmountPayable.Text)
        f.butPreview1.PerformClick()
        Assert.Equal("400", FormsOrg.Text(FormsOrg.Previewed(), "txtNetAmountPayble"))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub AReturnSavedAgainWithABlankPeriodDateKeepsTheSavedReturn()
        FormsOrg.Open()
        MaharashtraSalaries()
        Main.MAHARASHTRAToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormProfessionTax
        f.txtInterestAmount.Text = "25"
        f.butSave1.PerformClick()
        ' With the period end blank, the second save raises a message. The saved net amount of 400
        ' must stay in place.
        f.tpdtPeriodTo.Text = ""
        Answering(Sub() f.butSave1.PerformClick())
        Assert.Equal(400.0, CDbl(Scalar("Select NetAmountPayable From [ProfessionTax] Where AssesseeNo=@p0 And ReturnPeriod='APR'", FormsOrg.AssesseeNo)))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub ANewerReturnSavedAgainWithABlankPeriodDateKeepsTheSavedReturn()
        FormsOrg.Open()
        MaharashtraSalaries()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormProfessionTaxNew
        f.Show()
        f.txtInterestAmount.Text = "25"
        f.butSave1.PerformClick()
        f.tpdtPeriodTo.Text = ""
        Answering(Sub() f.butSave1.PerformClick())
        Assert.Equal(400.0, CDbl(Scalar("Select NetAmountPayable From [ProfessionTax] Where AssesseeNo=@p0 And ReturnPeriod='APR'", FormsOrg.AssesseeNo)))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub BonusRegistersAreComputedFromTheSalariesAndSaved()
        FormsOrg.Open()
        ' Employee 1 works 26 and 25 days for 10000 and 12000, which gives Form C's 51 days and
        ' 22000. Employee 2 has a single April salary.
        Salary(1, "APR", 10000, 26) : Salary(1, "MAY", 12000, 25) : Salary(2, "APR", 8000, 20)
        Main.mnuBonusForm.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormsPBAct
        Dim c = f.SprFormC_Sheet1
        ' Form C: each paid employee with the year's days and salary.
        Assert.Equal({"Asha  Rao", "51", "22000"}, {c.Cells(0, 0).Text, c.Cells(0, 4).Text, c.Cells(0, 5).Text})
        Assert.Equal("Ravi  Shah", c.Cells(1, 0).Text)
        ' Form A: total of the sums deducted and the surplus.
        f.SprFormA_Sheet1.Cells(1, 1).Text = "500000"
        f.SprFormA_Sheet1.Cells(3, 1).Text = "20000" : f.SprFormA_Sheet1.Cells(4, 1).Text = "30000"
        f.SprFormB_Sheet1.Cells(0, 0).Text = "2019-20" : f.SprFormB_Sheet1.Cells(0, 1).Text = "1000"
        f.SprFormD_Sheet1.Cells(3, 1).Text = "8.33" ' bonus percentage
        c.Cells(0, 7).Text = "500" ' puja bonus
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        ' The surplus is 500000 less the 20000 and 30000 entered in rows 3 and 4.
        Assert.Equal(450000.0, CDbl(Scalar("Select Surplus From [FormNoA_PBAct] Where AssesseeNo=@p0 And FY=@p1", FormsOrg.AssesseeNo, Year())))
        f.Close()
        Main.mnuBonusForm.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmFormsPBAct
        c = f.SprFormC_Sheet1
        Assert.True(f.lblFiilFromSave.Visible)
        ' Row 6 of Form A holds the sum of the two deductions, 20000 + 30000.
        Assert.Equal("50000", f.SprFormA_Sheet1.Cells(6, 1).Text)
        ' Bonus 8.33% of 22000, less the puja bonus.
        Assert.Equal({"1833", "500", "1333"}, {c.Cells(0, 6).Text, c.Cells(0, 11).Text, c.Cells(0, 12).Text})
        ' Delete drops the year's Forms A, C and D; Form B, kept for all years, stays.
        f.btnDelete.PerformClick()
        ' Delete clears the filled-from-save mark and the bonus column of Form C.
        Assert.False(f.lblFiilFromSave.Visible)
        Assert.Equal("2019-20", f.SprFormB_Sheet1.Cells(0, 0).Text)
        Assert.Equal("", c.Cells(0, 6).Text)
        f.Close()
    End Sub
End Class
