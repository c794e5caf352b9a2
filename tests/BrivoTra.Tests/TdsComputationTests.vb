Imports FarPoint.Win.Spread

''' <summary>The TDS computation's tax from the pay heads the Salary Structure screen saved.</summary>
<Collection("Program")>
Public Class TdsComputationTests

    ''' <summary>
    ''' Checks the pay-scale estimate of employee 1's row, then ticks 115BAC, saves, reopens the
    ''' screen and expects the tick to come back from the database.
    ''' </summary>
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
        ' Setting the cell's value does not fire the form's handler, so the click is raised
        ' directly to make it recompute the tax under the new regime.
        Raise(f, "sprEmployeeTDSSheet_ButtonClicked", New EditorNotifyEventArgs(0, 1))
        Assert.NotEqual("107744", sheet.Cells(0, 4).Text)
        Press(f.btnSaveTDSDetails)
        f.Close()
        main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        ' The screen is opened again through the menu, so the tick shown here is read back from
        ' what was saved.
        Assert.True(BrivoTra.My.MyProject.Forms.frmTDSComputation.sprEmployeeTDSSheet_Sheet1.Cells(0, 1).Value) ' read back
        BrivoTra.My.MyProject.Forms.frmTDSComputation.Close()
    End Sub

    ''' <summary>
    ''' A formula defined only for the Pune branch is evaluated for Mumbai, so "Special" must add 0
    ''' and the expression must still evaluate to the plain 1000.
    ''' </summary>
    <Fact>
    Public Sub AHeadWhoseFormulaIsForAnotherBranchAddsNothingAndTheFormulaStillComesOut()
        FormsOrg.Open()
        Dim f As New BrivoTra.frmTDSComputation()
        Dim formula As New DataTable()
        For Each c In {"Allowance", "Branch", "Formula", "PercentContributionOn"}
            formula.Columns.Add(c)
        Next
        formula.Columns.Add("PercentContribution", GetType(Double))
        formula.Columns.Add("FormulaDate", GetType(Date))
        formula.Rows.Add("Special", "Pune", "500", "", 0, New Date(2000, 4, 1)) ' Pune's only
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' The form's private formula DataSet is reached by reflection, and the table is added
        ' where ComputeAllowanceSlab looks for heads.
        DirectCast(f.GetType().GetField("dsFormula", flags).GetValue(f), DataSet).Tables.Add(formula)
        Dim features = BrivoTra.TPFormMain.FeaturesCollection.Tables(0)
        Dim feature = features.NewRow()
        feature("FeatureID") = BrivoTra.TPFormMain.EncryptString("2") ' formulae defined by branch
        ' The feature row switches on branch-wise formulae; it is removed in Finally, so other
        ' tests do not see the feature.
        features.Rows.Add(feature)
        Try
            Dim culture = Threading.Thread.CurrentThread.CurrentCulture, year = FY() & "-" & (CInt(FY()) + 1), result As Object = Nothing
            Dim run = Threading.Tasks.Task.Run(Sub()
                                                   ' The worker thread is given the test thread's
                                                   ' culture, so number and date handling match a call
                                                   ' made on the UI thread.
                                                   Threading.Thread.CurrentThread.CurrentCulture = culture
                                                   result = f.GetType().GetMethod("ComputeAllowanceSlab", flags).Invoke(f, {"1000   +   Special", 0, 1L, 0, year, "Mumbai", 0, "", "", 0.0, 30.0})
                                               End Sub)
            ' Running on a task with a 20-second wait turns a formula that never finishes into a
            ' failed assertion instead of a hung test run.
            Assert.True(run.Wait(20000), "the formula is still being worked out")
            Assert.Equal(1000.0, CDbl(result))
        Finally
            features.Rows.Remove(feature)
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AnEstimateWithSurchargeSplitsEachMonthIntoTaxATenthOfItAsSurchargeAndCess()
        FormsOrg.Open()
        FormsOrg.PaidFromApril(1)
        ' With surcharge applicable, the monthly split must carve a surcharge out of each month's
        ' amount as well as tax and cess.
        Exec("Update [Deductor Salray Detail] Set SurchargeApplicable=1 Where EmployeeId=1")
        BrivoTra.My.MyProject.Forms.frmTaxProMainForm.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSComputation
        ' Bifurcation must be on, or the monthly amount is not split into tax, surcharge and cess
        ' columns when saved.
        f.chkBifurcateTDS.Checked = True
        f.sprEmployeeTDSSheet_Sheet1.Cells(0, 4).Text = "137280" ' 12 months of 11440
        ' EditChange is raised as the editor would raise it, so the form takes 137280 as the typed
        ' yearly estimate.
        Raise(f, "sprEmployeeTDSSheet_EditChange", New EditorNotifyEventArgs(0, 4))
        Press(f.btnSaveTDSDetails)
        f.Close()
        ' 11440 a month is 10000 tax, 1000 surcharge (10%) and 440 cess (4%).
        Assert.Equal({10000.0, 1000.0, 440.0}, {"Tax", "Surcharge", "EC"}.Select(Function(c) CDbl(Scalar("Select " & c & " From [Employee TDS Adjustment Details] Where EmployeeID=1 And MonthName='APR'"))))
    End Sub
End Class
