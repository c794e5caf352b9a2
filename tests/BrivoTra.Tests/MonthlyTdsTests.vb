''' <summary>The month's TDS of Monthly Payment Details, as the TDS computation spreads the year's tax, and its payment date on the challan.</summary>
<Collection("Program")>
Public Class MonthlyTdsTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>Asha's 60000 + 24000 a month from APR, her tax bifurcated on the TDS computation, and APR prepared (F5).</summary>
    Private Function AprilPrepared() As BrivoTra.frmDeductorWiseEmployeepaymentStructure
        FormsOrg.Open()
        FormsOrg.PaidFromApril(1)
        Main.DefineTDSDetailsToolStripMenuItem1.PerformClick()
        Dim tds = BrivoTra.My.MyProject.Forms.frmTDSComputation
        tds.chkBifurcateTDS.Checked = True
        Raise(tds, "sprEmployeeTDSSheet_ButtonClicked", New FarPoint.Win.Spread.EditorNotifyEventArgs(0, 11)) ' Adjust: the row is saved, then its months shown
        tds.Close()
        Dim f = FormsOrg.PaymentScreen("APR")
        Org.Raise(f, "frmDeductorWiseEmployeepaymentStructure_KeyDown", New KeyEventArgs(Keys.F5))
        Return f
    End Function

    <Fact>
    Public Sub AMonthDeductsItsShareOfTheBifurcatedTax()
        Dim f = AprilPrepared()
        ' The year's 107744 over 12 months: 8633.33 tax and 345.33 cess.
        Assert.Equal(8978.66, CDbl(Scalar("Select TDS From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=1 And SalMonth='APR'", FormsOrg.AssesseeNo)))
        ' The payslip's TDS row keeps the paise.
        f.sprpaymentSummary.Focus()
        Answering(Sub() f.DefaultPayslipForAllEmployeesToolStripMenuItem.PerformClick())
        Assert.Equal(8978.66, CDbl(Scalar("Select Deduction From [Report Monthly Salary Details] Where EmployeeID=1 And DeductionHead='TDS'")))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub TheChallanShowsTheDateTheSalaryWasPaid()
        Dim f = AprilPrepared()
        Dim sheet = f.sprpaymentSummary_Sheet1
        Dim dateColumn = Enumerable.Range(0, sheet.ColumnCount).First(Function(c) sheet.ColumnHeader.Cells(0, c).Text = "Payment Date")
        sheet.Cells(0, dateColumn).Text = "30/04/" & FY()
        Org.Raise(f, "sprpaymentSummary_EditChange", New FarPoint.Win.Spread.EditorNotifyEventArgs(0, dateColumn))
        Dim leave = f.GetType().GetMethod("sprpaymentSummary_Leave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Answering(Sub() leave.Invoke(f, {f, EventArgs.Empty}), answer:="Yes") ' save the changes in the salary sheet
        Answering(Sub() f.Close())
        RunMenu("ToolStripMenuItem12_Click")
        Dim ch = BrivoTra.My.MyProject.Forms.frmPrepareChallan
        ch.cboQuarter.SelectedIndex = 0
        Press(ch.butSaveTransaction)
        Assert.Equal({"30/04/" & FY(), "30/04/" & FY()}, {ch.sprChallanDetails_Sheet1.Cells(0, 11).Text, ch.sprChallanDetails_Sheet1.Cells(0, 12).Text})
        ch.Close()
    End Sub
End Class
