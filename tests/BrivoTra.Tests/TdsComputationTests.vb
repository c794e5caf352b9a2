Imports FarPoint.Win.Spread

''' <summary>The TDS computation's tax from the pay heads the Salary Structure screen saved.</summary>
<Collection("Program")>
Public Class TdsComputationTests

    <Fact>
    Public Sub EstimatedTaxComesFromTheHeadsAtTheSheetsRatesAndA115BACTickIsSavedAndReadBack()
        FormsOrg.Open()
        Dim main = BrivoTra.My.MyProject.Forms.frmTaxProMainForm
        FormsOrg.PaidFromApril(1)
        main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSComputation
        Dim sheet = f.sprEmployeeTDSSheet_Sheet1
        ' 12 months of 84000, less 50000 standard deduction and 2500: 455500 at 20% and 250000 at 5%, with 4% cess.
        Assert.Equal({"1", "107744"}, {sheet.Cells(0, 8).Text, sheet.Cells(0, 4).Text})
        sheet.Cells(0, 1).Value = True ' 115BAC ticked
        Raise(f, "sprEmployeeTDSSheet_ButtonClicked", New EditorNotifyEventArgs(0, 1))
        Assert.NotEqual("107744", sheet.Cells(0, 4).Text)
        Press(f.btnSaveTDSDetails)
        f.Close()
        main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Assert.True(BrivoTra.My.MyProject.Forms.frmTDSComputation.sprEmployeeTDSSheet_Sheet1.Cells(0, 1).Value) ' read back
        BrivoTra.My.MyProject.Forms.frmTDSComputation.Close()
    End Sub
End Class
