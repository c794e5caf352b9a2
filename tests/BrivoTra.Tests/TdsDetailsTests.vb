Imports FarPoint.Win.Spread

''' <summary>TDS details and the TDS computation's ticks, saved as the screens show them.</summary>
<Collection("Program")>
Public Class TdsDetailsTests
    ''' <summary>
    ''' Set in the constructor only after the organisation is open, so the form it refers to belongs
    ''' to that organisation.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm

    ''' <summary>Asha and Ravi paid 60000 Basic and 24000 HRA from April.</summary>
    Public Sub New()
        FormsOrg.Open()
        Main = BrivoTra.My.MyProject.Forms.frmTaxProMainForm
        ' Row 0 of each sheet is employee 1, Asha, and row 1 is employee 2, Ravi.
        FormsOrg.PaidFromApril(1, 2)
    End Sub

    ''' <summary>
    ''' Each call goes through the menu again, so the returned default instance reloads its rows
    ''' from the database.
    ''' </summary>
    Private Function Details() As BrivoTra.frmTDSEntryForPayrollOnly
        Main.DefineTDSDetailsToolStripMenuItem.PerformClick()
        Return BrivoTra.My.MyProject.Forms.frmTDSEntryForPayrollOnly
    End Function

    ''' <summary>
    ''' The first save stores both rows under the old regime; after Asha is ticked and saved again,
    ''' only her row may change, which the reopened sheet must show.
    ''' </summary>
    <Fact>
    Public Sub TdsDetailsSavesTheEstimateAndThe115BACTickOfItsRowOnly()
        Dim f = Details()
        ' Ravi's estimate is taken before any tick, as the old-regime figure that both rows carry
        ' at first.
        Dim oldRegime = f.sprEmployeeTDSSheet_Sheet1.Cells(1, 5).Text
        Raise(f, "btnSave_Click", EventArgs.Empty) ' its Save, hidden on the form: both rows are new
        f.Close()
        f = Details()
        f.sprEmployeeTDSSheet_Sheet1.Cells(0, 4).Value = True ' Asha opts for 115BAC
        Raise(f, "sprEmployeeTDSSheet_ButtonClicked", New EditorNotifyEventArgs(0, 4))
        Dim newRegime = f.sprEmployeeTDSSheet_Sheet1.Cells(0, 5).Text
        Assert.NotEqual(oldRegime, newRegime)
        Raise(f, "btnSave_Click", EventArgs.Empty) ' both rows saved before
        f.Close()
        Dim sheet = Details().sprEmployeeTDSSheet_Sheet1
        Assert.Equal({newRegime, "True", oldRegime, "False"}, {sheet.Cells(0, 5).Text, CStr(sheet.Cells(0, 4).Value), sheet.Cells(1, 5).Text, CStr(sheet.Cells(1, 4).Value)})
        Details().Close()
    End Sub

    <Fact>
    Public Sub PayScaleSurchargeInTheMonthlyScheduleIsATenthOfTheTax()
        Exec("Update [Deductor Salray Detail] Set SurchargeApplicable=1 Where DeductorAssesseeNo=@p0 And EmployeeId=1", FormsOrg.AssesseeNo)
        Dim f = Details()
        Raise(f, "btnSave_Click", EventArgs.Empty)
        f.Close()
        Dim sum = Function(col As String) CDbl(Scalar("Select Sum(" & col & ") From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=@p0 And EmployeeID=1 And FY=@p1", FormsOrg.AssesseeNo, FY()))
        ' Summed over the year, the surcharge must be about a tenth of the tax; a ratio near 1
        ' would mean the surcharge copied the tax.
        Assert.InRange(sum("Surcharge") / sum("Tax"), 0.099, 0.101) ' 10%, not 100%
    End Sub

    <Fact>
    Public Sub YToDTickedOnTwoRowsOfTheComputationSavesBoth()
        Main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSComputation
        ' Column 5 is the Y to D tick, and each tick needs its own raised click for the form to
        ' record it before the single save.
        For Each row In {0, 1}
            f.sprEmployeeTDSSheet_Sheet1.Cells(row, 5).Value = True
            Raise(f, "sprEmployeeTDSSheet_ButtonClicked", New EditorNotifyEventArgs(row, 5))
        Next
        Press(f.btnSaveTDSDetails)
        f.Close()
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [Employee TDS Computation Details] Where DeductorAssesseeNo=@p0 And FY=@p1 And YtoDTDSType=2", FormsOrg.AssesseeNo, FY())))
    End Sub

    <Fact>
    Public Sub UpdateEstimatedTaxTakesTheNewRegimeForTheTickedRowOnly()
        Main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSComputation
        f.sprEmployeeTDSSheet_Sheet1.Cells(0, 1).Value = True ' Asha opts for 115BAC, Ravi does not
        Answering(Sub() f.UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem.PerformClick(), answer:="Yes")
        ' Only Asha's ticked row drops to the new-regime 55848; Ravi's keeps the old-regime 107744
        ' that the other tests compute.
        Assert.Equal({"55848", "107744"}, {f.sprEmployeeTDSSheet_Sheet1.Cells(0, 4).Text, f.sprEmployeeTDSSheet_Sheet1.Cells(1, 4).Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub AdjustmentOkSavesTheMonthsOfTheEmployeeThePanelWasOpenedFor()
        Dim f = Details()
        ' Clicking column 6 of row 0 opens the monthly adjustment panel for Asha.
        Raise(f, "sprEmployeeTDSSheet_ButtonClicked", New EditorNotifyEventArgs(0, 6)) ' Asha's months
        f.sprTDSAdjustment_Sheet1.Cells(0, 1).Text = "5000"
        Raise(f, "sprTDSAdjustment_EditChange", New EditorNotifyEventArgs(0, 1))
        ' Moving the active cell to Ravi while the panel is open checks that OK saves for the
        ' employee the panel was opened for, not for the current row.
        f.sprEmployeeTDSSheet_Sheet1.SetActiveCell(1, 1) ' Ravi's row clicked while the panel is open
        Press(f.btnTDSAdjustmentOK)
        Dim count = "Select Count(*) From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=@p0 And FY=@p1 And EmployeeID=@p2 And Tax=5000"
        ' Exactly one row with Tax 5000 must exist for employee 1, and none for employee 2.
        Assert.Equal({1, 0}, {CInt(Scalar(count, FormsOrg.AssesseeNo, FY(), 1)), CInt(Scalar(count, FormsOrg.AssesseeNo, FY(), 2))})
        f.Close()
    End Sub

    <Fact>
    Public Sub DeletingRowsSelectedUpwardsDeletesBoth()
        Dim f = Details()
        ' Saving first gives both rows a database record, so the delete has rows to remove.
        Raise(f, "btnSave_Click", EventArgs.Empty)
        Dim sheet = f.sprEmployeeTDSSheet_Sheet1
        sheet.SetActiveCell(1, 1) ' Ravi's row clicked, then Asha's shift-clicked above it
        ' The private AddSelection adds a two-row selection starting at row 0, while the active
        ' cell stays on row 1, as a shift-click upwards leaves it.
        sheet.GetType().GetMethod("AddSelection", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(sheet, New Object() {0, -1, 2, -1})
        ' The delete command acts on the focused control, so the sheet is made active before the
        ' menu is clicked.
        f.ActiveControl = f.sprEmployeeTDSSheet
        Answering(Sub() f.mnuDeleteRows.PerformClick(), answer:="Yes")
        ' Both records must be gone, and row 0 must be empty, meaning no employee moved up into
        ' it.
        Assert.Equal({"0", ""}, {CStr(Scalar("Select Count(*) From [Employee TDS Computation Details] Where DeductorAssesseeNo=@p0 And FY=@p1", FormsOrg.AssesseeNo, FY())), sheet.Cells(0, 1).Text})
        f.Close()
    End Sub
End Class
