Imports System.Reflection

''' <summary>
''' The organisation's own set-up screens reached from the organisation list and the Organisation Master menu: its PF /
''' ESIC details and its person responsible for TDS, read by the PF forms and the TDS certificates; and the rules of
''' the organisation list's Update and Export and of Organisation Settings' agency list and bonus option.
''' </summary>
<Collection("Program")>
Public Class OrganisationSetupTests

    ''' <summary>
    ''' Both private and public instance members are bound, so reflection reaches the handlers and
    ''' the field that frmDeductorOptions keeps non-public, such as sprContractorDetails_Leave and
    ''' blnRecruitementDetailChanged.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>
    ''' This is read through a property on every use rather than held in a field, so each test gets
    ''' the default instance that My.MyProject.Forms holds when the line runs, not one captured
    ''' earlier.
    ''' </summary>
    Private Shared ReadOnly Property Main As BrivoTra.frmTaxProMainForm
        Get
            Return BrivoTra.My.MyProject.Forms.frmTaxProMainForm
        End Get
    End Property

    ''' <summary>A fresh start with Acme Works added and picked from the list.</summary>
    Private Shared Sub StartWithAnOrganisation()
        OrganisationTests.Restart()
        OrganisationTests.AddOrganisation("Acme Works")
        ' Clearing and then setting the selection of item 0 makes it a real change, so the list's
        ' selection handling runs even if the newly added organisation was already selected.
        OrganisationTests.Org.lstAssesseeDisplay.Items(0).Selected = False
        OrganisationTests.Org.lstAssesseeDisplay.Items(0).Selected = True
    End Sub

    <Fact>
    Public Sub PfAndEsicCodesEnteredOnTheirScreenAreReadByThePfChallan()
        StartWithAnOrganisation()
        OrganisationTests.Org.btnDeductorPFESICDetails.PerformClick()
        Dim pf = BrivoTra.My.MyProject.Forms.frmDeductorPFESICDetails
        Assert.True(pf.Visible)
        pf.txtCodeNo.Text = "MHBAN0012345"
        pf.txtGroupCode.Text = "A1"
        pf.mskPFRegistrationDate.Text = "01/04/2020"
        pf.txtPFContributionRate.Text = "10"
        pf.mskESICRegDate.Text = "01/05/2020"
        pf.txtESICEmployeeContributionRate.Text = "0.75"
        ' The save must finish with nothing collected by Answering.
        Assert.Empty(Answering(Sub() pf.btnSave.PerformClick()))
        Dim assesseeNo = BrivoTra.TPFormMain.intDeductorAssesseeNo
        ' The row whose PFState is null is the one read back. Joining four columns with '|' checks
        ' all of them in one query, and the expected text fixes both their order and the rate's
        ' text form.
        Assert.Equal("MHBAN0012345|A1|01/04/2020|10", Scalar("Select CodeNo + '|' + GroupCode + '|' + PFRegistrationDate + '|' + Convert(nvarchar, PFContributionRate) From [Deductor PF Details] Where DeductorAssesseeNo=@p0 And PFState Is Null", assesseeNo))
        Assert.Equal(0.75, CDbl(Scalar("Select ESICEmployeeContributionRate From [Establishment ESIC Details] Where DeductorAssesseeNo=@p0 And ESICState Is Null", assesseeNo)))

        ' The challan is opened only after the save, so its establishment code and group number
        ' can come only from what the PF / ESIC screen stored.
        Answering(Sub() Main.MonthlyChallanToolStripMenuItem1.PerformClick())
        Dim challan = BrivoTra.My.MyProject.Forms.frmChallanForEmployeePF
        Assert.Equal("MHBAN0012345", challan.txtEstablishmentCode.Text)
        Assert.Equal("A1", challan.txtAccountGroupNo.Text)
        challan.Close()
    End Sub

    <Fact>
    Public Sub ThePersonResponsibleEnteredOnItsScreenIsReadByTheTdsCertificates()
        StartWithAnOrganisation()
        Main.TDSAuthorityDetailsToolStripMenuItem.PerformClick()
        Dim tds = BrivoTra.My.MyProject.Forms.frmTDSAuthorityDetails
        Assert.True(tds.Visible)
        tds.txtPersonResponsibleName.Text = "Ravi Kumar"
        tds.txtPersonResponsibleDesignation.Text = "Director"
        tds.txtPRPAN.Text = "ABCPK1234Q"
        tds.cboPRState.Text = "MAHARASHTRA"
        tds.cboDeductorType.Text = "Company"
        Assert.Empty(Answering(Sub() tds.btnSave.PerformClick()))
        Assert.Equal("Ravi Kumar|Director|ABCPK1234Q|MAHARASHTRA|Company", Scalar("Select PersonResponsibleName + '|' + PersonResponsibleDesignation + '|' + PRPAN + '|' + PRState + '|' + DeductorType From [TDS Authority Details] Where DeductorAssesseeNo=@p0", BrivoTra.TPFormMain.intDeductorAssesseeNo))
        ' The quarterly return and the certificates read the row the organisation list holds.
        Assert.Equal("Ravi Kumar", OrganisationTests.Org.TDSAuthority.Tables(0).Rows(0)("PersonResponsibleName"))

        ' Form 16's verification name is expected to come from the same person responsible.
        Answering(Sub() Main.Form16FY1112ToolStripMenuItem.PerformClick())
        Dim form16 = BrivoTra.My.MyProject.Forms.frmForm16New
        Assert.Equal("Ravi Kumar", form16.cboverificationName.Text)
        form16.Close()
    End Sub

    <Fact>
    Public Sub UpdateSavesTheChangedNameAddressAndCityAndListsThem()
        StartWithAnOrganisation()
        Dim org = OrganisationTests.Org
        ' Every step of the edit, from Update to Add/Update, runs inside one Answering call, and
        ' the empty result shows that nothing was collected anywhere in the sequence.
        Assert.Empty(Answering(Sub()
                                   org.cmdUpdateDeductor1.PerformClick()
                                   org.txtFirstName.Text = "Acme Engineering Works"
                                   org.txtAddress1.Text = "12 Mill Road"
                                   org.cboCity.Text = "NASHIK" ' a city that no earlier organisation in the list has
                                   org.cmdAddUpdateDeductor1.PerformClick()
                               End Sub))
        ' There is no Where clause, because the fresh start leaves Acme Works as the only
        ' DeductorInfo row.
        Assert.Equal("Acme Engineering Works|12 Mill Road|NASHIK", Scalar("Select FirstName + '|' + Address1 + '|' + City From [DeductorInfo]"))
        ' SubItems(1) of the first list item is expected to hold the organisation's name.
        Assert.Equal("Acme Engineering Works", org.lstAssesseeDisplay.Items(0).SubItems(1).Text)
        Assert.Equal("Acme Engineering Works", org.lblOrganisationName.Text)
    End Sub

    <Fact>
    Public Sub ExportOnTheGridMenuWritesTheGridToAFile()
        StartWithAnOrganisation()
        Dim org = OrganisationTests.Org
        org.radBankDetails.Checked = True
        org.sprBank_Sheet1.Cells(0, 0).Text = "State Bank"
        org.sprBank.Focus()
        ' The file is deleted first, so the assertions cannot pass on a workbook left over from an
        ' earlier run.
        Dim target = Path.Combine(Path.GetTempPath(), "OrgBanks.xls")
        File.Delete(target)
        ' The file dialog is given the target path, and "Yes" answers the prompt that follows the
        ' export.
        Answering(Sub() org.mnuExport.PerformClick(), Sub(d) ChooseFile(d, target), "Yes")
        ' The file is read as an HSSF (.xls) workbook. Every cell of every row that exists is
        ' searched, so the test does not depend on which cell the export puts the bank name in;
        ' GetRow returns Nothing for rows without cells, hence the filter.
        Using book As New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(target))
            Dim sheet = book.GetSheetAt(0)
            Assert.Contains("State Bank", Enumerable.Range(0, sheet.LastRowNum + 1).Where(Function(r) sheet.GetRow(r) IsNot Nothing).SelectMany(Function(r) sheet.GetRow(r).Cells.Select(Function(c) c.ToString())))
        End Using
        File.Delete(target)
    End Sub

    <Fact>
    Public Sub AnAgencyAndAContractorAreSavedAndListedAgain()
        StartWithAnOrganisation()
        OrganisationTests.Org.btnOrganisationSettings.PerformClick()
        Dim opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        ' The combo offers exactly these two types, in this order, and opens on Agency.
        Assert.Equal({"Agency", "Contractor"}, opts.cboRecruitementType.Items.Cast(Of String)())
        Assert.Equal("Agency", opts.cboRecruitementType.Text)
        Dim changed = GetType(BrivoTra.frmDeductorOptions).GetField("blnRecruitementDetailChanged", Flags)
        ' Each entry is "column:text". The texts contain no colon, so the second part of the split
        ' is the whole value.
        For Each cell In {"0:Prime Staffing", "6:MAHARASHTRA", "7:411001", "8:hr@prime.example", "9:9800000001"}
            opts.sprContractorDetails_Sheet1.Cells(0, CInt(cell.Split(":"c)(0))).Text = cell.Split(":"c)(1)
        Next
        ' The change flag is set directly before each save path, so the save sees the sheet as
        ' changed whatever the Text assignments above did.
        changed.SetValue(opts, True)
        ' The Agency row is saved through the Leave handler before the type is switched to
        ' Contractor, whose row is saved by Ok.
        GetType(BrivoTra.frmDeductorOptions).GetMethod("sprContractorDetails_Leave", Flags).Invoke(opts, {opts, EventArgs.Empty})
        opts.cboRecruitementType.Text = "Contractor"
        opts.sprContractorDetails_Sheet1.Cells(0, 0).Text = "Build Right Contractors"
        changed.SetValue(opts, True)
        Assert.Empty(Answering(Sub() opts.btnOk.PerformClick()))

        ' Reopening makes the sheet reload, so every value checked below is read back from
        ' storage.
        OrganisationTests.Org.btnOrganisationSettings.PerformClick()
        opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        ' Each column comes back where it was typed.
        Assert.Equal({"Prime Staffing", "MAHARASHTRA", "411001", "hr@prime.example", "9800000001"}, {0, 6, 7, 8, 9}.Select(Function(c) opts.sprContractorDetails_Sheet1.Cells(0, c).Text))
        opts.cboRecruitementType.Text = "Contractor"
        Assert.Equal("Build Right Contractors", opts.sprContractorDetails_Sheet1.Cells(0, 0).Text)
        ' N alone is typed text: it neither searches nor forgets the text searched last.
        Main.strSearchString = "Right"
        Dim asked = 0
        Answering(Sub() GetType(BrivoTra.frmDeductorOptions).GetMethod("sprContractorDetails_KeyDown", Flags).Invoke(opts, {opts, New KeyEventArgs(Keys.N)}),
                  Sub(d)
                      ' Every dialog that appears is counted and closed. A search would show one,
                      ' so zero proves that no search ran.
                      asked += 1
                      d.Close()
                  End Sub)
        Assert.Equal("Right|0", Main.strSearchString & "|" & asked)
        opts.Close()
    End Sub

    <Fact>
    Public Sub TheBonusColumnOptionIsSavedFromOrganisationSettings()
        StartWithAnOrganisation()
        OrganisationTests.Org.btnOrganisationSettings.PerformClick()
        Dim opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        ' Only this box is changed, so the saved true value can come only from it.
        opts.chkDoNotShowBonusColumn.Checked = True
        Answering(Sub() opts.btnOk.PerformClick())
        Assert.True(CBool(Scalar("Select DoNotShowBonusColumn From [Deductor Option Details] Where DeductorAssesseeNo=@p0", BrivoTra.TPFormMain.intDeductorAssesseeNo)))
    End Sub

    <Fact>
    Public Sub TheYearToDateTdsOptionIsSavedAsTicked()
        StartWithAnOrganisation()
        OrganisationTests.Org.btnOrganisationSettings.PerformClick()
        Dim opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        ' Both boxes are set explicitly and in opposite states, so the saved pair shows that each
        ' is stored independently.
        opts.chkComputeTDSOnEstimateBasis.Checked = False
        opts.chkComputeTdsOnYtoDBasis.Checked = True
        Answering(Sub() opts.btnOk.PerformClick())
        ' The same query is reused after the second save, which overwrites the existing option
        ' row. Converting each bit to text gives "0" or "1".
        Dim saved = Function() Scalar("Select Convert(nvarchar, ComputeEstimatedTDS) + '|' + Convert(nvarchar, ComputeYtoDTDS) From [Deductor Option Details] Where DeductorAssesseeNo=@p0", BrivoTra.TPFormMain.intDeductorAssesseeNo)
        Assert.Equal("0|1", saved())
        ' Saved again over the row, the other way round.
        OrganisationTests.Org.btnOrganisationSettings.PerformClick()
        ' The form is fetched again, because the instance used for the first save may no longer be
        ' the current one.
        opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        opts.chkComputeTDSOnEstimateBasis.Checked = True
        opts.chkComputeTdsOnYtoDBasis.Checked = False
        Answering(Sub() opts.btnOk.PerformClick())
        Assert.Equal("1|0", saved())
    End Sub
End Class
