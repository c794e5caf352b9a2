''' <summary>The PF forms, each opened by its menu item with an organisation picked.</summary>
<Collection("Program")>
Public Class PfTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' Wages are written to both Wages and GrossSalary, so each inserted month has a gross equal to
    ''' its wages.
    ''' </summary>
    Private Shared Sub Salary(employeeId As Integer, fy As String, month As String, wages As Double, pf As Double)
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,@p1,@p2,@p3,@p4,@p5,@p4)", FormsOrg.AssesseeNo, employeeId, fy, month, wages, pf)
    End Sub

    <Fact>
    Public Sub MonthlyChallanIsComputedFromTheSalariesAndSaved()
        FormsOrg.Open()
        Main.MonthlyChallanToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmChallanForEmployeePF
        ' The first four characters of the assessment year combo serve as the salary FY here and
        ' as the AY the saved challan is looked up by below.
        Dim fy = Left(f.cboAY.Text, 4)
        Salary(1, fy, "APR", 10000, 1200)
        Salary(2, fy, "APR", 12000, 1440)
        ' This May row belongs to another month, so April's totals must leave it out: 10000 +
        ' 12000 = 22000 from two members.
        Salary(2, fy, "MAY", 9000, 1080)
        f.cboMonth.SelectedIndex = 0
        Answering(Sub() f.btnNew.PerformClick())
        f.txtChallanBranch.Text = "ALL" ' as the branch picker leaves it with ALL checked
        Answering(Sub() f.btnFromComputation.PerformClick())
        Assert.Equal("22000", f.txtTotalWagesAC1.Text)
        Assert.Equal("2", f.txtTotalSubscriberAC1.Text)
        ' 12% of each wage from employee and employer; 8.33% of the employer's share goes to pension.
        Assert.Equal("2640", f.txtEmployeeContShare1.Text)
        ' 8.33% of 10000 is 833 and of 12000 is 999.6, which rounds to 1000, giving a pension
        ' share of 1833.
        Assert.Equal(CStr(833 + 1000), f.txtEmployerContShare2.Text)
        ' The employer's A/c 1 share is what remains of its 12%: 2640 - 1833 = 807.
        Assert.Equal(CStr(2640 - 1833), f.txtEmployerContShare1.Text)
        Answering(Sub() f.cmdSave1.PerformClick())
        ' The saved row is found by organisation, the same four-character year and the month name.
        Assert.Equal(22000.0, CDbl(Scalar("Select AC1Wages From [Employee Provident Fund Challan Details] Where AssesseeNo=@p0 And AY=@p1 And Month='APR'", FormsOrg.AssesseeNo, fy)))
        f.Close()
    End Sub

    <Fact>
    Public Sub Form10ListsTheMonthsLeaversAndSavesThem()
        FormsOrg.Open()
        ' The year is taken from the organisation index so the leaving date falls inside the
        ' financial year Form 10 works on.
        Dim fy = CInt(Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4))
        ' The date is stored as a dd/MM/yyyy string, 20 May of that year, which is what the Form
        ' No 10 row must hold after saving.
        Exec("Update [EmployeeInfo] Set LeavingDate=@p0 Where EmployeeId=2", "20/05/" & fy)
        Main.FormNo10ToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm10
        f.cboMonth.SelectedIndex = 1 ' MAY
        ' Only employee 2 left in May, so he fills the first row and the second stays empty; the
        ' double space in the name is kept as the grid shows it.
        Assert.Equal("Ravi  Shah", f.sprEmpInfo_Sheet1.Cells(0, 1).Text)
        Assert.Equal("", f.sprEmpInfo_Sheet1.Cells(1, 1).Text)
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        Assert.Equal("20/05/" & fy, Scalar("Select LeavingDate From [Form No 10 Info] Where AssesseeNo=@p0 And Month='MAY'", FormsOrg.AssesseeNo))
        f.cboMonth.SelectedIndex = 0
        ' April has no leavers, so switching back must clear the grid rather than keep May's rows.
        Assert.Equal("", f.sprEmpInfo_Sheet1.Cells(0, 1).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub KycDetailsSaveOnlyWellFormedNumbers()
        FormsOrg.Open()
        ' Marking employee 1 as PF applicable is what puts him in the KYC grid, which must then
        ' hold exactly one row.
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable) Values(1,@p0,1)", FormsOrg.AssesseeNo)
        Main.PFKYCDetails.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFUAN
        Dim sheet = f.sprKYC_Sheet1
        Assert.Equal(1, sheet.RowCount)
        ' Each set breaks one number while the others are blank: an 11-digit UAN, an Aadhaar
        ' number with a letter, and a 9-character PAN.
        For Each bad In {({"10012345678", "", ""}), ({"", "12345678901A", ""}), ({"", "", "ABCDE1234"})}
            sheet.Cells(0, 2).Text = bad(0) : sheet.Cells(0, 3).Text = bad(1) : sheet.Cells(0, 5).Text = bad(2)
            ' A refused save must not report Data Saved, whatever other message it shows.
            Assert.DoesNotContain("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        Next
        ' A 12-digit UAN, a 12-digit Aadhaar number and a ten-character PAN in lower case pass the
        ' checks.
        sheet.Cells(0, 2).Text = "100123456789" : sheet.Cells(0, 3).Text = "123456789012" : sheet.Cells(0, 5).Text = "abcde1234f"
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        Assert.Equal("100123456789", Scalar("Select UAN From [EmployeeInfo] Where EmployeeId=1"))
        ' The PAN comes back upper-cased, so the save normalises case before storing it.
        Assert.Equal("ABCDE1234F", Scalar("Select PAN From [EmployeeInfo] Where EmployeeId=1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub EcrFileHasALinePerMemberWithAUan()
        FormsOrg.Open()
        ' Only employee 1 gets a UAN, while both are made PF applicable below, so the ECR must
        ' drop the member without one.
        Exec("Update [EmployeeInfo] Set UAN='100123456789' Where EmployeeId=1")
        ' The organisation's year settings give the month list.
        Exec("Insert Into [Deductor FY Range Info](DeductorAssesseeNo,FinancialYear,MonthStartFrom,MonthEndAT,MonthOf,StartingYear,WeekStartFrom) Values(@p0,'2007','01','Month End',1,'APR','MON')", FormsOrg.AssesseeNo)
        ' One insert adds both members, reusing the organisation number for each row.
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable) Values(1,@p0,1),(2,@p0,1)", FormsOrg.AssesseeNo)
        Main.PFEReturnNew.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFEReturnNew
        Dim fy = Left(f.cboFinancialYear.Text, 4)
        Salary(1, fy, "APR", 10000, 1200)
        Salary(2, fy, "APR", 12000, 1440)
        f.cboMonth.Text = "APR"
        Answering(Sub() f.btnFillFromSalaryDetails.PerformClick())
        File.Delete(Path.Combine(AppContext.BaseDirectory, "ECR APR " & f.cboFinancialYear.Text & ".txt")) ' where the dialog saves; no overwrite question
        ' The second handler clicks the dialog's accept button, taking the default file name in
        ' the application folder.
        Dim messages = Answering(Sub() f.btnGenerateECRFile.PerformClick(), Sub(d) DirectCast(d.AcceptButton, Button).PerformClick())
        Dim created = messages.Single(Function(m) m.StartsWith("ECR file created at "))
        ' The file path is the text that follows the fixed prefix of the success message.
        Dim lines = File.ReadAllLines(created.Substring("ECR file created at ".Length))
        File.Delete(created.Substring("ECR file created at ".Length))
        ' Two members had April salaries, yet only the one with a UAN yields a line.
        Assert.Single(lines)
        ' Fields are separated by the three-character #~# marker; the UAN leads and the 10000 wage
        ' appears among the later fields.
        Dim fields = lines(0).Split({"#~#"}, StringSplitOptions.None)
        Assert.Equal("100123456789", fields(0))
        Assert.Contains("10000", fields)
        f.Close()
    End Sub

    <Fact>
    Public Sub AnEditOfASavedChallansInterestIsSavedOverIt()
        FormsOrg.Open()
        Main.MonthlyChallanToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmChallanForEmployeePF
        Dim fy = Left(f.cboAY.Text, 4)
        f.cboMonth.SelectedIndex = 0
        Answering(Sub() f.btnNew.PerformClick())
        f.txtTotalWagesAC1.Text = "20000"
        ' The first save creates the April challan with 20000 of wages.
        Answering(Sub() f.cmdSave1.PerformClick())
        ' The challan numbered as the upgraded database numbers it, and picked again from the month's list.
        Exec("Update [Employee Provident Fund Challan Details] Set ChallanSeqID='1' Where AssesseeNo=@p0", FormsOrg.AssesseeNo)
        f.cboMonth.SelectedIndex = 1
        ' Moving to May and back makes the form reload April's saved challan, which must show the
        ' same wages.
        f.cboMonth.SelectedIndex = 0
        Assert.Equal("20000", f.txtTotalWagesAC1.Text)
        ' Its interest is entered and saved over it.
        f.txtInterest10.Text = "150"
        Answering(Sub() f.cmdSave1.PerformClick())
        ' The interest must be stored in the existing April row, read back by organisation, year
        ' and month.
        Assert.Equal(150.0, CDbl(Scalar("Select Interest10 From [Employee Provident Fund Challan Details] Where AssesseeNo=@p0 And AY=@p1 And Month='APR'", FormsOrg.AssesseeNo, fy)))
        f.Close()
    End Sub

    <Fact>
    Public Sub InterestStaysInTheChallanTotalsWhenTheWagesAreEnteredAfterIt()
        FormsOrg.Open()
        Main.MonthlyChallanToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmChallanForEmployeePF
        f.cboMonth.SelectedIndex = 0
        Answering(Sub() f.btnNew.PerformClick())
        ' The interest amounts go in before any wages, so the later wage entries must recompute
        ' the totals without losing them.
        f.txtInterest10.Text = "100"
        f.txtInterest21.Text = "40"
        f.txtTotalWagesAc10.Text = "15000"
        f.txtTotalWagesAc21.Text = "15000"
        f.txtTotalWagesAC1.Text = "20000"
        ' Total 3 must carry Interest10's 100 on top of the two shares beside it.
        Assert.Equal(Val(f.txtEmployerContShare2.Text) + Val(f.txtEmployeeContShare2.Text) + 100, Val(f.txtPart1Total3.Text))
        ' Total 4 must carry Interest21's 40 on top of the employer's share.
        Assert.Equal(Val(f.txtEmployerContShare3.Text) + 40, Val(f.txtPart1Total4.Text))
        ' Total 6 sums its shares and admin charges plus both interest amounts, 100 + 40 = 140.
        Assert.Equal(Val(f.txtEmpoyerContShare4.Text) + Val(f.txtEmployeeContShare3.Text) + Val(f.txtADM3.Text) + 140, Val(f.txtPart1Total6.Text))
        f.Close()
    End Sub

    <Fact>
    Public Sub OnlyMembersUnder58CountForAccount10AboveTheWageCeiling()
        FormsOrg.Open()
        Main.MonthlyChallanToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmChallanForEmployeePF
        Dim fy = Left(f.cboAY.Text, 4)
        ' Asha is past 58; Ravi's date of birth is not recorded, so he counts as under 58.
        Exec("Update [EmployeeInfo] Set DOB='01/01/1940' Where EmployeeId=1")
        ' An empty DOB is a separate case from a missing row and must not rule the member out.
        Exec("Update [EmployeeInfo] Set DOB='' Where EmployeeId=2")
        Salary(1, fy, "APR", 20000, 2400)
        Salary(2, fy, "APR", 20000, 2400)
        f.cboMonth.SelectedIndex = 0
        Answering(Sub() f.btnNew.PerformClick())
        f.txtChallanBranch.Text = "ALL"
        Answering(Sub() f.btnFromComputation.PerformClick())
        ' Both members are counted for A/c 1 whatever their age.
        Assert.Equal("2", f.txtTotalSubscriberAC1.Text)
        Assert.Equal("1", f.txtTotalSubscriberAc10.Text)
        ' Only Ravi counts for A/c 10, and his 20000 is taken as 15000, the wage ceiling.
        Assert.Equal("15000", f.txtTotalWagesAc10.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub EcrOfAMember58ThisMonthHasNoPensionWagesNorShare()
        FormsOrg.Open()
        Exec("Update [EmployeeInfo] Set UAN='100123456789' Where EmployeeId=1")
        Exec("Insert Into [Deductor FY Range Info](DeductorAssesseeNo,FinancialYear,MonthStartFrom,MonthEndAT,MonthOf,StartingYear,WeekStartFrom) Values(@p0,'2007','01','Month End',1,'APR','MON')", FormsOrg.AssesseeNo)
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable) Values(1,@p0,1)", FormsOrg.AssesseeNo)
        Main.PFEReturnNew.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFEReturnNew
        Salary(1, Left(f.cboFinancialYear.Text, 4), "APR", 10000, 1200)
        f.cboMonth.Text = "APR"
        ' The month's start date from the form fixes the birth date below, so the case holds in
        ' whatever year the form defaults to.
        Dim monthStart = CDate(f.mskDateFrom.Text)
        ' A birthday on the 15th, 58 years before the month's start, makes Asha turn 58 partway
        ' through this month.
        Exec("Update [EmployeeInfo] Set DOB=@p0 Where EmployeeId=1", "15/" & monthStart.ToString("MM") & "/" & (monthStart.Year - 58)) ' Asha turns 58 this month
        Answering(Sub() f.btnFillFromSalaryDetails.PerformClick())
        ' The member's row is found by the UAN in column 1 instead of by position.
        Dim row = Enumerable.Range(0, f.sprECR_Sheet1.RowCount).First(Function(r) f.sprECR_Sheet1.Cells(r, 1).Text = "100123456789")
        Assert.Equal({"0", "0"}, {f.sprECR_Sheet1.Cells(row, 5).Text, f.sprECR_Sheet1.Cells(row, 8).Text}) ' pension wages and pension share
        f.Close()
    End Sub

    ''' <summary>In March 2021 (the last month of 2020-2021) a member eligible for ABRY has his EPS and employer shares
    ''' in the benefit totals, even when the organisation took part in PMGKY.</summary>
    <Fact>
    Public Sub AbryBenefitOfMarch2021CountsAllThreeShares()
        FormsOrg.Open()
        Exec("Update [EmployeeInfo] Set UAN='100123456789', AadhaarNo='123456789012', EligibleForABRY=1 Where EmployeeId=1")
        Exec("Insert Into [Deductor FY Range Info](DeductorAssesseeNo,FinancialYear,MonthStartFrom,MonthEndAT,MonthOf,StartingYear,WeekStartFrom) Values(@p0,'2007','01','Month End',1,'APR','MON')", FormsOrg.AssesseeNo)
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable) Values(1,@p0,1)", FormsOrg.AssesseeNo)
        ' The salary is filed under FY 2020 with no PF deducted, for March of the 2020-2021 year
        ' picked below.
        Salary(1, "2020", "MAR", 10000, 0)
        ' The shared flag is set before the form opens, so the form reads it while it loads and
        ' fills the return.
        BrivoTra.TPFormMain.blnOrgEligibleForPMGKY = True ' as the organisation's PMGKY box sets it
        Try
            Main.PFEReturnNew.PerformClick()
            Dim f = BrivoTra.My.MyProject.Forms.frmPFEReturnNew
            f.cboFinancialYear.Text = "2020-2021"
            f.cboMonth.Text = "MAR"
            Answering(Sub() f.btnFillFromSalaryDetails.PerformClick())
            Answering(Sub() f.btnSave.PerformClick())
            f.cboMonth.Text = "FEB"
            ' Moving to February and back makes the form load the saved March return and recompute
            ' its benefit totals.
            f.cboMonth.Text = "MAR" ' the saved return read back, with its totals
            ' With one member, the benefit totals must equal row 0's EPS and employer share cells.
            Assert.Equal({f.sprECR_Sheet1.Cells(0, 8).Text, f.sprECR_Sheet1.Cells(0, 9).Text}, {f.txtTotalEPSContributionAc10Benefit.Text, f.txtEmployerShare1Ac1Benefit.Text})
            Assert.NotEqual("0", f.txtEmployerShare1Ac1Benefit.Text)
            f.Close()
        Finally
            ' Resetting the shared flag in Finally keeps later tests in the collection from
            ' running with PMGKY on, even when an assertion fails.
            BrivoTra.TPFormMain.blnOrgEligibleForPMGKY = False
        End Try
    End Sub
End Class
