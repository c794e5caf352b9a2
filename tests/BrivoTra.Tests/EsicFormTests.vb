Imports CrystalDecisions.CrystalReports.Engine

''' <summary>The ESIC declaration and return forms, each opened by its menu item with an organisation picked.</summary>
<Collection("Program")>
Public Class EsicFormTests
    ''' <summary>
    ''' The main window's default instance. Each test clicks one of its menu items, so the form
    ''' opens the way a user opens it and runs its own load code.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm
    ''' <summary>
    ''' The name has two spaces because the lists join first, middle and last name, and OpenOrg
    ''' leaves the middle name blank. FindStringExact only matches the name in exactly this form.
    ''' </summary>
    Private Const Meera As String = "Meera  Iyer"

    ''' <summary>The organisation of FormsOrg, and an employee of it with an assessee number of her own.</summary>
    Private Shared Sub OpenOrg()
        FormsOrg.Open()
        ' Employee 3 is given assessee number 7003. Later checks find her rows by EmployeeID=3 or
        ' AssesseeNo=7003, so these two numbers tie the inserts to the assertions.
        Exec("Insert Into [EmployeeInfo](DeductorId,EmployeeId,AssesseeNo,FirstName,LastName,JoinDate,DOB,Sex,FatherName,EmpID) Values(@p0,3,7003,'Meera','Iyer','01/04/2020','01/01/1995','Female','Suresh','E3')", FormsOrg.DeductorId)
        ' As the employee form saves them: a blank middle name, which the lists join into the name.
        Exec("Update [EmployeeInfo] Set MiddleName='' Where DeductorId=@p0", FormsOrg.DeductorId)
    End Sub

    ''' <summary>The report as the stand-in puts it out in text: its text objects, parameters and rows.</summary>
    Private Shared Function Content(report As ReportDocument) As String
        ' The report is exported to a temporary file as plain text and read back whole. A value
        ' can then be found anywhere in it, rows included, and not only in a text object looked up
        ' by name.
        Dim file = Path.GetTempFileName()
        report.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.Text, file)
        Return IO.File.ReadAllText(file)
    End Function

    Private Shared Function Year() As String
        ' Takes the first four characters of the financial year chosen on the organisation index.
        ' Salary rows are stored under this text and the Form 5 period dates end in it, so the
        ' tests hold for whatever year is selected.
        Return Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
    End Function

    <Fact>
    Public Sub Form2FamilyIsSavedReloadedAndPreviewed()
        OpenOrg()
        Main.mnuAdditionInFamilyMembers.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm2
        ' Picking the employee loads her saved family into the grid. Nothing is saved for her yet,
        ' so the rows start empty.
        f.cboEmpname.SelectedIndex = f.cboEmpname.FindStringExact(Meera)
        f.SprFamily_Sheet1.Cells(0, 0).Text = "Kavya" : f.SprFamily_Sheet1.Cells(0, 2).Text = "Daughter" : f.SprFamily_Sheet1.Cells(0, 4).Value = True
        f.SprFamily_Sheet1.Cells(2, 0).Text = "Arjun" ' the blank row between is not saved
        Assert.Contains("Form Saved.", Answering(Sub() f.btnSave.PerformClick()))
        ' Two rows are saved for employee 3, Kavya and Arjun; the empty row 1 between them is
        ' dropped.
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [FormNo 2 Details] Where EmployeeID=3")))
        ' Switching to an employee with no saved family must blank the grid. That proves the
        ' reload below comes from the table and not from what was left on screen.
        f.cboEmpname.SelectedIndex = f.cboEmpname.FindStringExact("Asha  Rao")
        Assert.Equal("", f.SprFamily_Sheet1.Cells(0, 0).Text)
        f.cboEmpname.SelectedIndex = f.cboEmpname.FindStringExact(Meera)
        Assert.True(f.lblFiilFromSave.Visible)
        ' On reload the rows close up: Arjun, typed in row 2, comes back in row 1 because the
        ' blank row was never stored.
        Assert.Equal({"Kavya", "Arjun"}, {f.SprFamily_Sheet1.Cells(0, 0).Text, f.SprFamily_Sheet1.Cells(1, 0).Text})
        ' The designation is typed after the reload and reaches the report without another save,
        ' so the preview takes it from the screen.
        f.txtDesignation.Text = "Fitter"
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.IsType(Of BrivoTra.FormNo2ESIC)(report)
        Assert.Equal("Fitter", FormsOrg.Text(report, "txtDesignation"))
        ' A family row and its residing tick are put out as the report's rows.
        Assert.Contains("Daughter", Content(report))
        Assert.Contains("Yes", Content(report))
        Answering(Sub() f.btnDelete.PerformClick())
        ' The count of 0 covers Arjun's row as well as the first one: delete removes every family
        ' row of employee 3, not just the row shown.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [FormNo 2 Details] Where EmployeeID=3")))
        Assert.Equal("", f.SprFamily_Sheet1.Cells(0, 0).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Form2PrintSettingsSavedAreShownOnTheNextPrint()
        OpenOrg()
        Main.mnuAdditionInFamilyMembers.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm2
        f.cboEmpname.SelectedIndex = f.cboEmpname.FindStringExact(Meera)
        ' Print opens the print settings dialog for this form.
        f.btnPrint.PerformClick()
        Dim p = BrivoTra.My.MyProject.Forms.frmPrint
        p.ctlTopMargin.Value = 12.5D
        ' Setting Value in code moves no focus, so the Leave handler is raised by name; otherwise
        ' the dialog's leave handling would not run on the new margin.
        Raise(p, "ctlTopMargin_Leave", EventArgs.Empty)
        ' OK keeps the settings. The second Print must then show 12.5 again, read back from what
        ' was kept.
        p.cmdOk.PerformClick()
        f.btnPrint.PerformClick()
        ' The dialog is taken again from My.Forms, so the check is on the dialog as the second
        ' Print shows it.
        p = BrivoTra.My.MyProject.Forms.frmPrint
        Assert.Equal(12.5D, p.ctlTopMargin.Value)
        p.cmdCancel.PerformClick()
        f.Close()
    End Sub

    <Fact>
    Public Sub Form01AFactoryInformationIsSavedReloadedAndPreviewed()
        OpenOrg()
        Main.mnuAnnualFactoryInformation.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm01AESIC
        ' With nothing saved, the establishment name is filled from the organisation. StartsWith
        ' allows for anything after the name.
        Assert.StartsWith("Acme Works", f.txtEstName.Text)
        f.txtEmployarCode.Text = "31000123450001001"
        ' One proprietor row and one power row are enough to show that the two child grids are
        ' written and read back.
        f.SprProprietor_Sheet1.Cells(0, 0).Text = "R. Mehta" : f.SprProprietor_Sheet1.Cells(0, 1).Text = "Partner"
        f.SprPower_Sheet1.Cells(0, 0).Text = "HT" : f.SprPower_Sheet1.Cells(0, 1).Text = "55"
        Assert.Contains("Form Saved.", Answering(Sub() f.btnSave.PerformClick()))
        ' The first power connection is kept in the particulars row too.
        Assert.Equal("HT", Scalar("Select PowerConnection From [FormNo1A_ESIC] Where AssesseeNo=@p0", FormsOrg.AssesseeNo))
        f.Close()
        ' The form is closed and reopened through the menu, so the values checked below come from
        ' the tables and not from the still-open form.
        Main.mnuAnnualFactoryInformation.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmForm01AESIC
        Assert.Equal("31000123450001001", f.txtEmployarCode.Text)
        Assert.Equal("R. Mehta", f.SprProprietor_Sheet1.Cells(0, 0).Text)
        Assert.Equal("55", f.SprPower_Sheet1.Cells(0, 1).Text)
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("31000123450001001", FormsOrg.Text(report, "txtEmployarCode"))
        Assert.Contains("R. Mehta", Content(report))
        ' Delete drops the information and its rows; the organisation's details come back.
        f.btnDelete.PerformClick()
        ' Only the proprietor table is counted. The blank employer code and the hidden label show
        ' that the particulars are gone from the form too.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [FormNo1A_ESIC_Proprietor] Where AssesseeNo=@p0", FormsOrg.AssesseeNo)))
        Assert.Equal("", f.txtEmployarCode.Text)
        Assert.False(f.lblFiilFromSave.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub Form3ListsTheForm1DeclarationsUntilItIsSaved()
        OpenOrg()
        ' A Form 1 declaration under 7003, Meera's assessee number, gives the return its one
        ' listed row before anything is saved.
        Exec("Insert Into [FormNo1_ESIC](Name,FatherName,InsuranceNo,AssesseeNo) Values('Meera Iyer','Suresh','3100456789',7003)")
        Main.mnuReturnOfDeclaration.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm3ESIC
        ' Columns 0 to 4 hold the serial number, name, employee id 3, father's name and insurance
        ' number, taken from the declaration and the employee row.
        Assert.Equal({"1", "Meera Iyer", "3", "Suresh", "3100456789"}, Enumerable.Range(0, 5).Select(Function(c) f.SprEmployees_Sheet1.Cells(0, c).Text))
        f.txtLocalOffice.Text = "Pimpri"
        ' The insurance number is changed in the grid so the reload can tell the saved return
        ' (3100999999) from the declaration (3100456789).
        f.SprEmployees_Sheet1.Cells(0, 4).Text = "3100999999"
        Assert.Contains("Form Saved.", Answering(Sub() f.btnSave.PerformClick()))
        f.Close()
        Main.mnuReturnOfDeclaration.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmForm3ESIC
        Assert.Equal("Pimpri", f.txtLocalOffice.Text)
        Assert.Equal("3100999999", f.SprEmployees_Sheet1.Cells(0, 4).Text)
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("Pimpri", FormsOrg.Text(report, "txtLocalOffice"))
        Assert.Contains("3100999999", Content(report))
        ' Deleted, the return is listed from the Form 1 declarations again.
        f.btnDelete.PerformClick()
        ' After delete the grid shows the declaration's number again and the local office is
        ' blank.
        Assert.Equal("3100456789", f.SprEmployees_Sheet1.Cells(0, 4).Text)
        Assert.Equal("", f.txtLocalOffice.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Form5ReturnIsComputedFromTheSalariesSavedAndPreviewed()
        OpenOrg()
        ' Only employee 1 gets an ESIC number, and it appears as the first column of her row
        ' below.
        Exec("Insert Into [Employee ESIC Details](DeductorAssesseeNo,EmployeeID,ESICID) Values(@p0,1,'3100111111')", FormsOrg.AssesseeNo)
        ' Each row gives employee, month, working days, gross salary and ESIC deducted. Employee
        ' 2's April row has 0 ESIC, and October falls in the second half year.
        For Each row In {({1, "APR", 30, 15000, 113}), ({1, "MAY", 31, 16000, 120}), ({2, "APR", 30, 30000, 0}), ({1, "OCT", 31, 16000, 120})}
            Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,ActualWorkingDays,GrossSalary,ESIC) Values(@p0,@p1,@p2,@p3,@p4,@p5,@p6)", FormsOrg.AssesseeNo, row(0), Year(), row(1), row(2), row(3), row(4))
        Next
        Main.mnuReturnOfContributions.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm5
        ' April to September: only the employee with ESIC deducted, days, wages, contribution and daily average.
        Assert.Equal({"3100111111", "Asha  Rao", "61", "31000", "233", "508.2"}, Enumerable.Range(0, 6).Select(Function(c) f.SprInsured_Sheet1.Cells(0, c).Text))
        ' Row 1 is empty because there is only one insured person in the first half.
        Assert.Equal("", f.SprInsured_Sheet1.Cells(1, 1).Text)
        ' The challan grid starts at the first month of the period.
        Assert.Equal("APR", f.SprChallan_Sheet1.Cells(0, 0).Text)
        f.txtEmployerShare.Text = "1000"
        ' The total contribution is the employer share typed plus the employees' 233:
        ' 1000+233=1233.
        Assert.Equal("1233", f.txtTotalContr.Text)
        f.SprChallan_Sheet1.Cells(0, 2).Text = "1233"
        Assert.Contains("Form Saved.", Answering(Sub() f.btnSave.PerformClick()))
        ' The saved return is keyed by assessee number and the period start, 01/04 of the
        ' financial year.
        Assert.Equal("1233", Scalar("Select TotalAmtPaid From [FormNo 5] Where AssesseeNo=@p0 And PeriodFrom=@p1", FormsOrg.AssesseeNo, "01/04/" & Year()))
        ' The other half year is computed afresh, the saved one is shown again.
        f.cboPeriod.SelectedIndex = 1
        ' From October to March only the October row counts, so the employees' share is its 120
        ' alone.
        Assert.Equal("120", f.txtEmpShare.Text)
        Assert.False(f.lblFiilFromSave.Visible)
        ' Back on the first half, the saved return is loaded, including the amount paid entered in
        ' the challan grid.
        f.cboPeriod.SelectedIndex = 0
        Assert.True(f.lblFiilFromSave.Visible)
        Assert.Equal("1233", f.txtTotalAmtPaid.Text)
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        ' The first half ends on 30/09 of the same year as its 01/04 start.
        Assert.Equal("30/09/" & Year(), FormsOrg.Text(report, "txtPeriodTo"))
        Assert.Equal("1233", FormsOrg.Text(report, "txtTotalContr"))
        Assert.Contains("508.2", Content(report))
        f.Close()
    End Sub

    <Fact>
    Public Sub Form1DeclarationIsSavedReloadedPreviewedAndDeleted()
        OpenOrg()
        Main.mnuEsicDeclaration.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm1ESIC
        f.cboempName.SelectedIndex = f.cboempName.FindStringExact(Meera)
        f.txtInsuranceNo.Text = "3100456789"
        f.txtValidity.Text = "3 months"
        f.chkMarried.Checked = True
        ' One nominee row and one family row are entered; after the save only the nominee table is
        ' counted.
        f.sprNomineeDetails_Sheet1.Cells(0, 0).Text = "Suresh" : f.sprNomineeDetails_Sheet1.Cells(0, 1).Text = "Father"
        f.sprFamilyParticulars_Sheet1.Cells(0, 0).Text = "Kavya"
        f.btnSave.PerformClick()
        Assert.Equal("M", Scalar("Select MaritalStatus From [FormNo1_ESIC] Where AssesseeNo=7003"))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [FormNo1_ESIC_NomineeDetails] Where AssesseeNo=7003")))
        ' Picking Asha, who has no saved declaration here, must blank the insurance number before
        ' Meera's declaration is reloaded.
        f.cboempName.SelectedIndex = f.cboempName.FindStringExact("Asha  Rao")
        Assert.Equal("", f.txtInsuranceNo.Text)
        f.cboempName.SelectedIndex = f.cboempName.FindStringExact(Meera)
        Assert.Equal("3 months", f.txtValidity.Text)
        Assert.Equal("Father", f.sprNomineeDetails_Sheet1.Cells(0, 1).Text)
        ' The identity card's insurance number comes back equal to the one typed, though nothing
        ' was typed into that box itself.
        Assert.Equal("3100456789", f.txtIDCardInsNo.Text)
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.IsType(Of BrivoTra.FormNo1ESIC)(report)
        ' 7003 is Meera's assessee number, looked for in the exported text.
        Assert.Contains("7003", Content(report))
        ' Delete removes the declaration of the employee shown.
        Answering(Sub() f.btnDelete.PerformClick())
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [FormNo1_ESIC] Where AssesseeNo=7003")))
        ' The nominee rows go together with the declaration.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [FormNo1_ESIC_NomineeDetails] Where AssesseeNo=7003")))
        f.Close()
    End Sub

    <Fact>
    Public Sub Form1SavesAfterADeclarationWithAnEmptyFieldFailsToShow()
        OpenOrg()
        ' Asha's declaration has no father's name (NULL), which the form does not read.
        Exec("Insert Into [FormNo1_ESIC](AssesseeNo,InsuranceNo) Values(@p0,'3100111111')", FormsOrg.AssesseeNo)
        Main.mnuEsicDeclaration.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm1ESIC
        ' Loading Asha's row is where the form stops short on the NULL father's name. Any message
        ' it shows is answered so the test can go on to Meera.
        Answering(Sub() f.cboempName.SelectedIndex = f.cboempName.FindStringExact("Asha  Rao"))
        Answering(Sub() f.cboempName.SelectedIndex = f.cboempName.FindStringExact(Meera))
        f.txtInsuranceNo.Text = "3100456789"
        ' After that failed load, the save must still write Meera's row under 7003.
        Answering(Sub() f.btnSave.PerformClick())
        Assert.Equal("3100456789", Scalar("Select InsuranceNo From [FormNo1_ESIC] Where AssesseeNo=7003"))
        f.Close()
    End Sub

    <Fact>
    Public Sub FamilyDeclarationIsSavedReloadedAndDeleted()
        OpenOrg()
        Main.mnuESICFamilyDeclaration.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm1A
        f.cboEmpname.SelectedIndex = f.cboEmpname.FindStringExact(Meera)
        ' Column 1 takes the member's name and column 3 the relationship.
        f.SprDeclaration_Sheet1.Cells(0, 1).Text = "Kavya" : f.SprDeclaration_Sheet1.Cells(0, 3).Text = "Daughter"
        Assert.Contains("Form Saved.", Answering(Sub() f.btnSave.PerformClick()))
        f.cboEmpname.SelectedIndex = f.cboEmpname.FindStringExact("Asha  Rao")
        Assert.Equal("", f.SprDeclaration_Sheet1.Cells(0, 1).Text)
        f.cboEmpname.SelectedIndex = f.cboEmpname.FindStringExact(Meera)
        Assert.Equal("Daughter", f.SprDeclaration_Sheet1.Cells(0, 3).Text)
        f.btnDelete.PerformClick()
        ' All of employee 3's family declaration rows are gone after delete.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [FormFamilyDeclaration_ESIC_Details] Where EmployeeID=3")))
        f.Close()
    End Sub

    <Fact>
    Public Sub EsicFormsRefuseTheReportAfterTheTrial()
        OpenOrg()
        Main.mnuReturnOfDeclaration.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm3ESIC
        ' Preview windows already open are counted first, so the later check sees only new ones.
        Dim count = Application.OpenForms.OfType(Of BrivoTra.frmRepPreview)().Count()
        ' The flag is shared by the whole process. It is put back in Finally so the other tests of
        ' the Program collection can still preview.
        BrivoTra.TPFormMain.TrialVersionExpired = True
        Try
            Assert.Contains("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", Answering(Sub() f.btnPreview.PerformClick()))
        Finally
            BrivoTra.TPFormMain.TrialVersionExpired = False
        End Try
        ' No new preview window opens: the report is refused after the message.
        Assert.Equal(count, Application.OpenForms.OfType(Of BrivoTra.frmRepPreview)().Count())
        f.Close()
    End Sub
End Class
