Imports CrystalDecisions.CrystalReports.Engine

''' <summary>The monthly PF returns (Form 5 of new members, Form 12A), each opened by its menu item with an organisation picked.</summary>
<Collection("Program")>
Public Class PfReturnFormTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub Form5NewMembersAreSavedReloadedAndPreviewed()
        FormsOrg.Open()
        Main.FormNo5ToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm15
        Assert.Contains("Please click 'New' Button to prepare New Form No.5", Answering(Sub() f.cmdSave.PerformClick()))
        f.btnNew.PerformClick()
        Dim s = f.sprEmpInfo_Sheet1
        s.Cells(0, 0).Text = "PUN/1234/3" : s.Cells(0, 1).Text = "Meera Iyer" : s.Cells(0, 2).Text = "Suresh"
        s.Cells(0, 4).Text = "Female" : s.Cells(0, 18).Text = "9800000000"
        f.cmdSave.PerformClick()
        ' Saved, listed for the month and shown again; the sex is kept as its first letter.
        Assert.Equal("F", Scalar("Select Sex From [Form No 5 Info] Where AssesseeNo=@p0 And Month='APR'", FormsOrg.AssesseeNo))
        Assert.Equal(1, f.cboChallanList1.Items.Count)
        Assert.Equal({"Meera Iyer", "F", "9800000000"}, {s.Cells(0, 1).Text, s.Cells(0, 4).Text, s.Cells(0, 18).Text})
        Assert.False(f.lblStatus.Visible)
        f.cmdPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.IsType(Of BrivoTra.Form5)(report)
        Assert.Equal("APR", FormsOrg.Text(report, "txtMonth"))
        Assert.Equal(Split(f.cboChallanList1.Text, "-")(0).Trim(), report.DataDefinition.ParameterFields("FormSrNo").CurrentValues(0).Value.ToString())
        Answering(Sub() f.Close())
    End Sub
End Class
