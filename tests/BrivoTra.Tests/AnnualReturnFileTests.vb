''' <summary>Form 3A's return file: its rows carry the codes of the PF office picked from the shipped list.</summary>
<Collection("Program")>
Public Class AnnualReturnFileTests
    ''' <summary>
    ''' Employee 2 alone is set up with PF details and one April salary. The test builds Form 3A's
    ''' contributions from that salary, picks the Bandra office with code MH/BAN/12345, writes the
    ''' return file and checks its header row and its single member row.
    ''' </summary>
    <Fact>
    Public Sub ReturnFileRowsStartWithThePickedOfficesCodes()
        FormsOrg.Open()
        ' Every employee gets an AssesseeNo of 9000 plus their ID and an empty middle name, so the
        ' name field of the member row is expected to read just "Ravi Shah".
        Exec("Update [EmployeeInfo] Set AssesseeNo=9000+EmployeeId, MiddleName=''")
        ' Only employee 2 gets a PF row, with account '123', which is why exactly one member row
        ' follows the header.
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable,PFAccountNo) Values(2,@p0,1,'123')", FormsOrg.AssesseeNo)
        ' The first four characters of the chosen financial year are its start year; the second
        ' test adds 1 to this to date January.
        Dim fy = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' April wages of 10000 with PF of 1200, i.e. 12%. The member row must carry the 10000.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,2,@p1,'APR',10000,1200,10000)", FormsOrg.AssesseeNo, fy)
        ' The list ships beside the program; here the program's folder is the test runner's.
        File.Copy(Path.Combine(AppContext.BaseDirectory, "RegionCode.xml"), Path.Combine(Application.StartupPath, "RegionCode.xml"), True)
        BrivoTra.My.MyProject.Forms.frmTaxProMainForm.FormNo3AToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmAnnualReturn2
        Answering(Sub() f.btnBulkMonPayDet.PerformClick()) ' Ravi's May contribution from his April salary
        f.cboRegionOffice.SelectedIndex = f.cboRegionOffice.FindStringExact("Bandra (Mumbai)")
        f.txtCodeNo.Text = "MH/BAN/12345"
        ' The target is deleted first, so the lines read back can only come from the file this
        ' click writes.
        Dim target = Path.Combine(Path.GetTempPath(), "Form3A.txt")
        File.Delete(target)
        ' "Yes" answers the question and ChooseFile hands the save dialog the temp path.
        Dim messages = Answering(Sub() f.btnCreateReturnFile.PerformClick(), Sub(d) ChooseFile(d, target), answer:="Yes")
        Assert.Single(messages) ' only the question
        Dim lines = File.ReadAllLines(target)
        File.Delete(target)
        ' The code's slashes are dropped and 12345 is padded to seven digits: MH/BAN/12345 gives
        ' MHBAN0012345.
        Assert.StartsWith("MHBAN0012345000#~#", lines(0))
        Dim member = Assert.Single(lines.Skip(1)).Split({"#~#"}, StringSplitOptions.None)
        ' The account '123' is padded to ten digits, 0000000123, after the 12-character office and
        ' establishment part.
        Assert.Equal("MHBAN00123450000000123", member(0)) ' the office, the establishment and his account
        Assert.Equal({"10000", "Ravi Shah"}, {member(5), member(21)}) ' his wages; his name, with no middle name
        f.Close()
    End Sub

    ''' <summary>
    ''' A December salary of 12000 is the year's only wage. A contribution of 5000 filed under the
    ''' year before must not enter the header's total, which would otherwise read 17000.
    ''' </summary>
    <Fact>
    Public Sub ReturnFileTotalsTheChosenYearAndDatesJanuaryInTheFollowingYear()
        FormsOrg.Open()
        Exec("Update [EmployeeInfo] Set AssesseeNo=9000+EmployeeId, MiddleName=''")
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable,PFAccountNo) Values(2,@p0,1,'123')", FormsOrg.AssesseeNo)
        Dim fy = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,2,@p1,'DEC',12000,1440,12000)", FormsOrg.AssesseeNo, fy)
        File.Copy(Path.Combine(AppContext.BaseDirectory, "RegionCode.xml"), Path.Combine(Application.StartupPath, "RegionCode.xml"), True)
        BrivoTra.My.MyProject.Forms.frmTaxProMainForm.FormNo3AToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmAnnualReturn2
        Answering(Sub() f.btnBulkMonPayDet.PerformClick()) ' Ravi's January contribution from his December salary
        ' FY here is the start year minus one, so this May row belongs to the previous year and is
        ' left out of the total.
        Exec("Insert Into [Annual Return Contribution Info](AssesseeNo,FY,ContributionMonth,AmountOfWages,EPF,EPFDiff,PensionFund,EmployeeID) Values(@p0,@p1,'MAY',5000,600,184,416,2)", FormsOrg.AssesseeNo, (CInt(fy) - 1).ToString) ' the year before's
        f.cboRegionOffice.SelectedIndex = f.cboRegionOffice.FindStringExact("Bandra (Mumbai)")
        f.txtCodeNo.Text = "MH/BAN/12345"
        Dim target = Path.Combine(Path.GetTempPath(), "Form3A.txt")
        File.Delete(target)
        Answering(Sub() f.btnCreateReturnFile.PerformClick(), Sub(d) ChooseFile(d, target), answer:="Yes")
        Dim lines = File.ReadAllLines(target)
        File.Delete(target)
        ' Field 3 of the header is the wage total; splitting with StringSplitOptions.None keeps
        ' empty fields so the indexes hold.
        Assert.Equal("12000", lines(0).Split({"#~#"}, StringSplitOptions.None)(3)) ' the year's wages alone
        Dim member = Assert.Single(lines.Skip(1)).Split({"#~#"}, StringSplitOptions.None)
        ' January falls after the start year: a start year of 2025 gives "012026".
        Assert.Equal("01" & (CInt(fy) + 1), member(1))
        f.Close()
    End Sub
End Class
