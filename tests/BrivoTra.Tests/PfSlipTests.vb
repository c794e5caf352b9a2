''' <summary>Slips of the PF forms: the challan's A/c 1 total, Form 6A's remittance columns, Form 10's code.</summary>
<Collection("Program")>
Public Class PfSlipTests
    ''' <summary>
    ''' Each test opens the organisation first, so every form reached from these menu items has one
    ''' picked.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub ChallanAccount1TotalIsTheEmployersAndTheEmployeesShare()
        FormsOrg.Open()
        Main.MonthlyChallanToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmChallanForEmployeePF
        f.cboMonth.SelectedIndex = 0
        Answering(Sub() f.btnNew.PerformClick())
        f.txtTotalWagesAC1.Text = "43000"
        f.txtTotalSubscriberAC1.Text = "3"
        ' With 43000 of wages the employee's share is 12%, 5160; the employer's 1578 is 5160 less
        ' 3582 (8.33% of 43000, rounded), and the A/c 1 total 6738 is the sum of the two shares.
        Assert.Equal({"5160", "1578", "6738"}, {f.txtEmployeeContShare1.Text, f.txtEmployerContShare1.Text, f.txtpart1Total1.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub Form6AShowsTheChallansAdminChargesAndPensionUnderTheirHeadings()
        FormsOrg.Open()
        Main.MonthlyChallanToolStripMenuItem1.PerformClick()
        Dim challan = BrivoTra.My.MyProject.Forms.frmChallanForEmployeePF
        challan.cboMonth.SelectedIndex = 0
        Answering(Sub() challan.btnNew.PerformClick())
        challan.txtADM1.Text = "500"
        ' 3582 is the same 8.33% pension share as in the test above, and 500 goes in as admin
        ' charges; both must reach Form 6A once the challan is saved.
        challan.txtEmployerContShare2.Text = "3582"
        Answering(Sub() challan.cmdSave1.PerformClick())
        challan.Close()
        Main.FormNo6AToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.PFAnnualReturn1
        ' Filling from the challans raises a question; answering Yes lets it copy the saved April
        ' challan into the remittance grid.
        Answering(Sub() f.btnFillFromChallan.PerformClick(), answer:="Yes")
        Dim sheet = f.sprRemitances_Sheet1
        ' The April row is looked up by its label among the twelve month rows rather than assumed
        ' to be row 0.
        Dim row = Enumerable.Range(0, 12).First(Function(r) sheet.Cells(r, 0).Text = "APR")
        ' The column is chosen by the start of its header text among columns 1 to 5, so the check
        ' holds whatever order the headings take.
        Dim under = Function(heading As String) sheet.Cells(row, Enumerable.Range(1, 5).First(Function(c) sheet.ColumnHeader.Cells(0, c).Text.StartsWith(heading))).Text
        ' Val reads the leading number of each cell, so a formatted value such as 3582.00 still
        ' equals 3582.
        Assert.Equal({3582.0, 500.0}, {Val(under("Pension Fund")), Val(under("Administrative"))})
        f.Close()
    End Sub

    <Fact>
    Public Sub Form10TakesTheCodesSavedForTheOrganisation()
        FormsOrg.Open()
        Main.PFToolStripMenuItem1.PerformClick()
        Dim pf = BrivoTra.My.MyProject.Forms.frmDeductorPFESICDetails
        pf.txtCodeNo.Text = "MHBAN0012345"
        pf.txtGroupCode.Text = "A1"
        Answering(Sub() pf.btnSave.PerformClick())
        Main.FormNo10ToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm10
        ' The codes were saved only on the PF details screen, so Form 10 must read them back for
        ' the organisation when it opens.
        Assert.Equal({"MHBAN0012345", "A1"}, {f.txtCodeNo.Text, f.txtGroupCode.Text})
        f.Close()
    End Sub
End Class
