''' <summary>Slips of the ESIC forms: the challan's employer code.</summary>
<Collection("Program")>
Public Class EsicSlipTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub ChallanShowsTheEmployersCodeNotTheEarlierCoverage()
        FormsOrg.Open()
        ' The registration holds two codes, and the challan must take the one typed as the
        ' employer code.
        Main.EmployersRegistrationFormToolStripMenuItem1.PerformClick()
        Dim reg = BrivoTra.My.MyProject.Forms.frmESICEmployerRegistration
        reg.txtEmployerCode.Text = "31000123450001001"
        reg.txtESICode.Text = "29000111110000999"
        reg.btnSave.PerformClick()
        reg.Close()
        Main.ChallanToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmESICChallan
        Assert.Equal("31000123450001001", f.txtEmployerCode.Text)
        ' Close is wrapped in Answering in case the challan asks something on closing.
        Answering(Sub() f.Close())
    End Sub
End Class
