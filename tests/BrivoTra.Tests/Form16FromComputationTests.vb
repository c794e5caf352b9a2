''' <summary>Form 16 filled from a saved TDS computation.</summary>
<Collection("Program")>
Public Class Form16FromComputationTests

    <Fact>
    Public Sub Form16FilledFromTheSavedComputationShowsItsGrossSalaryAndTax()
        FormsOrg.Open()
        Dim year = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        Dim main = BrivoTra.My.MyProject.Forms.frmTaxProMainForm
        main.SalaryStructToolStripMenuItem.PerformClick()
        Dim heads = BrivoTra.My.MyProject.Forms.frmDeductorSalaryStructure
        heads.lstPredefinedHeads.SelectedItem = "HRA"
        heads.btnAddEarning.PerformClick()
        Answering(Sub() heads.btnSave.PerformClick())
        heads.Close()
        Exec("Insert Into [Deductor Salray Detail] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,MonthNo,[Basic Pay*],[HRA]) Values (@p0,@p1,1,@p2,'APR',0,60000,24000)", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSComputation
        Answering(Sub() f.UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem.PerformClick(), answer:="Yes")
        Dim tax = f.sprEmployeeTDSSheet_Sheet1.Cells(0, 4).Text
        f.Close()
        Answering(Sub() main.Form16FY1112ToolStripMenuItem.PerformClick())
        Dim form16 = BrivoTra.My.MyProject.Forms.frmForm16New
        Press(form16.btnNew)
        form16.cboEmpName.SelectedIndex = form16.cboEmpName.FindStringExact("Asha  Rao")
        Press(form16.btnFillFromComputation)
        ' 12 months of 84000; the tax with its 4% cess as the computation showed it; the 2500 of professional tax it
        ' took off.
        Assert.Equal({"1008000", "107744", "4144", "2500"}, {form16.txtSalaryA.Text, form16.txtTaxPayable.Text, form16.txtEC.Text, form16.txtTaxOnEmployement.Text})
        Assert.Equal(tax, form16.txtTaxPayable.Text)
        form16.Close()
    End Sub
End Class
