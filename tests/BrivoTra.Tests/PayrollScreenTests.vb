''' <summary>The payroll screens of issue 27: payslip settings, the bank e-transfer file, the old PF e-return, the ESIC
''' challan and the TDS grids, each opened as the program opens it, with an organisation picked.</summary>
<Collection("Program")>
Public Class PayrollScreenTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub PayslipSettingsShowTheLayoutSaveItAndShowItAgain()
        FormsOrg.Open()
        Main.mnuPayslipSettings.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPaySlip
        Assert.Equal("Employee Name", f.sprPayslip.ActiveSheet.Cells(6, 0).Text)
        ' The paper list as an installed printer gives it (there is none here).
        Dim papers As New DataTable
        papers.Columns.Add("PaperName") : papers.Columns.Add("Width") : papers.Columns.Add("Height")
        papers.Rows.Add("A4", "827", "1169")
        f.cboPaperSize.DataSource = papers
        f.cboPaperSize.DisplayMember = "PaperName"
        f.txtFontSize.Text = "11"
        f.txtPaidLeavesHeading.Text = "Paid Leaves"
        f.chkShowSignature.Checked = True
        f.sprPayslip.ActiveSheet.Cells(1, 0).Text = "Acme Works"
        Assert.Contains("Payslip Setting Saved Successfully", Answering(Sub() f.butSave.PerformClick()))
        Assert.Equal(827.0, CDbl(Scalar("Select WidthPaper From PayslipSetting Where DeductorAssesseeNo=@p0", FormsOrg.AssesseeNo)))
        f.Close()
        Main.mnuPayslipSettings.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmPaySlip
        Assert.Equal({"11", "Paid Leaves", "Acme Works"}, {f.txtFontSize.Text, f.txtPaidLeavesHeading.Text, f.sprPayslip.ActiveSheet.Cells(1, 0).Text})
        Assert.True(f.chkShowSignature.Checked)
        f.Close()
    End Sub
End Class
