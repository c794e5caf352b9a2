''' <summary>Form 16 filled from a saved TDS computation.</summary>
<Collection("Program")>
Public Class Form16FromComputationTests

    <Fact>
    Public Sub Form16FilledFromTheSavedComputationShowsItsGrossSalaryAndTax()
        FormsOrg.Open()
        Dim main = BrivoTra.My.MyProject.Forms.frmTaxProMainForm
        FormsOrg.PaidFromApril(1)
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
