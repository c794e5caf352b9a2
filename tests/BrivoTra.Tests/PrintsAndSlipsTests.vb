Imports BrivoTra

''' <summary>
''' The gratuity forms' Print through the print settings dialog, the nominee blocks of Forms F and G, Form J's saved
''' row and names and Form N's employer address, in the organisation of FormsOrg; Ravi Shah (employee 2) has three nominees.
''' </summary>
<Collection("Program")>
Public Class GratuityPrintAndSlipTests
    ''' <summary>
    ''' My.Forms hands out its default instance, so this is the same main form whose menu items open
    ''' each form below.
    ''' </summary>
    Private ReadOnly Main As frmTaxProMainForm = Global.BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' Gives employee 2 three nominee rows, numbered 1 to 3, with shares of 50, 30 and 20 that add
    ''' to 100. The second and third carry the ages and shares the Form G test expects in blocks 2
    ''' and 3. It is called after FormsOrg.Open, so the rows belong to that organisation's deductor.
    ''' </summary>
    Private Shared Sub Nominees()
        ' Each array holds the nominee number, name, relationship, age and share, bound to @p1 to
        ' @p5 in that order.
        For Each n In {({1, "Meera Shah", "Wife", "38", "50"}), ({2, "Kiran Shah", "Son", "12", "30"}), ({3, "Asha Shah", "Mother", "64", "20"})}
            Exec("Insert Into [GratuityNomineeDetails](EmployeeID,DeductorID,NomineeID,NomineeName,NomineeAddress,NomineeRelationship,NomineeAge,NomineeGratuityProportion) Values(2,@p0,@p1,@p2,'2 Lane Wakad',@p3,@p4,@p5)",
                 FormsOrg.DeductorId, n(0), n(1), n(2), n(3), n(4))
        Next
    End Sub

    <Fact>
    Public Sub FormAPrintPrintsTheFormItHandsToThePrintSettings()
        FormsOrg.Open()
        Main.FormAToolStripMenuItem.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormA
        f.txtEstablishmentName.Text = "Acme Works"
        ' The print is read back as text from this file beside the test binaries. Deleting it
        ' first keeps an earlier run's output from passing the check.
        Dim printed = Path.Combine(AppContext.BaseDirectory, "FormA.print.txt")
        File.Delete(printed)
        f.btnPrint.PerformClick()
        Dim p = Global.BrivoTra.My.MyProject.Forms.frmPrint
        ' The print button on the print settings form opens one more dialog, which the handler
        ' accepts through its AcceptButton. Afterwards the print settings form must be hidden.
        Answering(Sub() p.cmdPrint.PerformClick(), Sub(d) d.AcceptButton.PerformClick())
        Assert.Contains("Acme Works", File.ReadAllText(printed))
        Assert.False(p.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub FormFPutsTheSecondNomineesAgeAndShareInItsOwnBlock()
        FormsOrg.Open()
        Main.FormFToolStripMenuItem.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormF
        f.cboEmployeeName.SelectedIndex = 1
        ' The nominees as typed into the grid: name, address, relationship, age, share.
        For Each n In {({1, "Kiran Shah", "Son", "12", "30"}), ({2, "Asha Shah", "Mother", "64", "20"})}
            ' Rows 1 and 2 take the second and third nominees, and row 0 is left as it is. Column
            ' c picks the matching field from the inline array, so c = 3 writes the age and c = 4
            ' the share.
            For c = 0 To 4
                f.sprNominee_Sheet1.Cells(CInt(n(0)), c).Text = CStr({n(1), "Wakad", n(2), n(3), n(4)}(c))
            Next
        Next
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        ' Block 2 must show 12 and 30, and block 3 must show 64 and 20. A nominee's age or share
        ' landing in another block fails here.
        Assert.Equal({"12", "30", "64", "20"}, {"txtAgeOfNominee2", "txtProportion2", "txtAgeOfNominee3", "txtProportion3"}.Select(Function(n) FormsOrg.Text(report, n)))
        f.Close()
    End Sub

    <Fact>
    Public Sub FormGPutsTheSecondNomineesAgeAndShareInItsOwnBlock()
        FormsOrg.Open()
        ' Unlike Form F, the nominees come from the rows Nominees inserts, so they are written
        ' before the menu opens the form.
        Nominees()
        Main.FormGToolStripMenuItem.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormG
        f.cboEmployeeName.SelectedIndex = 1
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal({"12", "30", "64", "20"}, {"txtAgeOfNominee2", "txtProportion2", "txtAgeOfNominee3", "txtProportion3"}.Select(Function(n) FormsOrg.Text(report, n)))
        f.Close()
    End Sub

    <Fact>
    Public Sub FormJShowsItsSavedRowWhenTheEmployeeIsPickedAgain()
        FormsOrg.Open()
        Nominees()
        Main.FormJToolStripMenuItem.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormJ
        f.cboEmployeeName.SelectedIndex = 1
        ' Index 1 is the second nominee, whose name and relationship must come back after the
        ' reload.
        f.cboApplicantNominee.SelectedIndex = 1
        f.txtTotalWages.Text = "15000" : f.txtReferenceNo.Text = "J-9"
        Answering(Sub() f.btnSave.PerformClick())
        ' Picking another employee clears the fields, as the empty reference number shows. Picking
        ' index 1 again must refill them from the saved row, and lblFiilFromSave marks that
        ' refill.
        f.cboEmployeeName.SelectedIndex = 0
        Assert.Equal("", f.txtReferenceNo.Text)
        f.cboEmployeeName.SelectedIndex = 1
        Assert.Equal({"15000", "J-9", "Kiran Shah", "Son"}, {f.txtTotalWages.Text, f.txtReferenceNo.Text, f.cboApplicantNominee.Text, f.cboRelationship.Text})
        Assert.True(f.lblFiilFromSave.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub FormJPreviewNamesTheEmployeeApartFromTheNomineeApplying()
        FormsOrg.Open()
        Nominees()
        Main.FormJToolStripMenuItem.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormJ
        f.cboEmployeeName.SelectedIndex = 1
        f.cboApplicantNominee.SelectedIndex = 1
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        ' The applicant is the nominee picked at index 1, while both employee-name fields hold the
        ' employee. StartsWith allows more of the name after its first word.
        Assert.Equal("Kiran Shah", FormsOrg.Text(report, "txtApplicantName"))
        Assert.StartsWith("Ravi", FormsOrg.Text(report, "txtEmployeeName"))
        Assert.StartsWith("Ravi", FormsOrg.Text(report, "txtEmployeeNameFull"))
        f.Close()
    End Sub

    <Fact>
    Public Sub FormJOpensForAnOrganisationWithNoEmployeesYet()
        FormsOrg.Open()
        ' With every employee of the organisation removed, the form must still open, with an empty
        ' employee list and the establishment name filled from the organisation.
        Exec("Delete From [EmployeeInfo] Where DeductorId=@p0", FormsOrg.DeductorId)
        Main.FormJToolStripMenuItem.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormJ
        Assert.True(f.Visible)
        Assert.Equal(0, f.cboEmployeeName.Items.Count)
        Assert.StartsWith("Acme Works", f.txtEstablishmentName.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FormNAnnexureGivesTheWholeEmployerAddress()
        FormsOrg.Open()
        Main.FormNToolStripMenuItem.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormN
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        ' The comma and space after the second part show that more of the address follows. The
        ' next check requires the annexure's field to equal the report's other employer address
        ' field.
        Assert.StartsWith("1 Mill Road, Bhosari, ", FormsOrg.Text(report, "txtAddressOfEmployer"))
        Assert.Equal(FormsOrg.Text(report, "txtEmployerAddress"), FormsOrg.Text(report, "txtAddressOfEmployer"))
        f.Close()
    End Sub
End Class

''' <summary>The MIS reports (new) screen's own buttons on its designation-wise list, in the test organisation (see Org).</summary>
<Collection("Program")>
Public Class MisReportNewButtonTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Org.Ready runs before every test in the class.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    ''' <summary>The screen as its menu opens it, with the designation-wise employee list on it.</summary>
    Private Shared Function DesignationWise() As frmMISReportNew
        ' The menu's click handler is run by its name, and then the designation-wise item fills
        ' the report. Every test below starts from this state.
        RunMenu("MISReportsNewToolStripMenuItem6_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReportNew
        f.DesignationWiseToolStripMenuItem1.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' Reads one field of the saved layout row for a report column, keyed by the organisation and
    ''' the column's name. It returns Object, which the tests convert with CDbl or CBool.
    ''' </summary>
    Private Shared Function Saved(column As String, field As String) As Object
        Return Scalar("Select " & field & " From [Report Structure Settings] Where DeductorAssesseeNo=@p0 And ColumnName=@p1", Org.AssesseeNo, column)
    End Function

    <Fact>
    Public Sub DesignationWiseListEndsAtItsTotalRow()
        ' The "Father's Name" column does not break the filter for its saved layout, so the list is cut to its rows.
        Dim f = DesignationWise()
        Dim sh = f.sprReport_Sheet1
        Assert.Equal("DesignationWise Employee Report", f.lblHeading.Text)
        Assert.Equal("Clerk", sh.Cells(0, 0).Text)
        ' Equal counts mean no blank rows follow the last filled row. The bound of 30 shows the
        ' list was cut to its data.
        Assert.Equal(sh.NonEmptyRowCount, sh.RowCount)
        Assert.True(sh.RowCount < 30)
    End Sub

    <Fact>
    Public Sub PrintAsksForTheHeadingAndPrintsTheSheet()
        Dim f = DesignationWise()
        ' Printing writes the sheet as HTML to this fixed file in the temp folder. The file is
        ' deleted first, so only this print can pass the check.
        Dim printed = Path.Combine(Path.GetTempPath(), "TaxPro EnterPrize.html")
        File.Delete(printed)
        Dim asked As String = Nothing
        ' The click opens a dialog asking for the heading. The handler records the text shown in
        ' its first TextBox before accepting, so the default heading can be checked.
        Answering(Sub() f.btnPrint.PerformClick(), Sub(d)
                                                       asked = d.Controls.OfType(Of TextBox)().First().Text ' the heading, to be changed
                                                       d.AcceptButton.PerformClick()
                                                   End Sub)
        Assert.Equal("DesignationWise Employee Report", asked)
        Assert.Contains("Emp1 Rao", File.ReadAllText(printed))
    End Sub
    <Fact>
    Public Sub PrintSettingShowsTheSettingsAndOkPrints()
        Dim f = DesignationWise()
        Dim printed = Path.Combine(Path.GetTempPath(), "TaxPro EnterPrize.html")
        File.Delete(printed)
        ' The settings panel opens first. Its OK button then prints the sheet and hides the panel,
        ' and the dialog the print raises is accepted.
        f.butPrintSetting.PerformClick()
        Assert.True(f.pnlPrintSetting.Visible)
        Answering(Sub() f.cmdOk.PerformClick(), Sub(d) d.AcceptButton.PerformClick())
        Assert.False(f.pnlPrintSetting.Visible)
        Assert.Contains("Emp1 Rao", File.ReadAllText(printed))
    End Sub

    <Fact>
    Public Sub ExportWritesTheReportToTheWorkbookChosen()
        Dim f = DesignationWise()
        Dim book = Path.Combine(Path.GetTempPath(), "designations.xls")
        File.Delete(book)
        ' ChooseFile answers the file dialog with the workbook path, and "Yes" is passed as a
        ' further answer. Answering returns the message text, which must name the workbook.
        Assert.Contains("Sheet Successfully exported on designations.xls", Answering(Sub() f.btnExport1.PerformClick(), Sub(d) ChooseFile(d, book), "Yes"))
        Assert.True(New FileInfo(book).Length > 0)
    End Sub

    <Fact>
    Public Sub CustomizeListsTheColumnsAndApplySavesTheRowHeight()
        Dim f = DesignationWise()
        f.btnCustomize.PerformClick()
        Assert.True(f.pnlCustomize.Visible)
        Assert.Equal("Father's Name", f.sprColumnList_Sheet1.Cells(3, 0).Text)
        f.txtRowHeight.Text = "25"
        f.btbApplyReportSettings.PerformClick()
        ' The row height is read back from the saved row of the Emp.ID column.
        Assert.Equal(25.0, CDbl(Saved("Emp.ID", "ReportRowHeight")))
    End Sub

    <Fact>
    Public Sub SaveSettingsKeepsTheColumnsAsShown()
        Dim f = DesignationWise()
        ' Report column 3 is the one listed as Father's Name, so its saved visible value is the
        ' one expected to turn false.
        f.sprReport_Sheet1.Columns(3).Visible = False
        f.btnSaveSettings.PerformClick()
        Assert.False(CBool(Saved("Father's Name", "ColumnVisibleValue")))
        Assert.True(CBool(Saved("Employee Name", "ColumnVisibleValue")))
        Assert.False(f.pnlCustomize.Visible)
        ' The report is built again with the saved layout.
        f.DepartmentWiseToolStripMenuItem1.PerformClick()
        f.DesignationWiseToolStripMenuItem1.PerformClick()
        Assert.False(f.sprReport_Sheet1.Columns(3).Visible)
    End Sub

    <Fact>
    Public Sub FormatShowsTheCellFormatSettingsWithTheFonts()
        Dim f = DesignationWise()
        f.btnFormat.PerformClick()
        Assert.True(f.pnlFormatCells.Visible)
        Assert.NotEmpty(f.cboCellFont.Items)
    End Sub
End Class

''' <summary>The Maharashtra professional tax return and the bonus forms, opened by their menu items in the organisation of FormsOrg.</summary>
<Collection("Program")>
Public Class ProfessionTaxAndBonusSlipTests
    Private ReadOnly Main As frmTaxProMainForm = Global.BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' Takes the first four characters of the financial year picked on the organisation list. The
    ''' structure and salary rows are stored under this value.
    ''' </summary>
    Private Shared Function Year() As String
        Return Left(Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
    End Function

    <Fact>
    Public Sub MaharashtraReturnStoresTheRs175SlabCount()
        FormsOrg.Open()
        ' A branch in the state, with every employee of the organisation moved to it, puts both
        ' salaries inside the Maharashtra return.
        Exec("Insert Into [Employee Branch Info](DeductorAssesseeNo,BranchName,State) Values(@p0,'Pune','MAHARASHTRA')", FormsOrg.AssesseeNo)
        Exec("Update [EmployeeInfo] Set Branch='Pune' Where DeductorId=@p0", FormsOrg.DeductorId)
        ' PTApplicable '1' on the GrossSalary head makes the gross salary the amount the tax is
        ' charged on.
        Exec("Insert Into [Deductor Salary Structure](AssesseeNo,DeductorId,FinancialYear,SalaryDetails,PTApplicable) Values(@p0,@p1,@p2,'GrossSalary','1')", FormsOrg.AssesseeNo, FormsOrg.DeductorId, Year())
        ' Employee 1 earns 20000 with 200 of tax and employee 2 earns 9000 with 175, so each of
        ' the two taxed slabs holds one employee.
        For Each s In {({1, 20000, 200}), ({2, 9000, 175})}
            Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,ActualWorkingDays,WorkingDays,PT) Values(@p0,@p1,@p2,'APR',@p3,30,30,@p4)", FormsOrg.AssesseeNo, s(0), Year(), s(1), s(2))
        Next
        Main.MAHARASHTRAToolStripMenuItem.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormProfessionTax
        Dim t = f.sprTaxesOnEmployments_Sheet1, m = f.sprEmployeeMonthly_Sheet1
        Assert.Equal("1", t.Cells(3, 2).Text) ' the employee taxed Rs.175
        f.butSave1.PerformClick()
        ' Each slab's count is stored less the monthly sheet's total for it, the Rs.175 slab in its own column.
        Assert.Equal(CStr(Val(t.Cells(3, 2).Text) - Val(m.Cells(12, 3).Text)), CStr(Scalar("Select Emp7500 From [ProfessionTax] Where AssesseeNo=@p0 And ReturnPeriod='APR'", FormsOrg.AssesseeNo)))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub BonusFormAComputesTheAllocableSurplus()
        FormsOrg.Open()
        Main.mnuBonusForm.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormsPBAct
        Dim a = f.SprFormA_Sheet1
        ' Rows 1, 3 and 4 of column 1 leave an available surplus of 500000 - 20000 - 30000 =
        ' 450000.
        a.Cells(1, 1).Text = "500000"
        a.Cells(3, 1).Text = "20000" : a.Cells(4, 1).Text = "30000"
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        ' 60 per cent of the available surplus of 450000.
        Assert.Equal("270000", a.Cells(8, 1).Text)
        Assert.Equal(270000.0, CDbl(Scalar("Select AllocableSurplusAmt From [FormNoA_PBAct] Where AssesseeNo=@p0 And FY=@p1", FormsOrg.AssesseeNo, Year())))
        f.Close()
    End Sub
End Class
