Imports FarPoint.Win.Spread

''' <summary>
''' A month's payroll from the organisation's settings on: the overtime column option, the muster roll's Salary Sheet of
''' a month saved without a payment date, and a pay scale in a year that starts in MAR.
''' </summary>
<Collection("Program")>
Public Class PayrollMonthTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>Acme Works with its year from <paramref name="start"/> and a Basic Pay* / HRA structure.</summary>
    Private Shared Sub OpenWithYearFrom(start As String)
        FormsOrg.Open()
        Exec("Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf,WeekStartFrom,WeekEndAt) Values (@p0,@p1,@p2,'01','Month End','1','Monday','Sunday')", FormsOrg.AssesseeNo, FY(), start)
        FormsOrg.AddHraHead()
    End Sub

    ''' <summary>Pay scales typed on Pay Structure at <paramref name="month"/> (row, column, text: 6 Basic Pay*, 7 HRA), and saved.</summary>
    Private Sub SaveScale(month As String, ParamArray cells As Object()())
        Answering(Sub() Main.ToolStripMenuItem8.PerformClick())
        Dim pay = BrivoTra.My.MyProject.Forms.frmEmployeepayStructure
        Answering(Sub() pay.cboMonth.Text = month)
        For Each cell In cells
            pay.sprPaymentStructure_Sheet1.Cells(cell(0), cell(1)).Text = cell(2)
            Org.Raise(pay, "sprPaymentStructure_Change", New ChangeEventArgs(cell(0), cell(1)))
        Next
        Answering(Sub() pay.cmdSave.PerformClick())
        pay.Close()
    End Sub

    ''' <summary>Monthly Payment Details at <paramref name="month"/>, prepared (F5) and saved as typed.</summary>
    Private Function Prepare(month As String) As BrivoTra.frmDeductorWiseEmployeepaymentStructure
        Dim f = FormsOrg.PaymentScreen(month)
        Org.Raise(f, "frmDeductorWiseEmployeepaymentStructure_KeyDown", New KeyEventArgs(Keys.F5))
        Return f
    End Function

    ''' <summary>Organisation Settings opened from the organisation list, <paramref name="change"/> made, and OK.</summary>
    Private Shared Sub Settings(change As Action(Of BrivoTra.frmDeductorOptions))
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.btnOrganisationSettings.PerformClick()
        Dim opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        change(opts)
        Answering(Sub() opts.btnOk.PerformClick())
    End Sub

    <Fact>
    Public Sub ShowOvertimeColumnIsKeptAndThePaymentScreenShowsTheOvertimeColumns()
        OpenWithYearFrom("APR")
        Settings(Sub(o) o.chkShowOvertimeColumn.Checked = True) ' the organisation's first save inserts its options
        Dim f = Prepare("APR")
        Dim sheet = f.sprAttaindenceReg_Sheet1
        Assert.Contains(Enumerable.Range(0, sheet.ColumnCount), Function(c) sheet.ColumnHeader.Cells(0, c).Text.StartsWith("Overtime Hrs") AndAlso sheet.Columns(c).Visible)
        Answering(Sub() f.Close())
        Settings(Sub(o)
                     Assert.True(o.chkShowOvertimeColumn.Checked)
                     o.chkShowOvertimeColumn.Checked = False ' a later save updates them
                     o.chkComputeTDSOnEstimateBasis.Checked = True
                 End Sub)
        Settings(Sub(o) Assert.Equal({False, True}, {o.chkShowOvertimeColumn.Checked, o.chkComputeTDSOnEstimateBasis.Checked}))
    End Sub

    <Fact>
    Public Sub TheSalarySheetOpensForAMonthSavedWithoutAPaymentDate()
        OpenWithYearFrom("APR")
        SaveScale("APR", {0, 6, "20000"}, {1, 6, "12000"})
        Answering(Sub() Prepare("APR").Close())
        Assert.Equal("", Scalar("Select PaymentDate From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=1 And SalMonth='APR'", FormsOrg.AssesseeNo))
        RunMenu("MusterRollCumWagesRegisterToolStripMenuItem_Click")
        Dim m = BrivoTra.My.MyProject.Forms.frmMasterRollCumWagesRegister
        Answering(Sub() m.cboMonth.Text = "APR")
        Assert.Empty(Answering(Sub() m.chkSalarySheet.Checked = True))
        Assert.Equal({"1", Now.ToString("dd/MM/yy")}, {m.fpSalarySheet_Sheet1.Cells(1, 0).Text, m.fpSalarySheet_Sheet1.Cells(1, 28).Text})
        m.Close()
    End Sub

    <Fact>
    Public Sub AScaleFromMayInAYearFromMarchIsPaidFromMay()
        OpenWithYearFrom("MAR")
        SaveScale("MAY", {0, 6, "12000"}, {0, 7, "4800"})
        Dim gross = Function(month As String) Scalar("Select GrossSalary From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=1 And SalMonth=@p1", FormsOrg.AssesseeNo, month)
        Dim f = Prepare("APR")
        Assert.Equal(0.0, CDbl(gross("APR")))
        f.cboMonth.Text = "MAY"
        Org.Raise(f, "frmDeductorWiseEmployeepaymentStructure_KeyDown", New KeyEventArgs(Keys.F5))
        Assert.Equal(16800.0, CDbl(gross("MAY")))
        Answering(Sub() f.Close())
    End Sub
End Class
