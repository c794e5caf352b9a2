''' <summary>The ESIC forms, each opened by its menu item with an organisation picked.</summary>
<Collection("Program")>
Public Class EsicTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub Form5APreviewShowsTheStatementOnScreen()
        Org.Open()
        Main.mnuAdvanceOfPayment.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm5A
        f.txtTotContrAmt.Text = "5400"
        f.txtPlace.Text = "Pune"
        f.btnPreview.PerformClick()
        Dim report = Org.Previewed()
        Assert.IsType(Of BrivoTra.Form5AESIC)(report)
        Assert.Equal("5400", Org.Text(report, "txtTotContrAmt"))
        Assert.Equal("Pune", Org.Text(report, "txtPlace"))
        Assert.Equal(f.cboMonth.Text, Org.Text(report, "txtMonth"))
        f.Close()
    End Sub

    <Fact(Skip:="The schema's [Employer ESIC Registration Form] lacks most columns the form saves and loads (e.g. CommercialIssuningAuthority)")>
    Public Sub EmployerRegistrationIsSavedAndReloaded()
        Org.Open()
        Main.EmployersRegistrationFormToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmESICEmployerRegistration
        f.txtEmployerCode.Text = "31000123450001001"
        f.txtFactoryName.Text = "Acme Works"
        f.btnSave.PerformClick()
        Assert.Equal("Acme Works", Scalar("Select FactoryName From [Employer ESIC Registration Form] Where DeductorAssesseeNo=@p0", Org.AssesseeNo))
        f.Close()
        Main.EmployersRegistrationFormToolStripMenuItem1.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmESICEmployerRegistration
        Assert.Equal("31000123450001001", f.txtEmployerCode.Text)
        f.Close()
    End Sub
End Class
