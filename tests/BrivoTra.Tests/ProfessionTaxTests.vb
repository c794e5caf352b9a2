''' <summary>Professional tax and welfare fund forms, each opened by its menu item with an organisation picked.</summary>
<Collection("Program")>
Public Class ProfessionTaxTests
    ''' <summary>
    ''' Main is the main form's default instance, so each menu click opens the form the running
    ''' program would open, with the organisation FormsOrg.Open picked.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' Takes the first four characters of the organisation index's financial-year text; for
    ''' "2022-2023" that is "2022". The salary rows are stored under it, and the expected preview
    ''' dates are built from it.
    ''' </summary>
    Private Shared Function Year() As String
        Return Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
    End Function

    Private Shared Sub Salary(employeeId As Integer, month As String, pt As Double)
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,PT,GrossSalary) Values(@p0,@p1,@p2,@p3,@p4,20000)", FormsOrg.AssesseeNo, employeeId, Year(), month, pt)
    End Sub

    <Fact>
    Public Sub Challan8SumsTheTaxOfTheMonthsAndPreviewsIt()
        FormsOrg.Open()
        ' Trace of the sums: April has two rows of 200, May one of 200 and June one of 300. April
        ' to May therefore gives 200 + 200 + 200 = 600, and June alone gives 300.
        Salary(1, "APR", 200) : Salary(2, "APR", 200) : Salary(1, "MAY", 200) : Salary(1, "JUN", 300)
        Main.Challan8ToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormChallan8
        ' Only the end of the period is set, to its second entry; the start stays on its first
        ' entry, which the preview dates below show as 1 April.
        f.cboPeriodTo.SelectedIndex = 1
        Assert.Equal("600", f.txtTaxAmount.Text)
        f.txtInterest.Text = "25"
        ' The total follows the interest box with no button pressed: 600 tax plus 25 interest is
        ' 625.
        Assert.Equal("625", f.txtTotal.Text)
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("625", FormsOrg.Text(report, "txtTotal"))
        ' The period dates are checked in dd/MM/yyyy form; May's end is 31/05 of the same starting
        ' year.
        Assert.Equal("01/04/" & Year(), FormsOrg.Text(report, "txtPeriodFrom"))
        Assert.Equal("31/05/" & Year(), FormsOrg.Text(report, "txtPeriodTo"))
        ' A period that ends before it starts is moved to end where it starts.
        f.cboPeriodFrom.SelectedIndex = 2
        ' The start moves to June (index 2) while the end is still May (index 1), so the end is
        ' pulled up to index 2 and the tax becomes the single 300 row.
        Assert.Equal(2, f.cboPeriodTo.SelectedIndex)
        Assert.Equal("300", f.txtTaxAmount.Text)
        ' An expired trial without the payroll module gives no challan.
        BrivoTra.TPFormMain.TrialVersionExpired = True
        Try
            ' The preview windows are counted before the refused click, so the equal count
            ' afterwards proves no preview opened, not only that the message was shown.
            Dim count = Application.OpenForms.OfType(Of BrivoTra.frmRepPreview)().Count()
            ' Answering closes the message box as its close box would and returns its text, so the
            ' click returns instead of waiting on the modal box.
            Assert.Contains("Trail Version of Payroll Module is Expired.Contact Northwind Traders.", Answering(Sub() f.btnPreview.PerformClick()))
            Assert.Equal(count, Application.OpenForms.OfType(Of BrivoTra.frmRepPreview)().Count())
        Finally
            ' The trial flag is set through the type and is read by every later test, so it is
            ' reset in Finally even when an assertion above fails.
            BrivoTra.TPFormMain.TrialVersionExpired = False
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub WelfareFundReturnCountsTheJuneEmployeesAndIsSaved()
        FormsOrg.Open()
        ' June holds employees 1 and 2, and July only employee 2. The July row checks that another
        ' month's staff are not counted in June's 2.
        Salary(1, "JUN", 200) : Salary(2, "JUN", 200) : Salary(2, "JUL", 200)
        Main.WelfareFundToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmMahLabourWelfare
        Assert.Equal("2", f.txtNoOfEmployees.Text)
        f.txtEmployeeRate.Text = "6"
        f.txtEmployerRate.Text = "18"
        ' The total is the employee count times both rates: 2 × (6 + 18) = 48.
        Assert.Equal("48", f.txtTotal.Text)
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        ' The saved row is found by organisation and starting year, showing the stored total
        ' matches the 48 on screen.
        Assert.Equal(48.0, CDbl(Scalar("Select TotalRs From [MLWBEmpDetails] Where AssesseeNo=@p0 And FY=@p1", FormsOrg.AssesseeNo, Year())))
        f.Close()
    End Sub

    <Fact>
    Public Sub Challan280IsSavedReloadedAndRefusedAfterTheTrial()
        FormsOrg.Open()
        Main.Challan280ToolStripMenuItem6.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmChallan280
        ' Save before New only gives a message. A challan can be stored only after New has cleared
        ' the form.
        Assert.Contains("Press 'New' Button to prepare new challan then save.", Answering(Sub() f.butSave.PerformClick()))
        f.btnNew.PerformClick()
        f.optadvetax.Checked = True
        f.mskChallanDate.Text = "15/06/" & Year()
        f.txtTax.Text = "5000"
        ' The save message is not checked here; Answering only keeps any box from blocking the
        ' click.
        Answering(Sub() f.butSave.PerformClick())
        ' The advance-tax option is stored as payment type '100', which this query keys on to find
        ' the 5000 just saved.
        Assert.Equal(5000.0, CDbl(Scalar("Select IncomeTax From [Challan] Where AssesseeNo=@p0 And TypeOfPayment='100'", FormsOrg.AssesseeNo)))
        ' Closing runs inside Answering so that any question the form asks on closing is closed
        ' rather than left blocking the test.
        Answering(Sub() f.Close())
        Main.Challan280ToolStripMenuItem6.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmChallan280
        ' The form is reopened from the menu, so one challan in the list and 5000 in the tax box
        ' show the row was read back from the database.
        Assert.Equal(1, f.cboChallanList1.Items.Count)
        Assert.Equal("5000", f.txtTax.Text)
        ' E-payment opens the payment page in the program's browser window.
        f.btnEPayment.PerformClick()
        ' The payment page must open in the program's own browser form; it is closed straight away
        ' so it does not stay open into later tests.
        Assert.True(BrivoTra.My.MyProject.Forms.frmWebBrowser.Visible)
        BrivoTra.My.MyProject.Forms.frmWebBrowser.Close()
        ' An expired trial without a tax module gives no challan print.
        BrivoTra.TPFormMain.TrialVersionExpired = True
        Try
            Assert.Contains("Trail Version Expired.Contact Lakeview Softworks Pvt. Ltd.", Answering(Sub() f.butPreview.PerformClick()))
        Finally
            ' Reset in Finally for the same reason as in the first test: later tests must not run
            ' under an expired trial.
            BrivoTra.TPFormMain.TrialVersionExpired = False
        End Try
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub FormIIIBNetPayableFollowsTheComputation()
        FormsOrg.Open()
        Main.MAHARASHTRANewReturnToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormIIIB
        ' The 200 slab row charges 300 in the twelfth month.
        f.sprComputation_Sheet1.Cells(5, 2).Text = "3"
        f.sprComputation_Sheet1.Cells(5, 13).Text = "2"
        Assert.Equal("1200", f.txtTotalTaxPayable.Text)
        f.txtInterestAmount.Text = "50" : f.txtLateFee.Text = "100" : f.txtExcessPaid.Text = "150"
        ' Net payable is the total tax plus interest plus late fee less excess paid: 1200 + 50 +
        ' 100 − 150 = 1200.
        Assert.Equal("1200", f.txtNetPayable.Text)
        f.txtAmtAlreadyPaid.Text = "1500"
        ' The balance is net payable less the amount already paid, 1200 − 1500 = −300. A refund
        ' shows as a negative figure, not as a separate flag.
        Assert.Equal("-300", f.txtBalanceOrRefund.Text)
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub FormIIIBShowsEachStoredSlabCountUnderItsOwnSlab()
        FormsOrg.Open()
        Main.MAHARASHTRANewReturnToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormIIIB
        Dim sheet = f.sprComputation_Sheet1
        ' The server returns the stored rows in no set order; here the top slab comes first.
        For r = 5 To 0 Step -1
            Exec("Insert Into [FormIIIB_Computation](DeductorID,FY,ReturnMonth,ReturnType,Branch,Slab,EmpApr) Values(@p0,@p1,@p2,@p3,@p4,@p5,@p6)",
                 FormsOrg.DeductorId, f.cboFY.Text, f.cboMonths.Text, f.cboReturnType.Text, f.cboBranch.Text, sheet.Cells(r, 0).Text, CStr(r + 1))
        Next
        ' Moving the month away and back makes the form read the stored rows again for the first
        ' month.
        f.cboMonths.SelectedIndex = 1
        f.cboMonths.SelectedIndex = 0
        ' Each slab's count must land on the grid row of that same slab, 1 to 6 from the top,
        ' whatever order the rows were returned in.
        Assert.Equal({"1", "2", "3", "4", "5", "6"}, Enumerable.Range(0, 6).Select(Function(r) sheet.Cells(r, 3).Text))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub FormIIIBEReturnFor2022To2023TakesTheOlderTemplate()
        FormsOrg.Open()
        Main.MAHARASHTRANewReturnToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormIIIB
        ' Picking this year decides which template the e-return copies from.
        f.cboFY.SelectedItem = "2022-2023"
        ' No template is installed here, so the copy fails and names the template it looked for.
        Dim shown = String.Join(vbLf, Answering(Sub() f.btnEReturn.PerformClick()))
        Assert.Contains("FORM-IIIBNew.xls", shown)
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub AStatesStoredRegistrationShowsAndIsSavedUnderThatState()
        FormsOrg.Open()
        Dim index = BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        ' Index 0 is a head office, so the state list comes from the branch grid: Pune in
        ' MAHARASHTRA first, then Panaji in GOA.
        index.cboOfficeType.SelectedIndex = 0 ' a head office: the states come from its branches
        index.sprBranchInfo_Sheet1.Cells(0, 0).Text = "Pune" : index.sprBranchInfo_Sheet1.Cells(0, 3).Text = "MAHARASHTRA"
        index.sprBranchInfo_Sheet1.Cells(1, 0).Text = "Panaji" : index.sprBranchInfo_Sheet1.Cells(1, 3).Text = "GOA"
        ' Only GOA gets a stored registration number, so the grid shows one filled state and one
        ' empty one.
        Exec("Insert Into [Deductor PT Reg Details](DeductorAssesseeNo,ProffessionalTaxRegNo,PTState) Values(@p0,'GOA-123','GOA')", FormsOrg.AssesseeNo)
        Main.PTRegDetailsToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmDeductorPTRegForm
        Dim sheet = f.sprStateWisePTRegDetails_Sheet1
        ' The states keep the branch order. MAHARASHTRA has an empty number, and GOA shows the
        ' stored GOA-123.
        Assert.Equal({"MAHARASHTRA", "", "GOA", "GOA-123"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 1).Text, sheet.Cells(1, 0).Text, sheet.Cells(1, 1).Text})
        ' As an edit in the grid marks it changed; Save rewrites a row for each listed state.
        GetType(BrivoTra.frmDeductorPTRegForm).GetField("blnPTDetailsChanged", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, True)
        Answering(Sub() f.btnSavePTDetails.PerformClick())
        ' Rewriting must leave one row per listed state, 2 in all, with the existing number still
        ' under GOA rather than moved to another state.
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [Deductor PT Reg Details] Where DeductorAssesseeNo=@p0", FormsOrg.AssesseeNo)))
        Assert.Equal("GOA", Scalar("Select PTState From [Deductor PT Reg Details] Where DeductorAssesseeNo=@p0 And ProffessionalTaxRegNo='GOA-123'", FormsOrg.AssesseeNo))
    End Sub
End Class
