''' <summary>Forms G and N picking a second employee after the first one's values, in the organisation of FormsOrg.</summary>
<Collection("Program")>
Public Class GratuitySlipTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub FormGShowsOnlyTheSecondEmployeesOwnNominees()
        FormsOrg.Open()
        ' Employee 1 gets two nominees and employee 2 one, so the second pick has fewer rows than
        ' the first, and a row left over from the first pick would show in row 1.
        Exec("Insert Into [GratuityNomineeDetails](EmployeeID,DeductorID,NomineeID,NomineeName) Values(1,@p0,1,'Kiran Rao'),(1,@p0,2,'Mohan Rao'),(2,@p0,3,'Meera Shah')", FormsOrg.DeductorId)
        Main.FormGToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormG
        f.cboEmployeeName.SelectedIndex = 0
        Assert.Equal("Mohan Rao", f.sprNominee_Sheet1.Cells(1, 0).Text)
        f.cboEmployeeName.SelectedIndex = 1
        ' Row 1 must be blank: the first employee's second nominee is cleared, not left under the
        ' second employee's single nominee.
        Assert.Equal({"Meera Shah", ""}, {f.sprNominee_Sheet1.Cells(0, 0).Text, f.sprNominee_Sheet1.Cells(1, 0).Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub FormNLoadsAndSavesTheNewlyPickedEmployee()
        FormsOrg.Open()
        Main.FormNToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormN
        f.cboApplicantName.SelectedIndex = 0
        f.txtApplication.Text = "Gratuity for Asha"
        Answering(Sub() f.btnSave.PerformClick())
        f.cboApplicantName.SelectedIndex = 1
        Assert.StartsWith("Ravi", f.cboApplicantName.Text)
        Assert.Equal("", f.txtApplication.Text)
        f.txtApplication.Text = "Gratuity for Ravi"
        Answering(Sub() f.btnSave.PerformClick())
        ' The second save must not overwrite the first employee's row: EmployeeID 1 keeps its own
        ' application, and picking index 0 again reloads it from that row.
        Assert.Equal("Gratuity for Asha", Scalar("Select Application From [FormN] Where DeductorID=@p0 And EmployeeID=1", FormsOrg.DeductorId))
        f.cboApplicantName.SelectedIndex = 0
        Assert.Equal("Gratuity for Asha", f.txtApplication.Text)
        f.Close()
    End Sub
End Class
