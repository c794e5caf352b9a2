''' <summary>
''' The employee screen's Loan, Advance, LIC and Overtime panels: the rows typed for the picked employee are saved,
''' shown again, and used by the screen that reads them (Monthly Payment Details, the TDS computation, the overtime sheet).
''' </summary>
<Collection("Program")>
Public Class EmployeeLoanAdvanceLicOvertimeTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    Private Shared ReadOnly Property Emp As BrivoTra.frmEmployeeIndex
        Get
            Return BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        End Get
    End Property

    Private Shared Function Year() As String
        Return Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
    End Function

    ''' <summary>
    ''' The employee screen opened by its menu item, the button pressed with no employee and then with Asha picked,
    ''' the rows typed in its sheet(s) and OK pressed; the button pressed again shows them.
    ''' </summary>
    Private Sub TypeRows(button As Func(Of BrivoTra.frmEmployeeIndex, Button), rows As String()(), Optional instalments As String()() = Nothing)
        If Emp.Visible Then Emp.Close()
        BrivoTra.TPFormMain.intEmployeeId = 0 ' no employee picked yet, as at the program's start
        ' The organisation list shows the organisation (the employee screen lists those it lists), a single office.
        Exec("Update [DeductorInfo] Set OfficeStatus=0 Where DeductorId=@p0", FormsOrg.DeductorId)
        Answering(Sub() BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cmdFind.PerformClick())
        Assert.Empty(Answering(Sub() Main.EmployeeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty)))
        Assert.Equal({"Select Employee."}, Answering(Sub() button(Emp).PerformClick()))
        Answering(Sub() Emp.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(4).Text.StartsWith("Asha")).Selected = True)
        Assert.Empty(Answering(Sub() button(Emp).PerformClick()))
        For Each sheet In {Emp.sprEmployeeRows_Sheet1, Emp.sprLoanInstallments_Sheet1}
            Dim typed = If(sheet Is Emp.sprEmployeeRows_Sheet1, rows, If(instalments, {}))
            For r = 0 To typed.Length - 1
                For c = 0 To typed(r).Length - 1
                    sheet.Cells(r, c).Text = typed(r)(c)
                Next
            Next
        Next
        Assert.Empty(Answering(Sub() Emp.btnSaveEmployeeRows.PerformClick()))
        Assert.False(Emp.grpEmployeeRows.Visible)
        Assert.Empty(Answering(Sub() button(Emp).PerformClick()))
        Assert.Equal(rows(0), Enumerable.Range(0, rows(0).Length).Select(Function(c) Emp.sprEmployeeRows_Sheet1.Cells(0, c).Text))
        Emp.btnCancelEmployeeRows.PerformClick()
        Emp.Close()
    End Sub

    ''' <summary>Monthly Payment Details at APR prepared and saved (F5); the saved column of Asha's salary row.</summary>
    Private Shared Function PreparedApril(column As String) As Double
        Dim f = FormsOrg.PaymentScreen("APR")
        Org.Raise(f, "frmDeductorWiseEmployeepaymentStructure_KeyDown", New KeyEventArgs(Keys.F5))
        Answering(Sub() f.Close())
        Return CDbl(Scalar("Select " & column & " From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=1 And SalMonth='APR'", FormsOrg.AssesseeNo))
    End Function

    <Fact>
    Public Sub ALoanInstalmentTypedIsDeductedInMonthlyPaymentDetails()
        Dim pay = New MonthlyPaymentTests().OpenAtApril()
        Answering(Sub() pay.Close())
        TypeRows(Function(e) e.btnEmployeeLoanDetails, {New String() {"Car Loan", "01/03/" & Year(), "60000", "CL-77"}},
                 {New String() {"Car Loan", "01/03/" & Year(), "APR-" & Year(), "2000", "500"}, New String() {"Car Loan", "01/03/" & Year(), "MAY-" & Year(), "2000", "450"}})
        Assert.Equal(2500.0, PreparedApril("LoanInstallment"))
        Main.EmployeeSalaryVoucherToolStripMenuItem.PerformClick() ' the salary voucher lists the month's instalment
        Dim v = BrivoTra.My.MyProject.Forms.frmEmpSalaryVoucher
        v.cboMonth.SelectedIndex = 1
        v.cboMonth.SelectedIndex = 0
        Assert.Equal({"CL-77", "2000.00"}, {v.sprSalaryVoucher_Sheet1.Cells(7, 2).Text, v.sprSalaryVoucher_Sheet1.Cells(7, 4).Text})
        Answering(Sub() v.Close())
    End Sub

    <Fact>
    Public Sub AnAdvanceTypedIsDeductedInMonthlyPaymentDetails()
        Dim pay = New MonthlyPaymentTests().OpenAtApril()
        Answering(Sub() pay.Close())
        TypeRows(Function(e) e.btnEmployeeAdvanceDetails, {New String() {"10/04/" & Year(), "3000"}, New String() {"10/05/" & Year(), "1000"}})
        Assert.Equal(3000.0, PreparedApril("Advance"))
    End Sub

    <Fact>
    Public Sub AnLICPremiumTypedIsTakenInTheTDSComputationsDeductions()
        FormsOrg.Open()
        TypeRows(Function(e) e.btnEmployeeLICDetails, {New String() {"LIC-55", "01/04/" & Year(), "31/03/" & (CInt(Year()) + 5), "Monthly", "1000"}})
        Main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmTDSComputation
        f.sprEmployeeTDSSheet_Sheet1.Cells(0, 6).Value = True ' on gross salary
        Assert.Equal({"Salary details linked for income tax computation of 1 employee(s)."}, Press(f.btnAutocalculateTDSForAllEmployees))
        f.Close()
        ' Monthly from April: the year's 12 premiums, under Life Insurance Premia of the assessment year.
        Assert.Equal(12000.0, CDbl(Scalar("Select InvestmentAmt From [Investment80CCE] Where InvestmentDesc='Life Insurance Premia' And AY=@p0", CStr(CInt(Year()) + 1))))
    End Sub

    <Fact>
    Public Sub AnOvertimeRateTypedPricesTheMonthsOvertimeHours()
        FormsOrg.Open()
        Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,OvertimrHrs) Values (@p0,@p1,1,@p2,'JUN',10)", FormsOrg.AssesseeNo, FormsOrg.DeductorId, Year())
        TypeRows(Function(e) e.btnOvertimeDetails, {New String() {Year(), "JUN", "50"}})
        RunMenu("OvertimeComputationSheetToolStripMenuItem_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmOvertimeCalCul
        SettlementAndOvertimeTests.PickYear(f.cboFinancialYear, Year())
        Answering(Sub() f.cboMonth.Text = "JUN")
        Assert.Equal({"50", "500"}, {CStr(f.sprOvertime_Sheet1.Cells(0, 3).Value), CStr(f.sprOvertime_Sheet1.Cells(0, 10).Value)})
        f.Close()
    End Sub
End Class
