Imports BrivoTra
Imports FarPoint.Win.Spread

''' <summary>Salary TDS of the test organisation (see Org).</summary>
<Collection("Program")>
Public Class TdsTests

    Public Sub New()
        Org.Ready()
    End Sub

    <Fact>
    Public Sub OtherDeductionsForEstimatedTdsAreSavedForTheYear()
        RunMenu("ToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmOtherDeductionForEstimatedTDSComputation
        f.sprOtherDeduction_Sheet1.Cells(0, 2).Value = 15000
        f.sprOtherDeduction_Sheet1.Cells(0, 3).Text = "80D premium"
        Assert.Contains("Deductions for F.Y. " & f.cboFinancialYear.Text & " saved.", Press(f.btnSave))
        Assert.Equal("80D premium", Scalar("Select Remark From [Employee Deduction For Estimated TDS Computation] Where DeductorAssesseeNo=@p0 And FY=@p1 And EmployeeID=601 And DeductibleAmount=15000", AssesseeNo, FY()))
    End Sub

    Private Function Computation() As frmTDSComputation
        RunMenu("DefineTDSDetailsToolStripMenuItem1_Click")
        Return Global.BrivoTra.My.MyProject.Forms.frmTDSComputation
    End Function

    <Fact>
    Public Sub TdsComputationSavesAnEmployeesEstimatedTds()
        Dim f = Computation()
        Dim sheet = f.sprEmployeeTDSSheet_Sheet1
        Assert.Equal("601", sheet.Cells(0, 8).Text)
        Raise(f, "sprEmployeeTDSSheet_ButtonClicked", New EditorNotifyEventArgs(0, 2)) ' tick "Estimated"
        sheet.Cells(0, 4).Text = "24000" ' typed: the editor puts the text in and raises EditChange
        Raise(f, "sprEmployeeTDSSheet_EditChange", New EditorNotifyEventArgs(0, 4))
        Press(f.btnSaveTDSDetails)
        Assert.Equal(24000.0, CDbl(Scalar("Select EstimatedTDSValue From [Employee TDS Computation Details] Where DeductorAssesseeNo=@p0 And EmployeeID=601 And FY=@p1", AssesseeNo, FY())))
    End Sub

    <Fact>
    Public Sub ExpiredTrialComputesActualTdsForTenEmployeesOnly()
        Dim f = Computation()
        Dim sheet = f.sprEmployeeTDSSheet_Sheet1
        TPFormMain.TrialVersionExpired = True ' as the trial check leaves it after 365 days
        Try
            sheet.Cells(10, 5).Value = True ' Y to D basis on the eleventh employee, then Details
            Assert.Contains(Raise(f, "sprEmployeeTDSSheet_ButtonClicked", New EditorNotifyEventArgs(10, 7)), Function(m) m.EndsWith("You can perform Actual TDS Computation of 10 Employees only."))
        Finally
            TPFormMain.TrialVersionExpired = False
        End Try
    End Sub

    <Fact>
    Public Sub ActualTdsLinksTheSalaryOfEmployeesEnteredWithoutALeavingDate()
        ' 601 and 610, the first two rows, were entered with no leaving date (NULL), as current employees are.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,MonthID,GrossSalary) Values(@p0,601,@p1,'APR',0,30000),(@p0,610,@p1,'APR',0,30000)", AssesseeNo, FY())
        Try
            Dim f = Computation()
            f.sprEmployeeTDSSheet_Sheet1.Cells(0, 5).Value = True ' Y to D basis
            f.sprEmployeeTDSSheet_Sheet1.Cells(1, 6).Value = True ' gross salary basis
            Assert.Contains("Salary details linked for income tax computation of 2 employee(s).", Press(f.btnAutocalculateTDSForAllEmployees))
        Finally
            Exec("Delete From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID In (601,610) And FY=@p1 And SalMonth='APR'", AssesseeNo, FY())
        End Try
    End Sub

    <Fact>
    Public Sub DeletingTwoSelectedEmployeesTakesBothOffTheSheet()
        Dim f = Computation()
        Dim sheet = f.sprEmployeeTDSSheet_Sheet1
        Dim third = sheet.Cells(2, 8).Text
        ' The first row clicked and the second shift-clicked: one selection of two rows, the second one active.
        sheet.SetActiveCell(1, 0)
        sheet.GetType().GetMethod("AddSelection", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(sheet, New Object() {0, -1, 2, -1})
        f.ActiveControl = f.sprEmployeeTDSSheet
        Dim m = f.GetType().GetMethod("mnuDeleteRows_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Answering(Sub() m.Invoke(f, {f, EventArgs.Empty}), answer:="Yes")
        Assert.Equal(third, sheet.Cells(0, 8).Text)
    End Sub
End Class
