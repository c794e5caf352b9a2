Imports FarPoint.Win.Spread

''' <summary>The TDS computation's tax from the pay heads the Salary Structure screen saved.</summary>
<Collection("Program")>
Public Class TdsComputationTests

    <Fact>
    Public Sub EstimatedTaxComesFromTheHeadsAtTheSheetsRatesAndA115BACTickIsSaved()
        FormsOrg.Open()
        Dim year = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        Dim main = BrivoTra.My.MyProject.Forms.frmTaxProMainForm
        main.SalaryStructToolStripMenuItem.PerformClick()
        Dim heads = BrivoTra.My.MyProject.Forms.frmDeductorSalaryStructure
        heads.lstPredefinedHeads.SelectedItem = "HRA"
        heads.btnAddEarning.PerformClick()
        Answering(Sub() heads.btnSave.PerformClick())
        heads.Close()
        ' Asha's pay from April, as the pay structure keeps it.
        Exec("Insert Into [Deductor Salray Detail] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,MonthNo,[Basic Pay*],[HRA]) Values (@p0,@p1,1,@p2,'APR',1,60000,24000)", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSComputation
        Dim sheet = f.sprEmployeeTDSSheet_Sheet1
        ' 11 months of 84000, less 50000 standard deduction and 2500: 371500 at 20% and 250000 at 5%, with 4% cess.
        Assert.Equal({"1", "90272"}, {sheet.Cells(0, 8).Text, sheet.Cells(0, 4).Text})
        sheet.Cells(0, 1).Value = True ' 115BAC ticked
        Raise(f, "sprEmployeeTDSSheet_ButtonClicked", New EditorNotifyEventArgs(0, 1))
        Assert.NotEqual("90272", sheet.Cells(0, 4).Text)
        Press(f.btnSaveTDSDetails)
        Assert.True(CBool(Scalar("Select IsOptForNewTaxSlabUnderSec115BAC From [Employee TDS Computation Details] Where DeductorAssesseeNo=@p0 And EmployeeID=1 And FY=@p1", FormsOrg.AssesseeNo, year)))
        f.Close()
    End Sub
End Class
