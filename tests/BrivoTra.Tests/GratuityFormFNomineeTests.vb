Imports BrivoTra

''' <summary>
''' Form F on an employee whose nominees were saved through Form G, into the nominee table the two forms share, and
''' who has no Form F row yet, in the organisation of FormsOrg.
''' </summary>
<Collection("Program")>
Public Class GratuityFormFNomineeTests

    <Fact>
    Public Sub FormFShowsAndKeepsTheNomineesSavedWithoutAFormFRow()
        FormsOrg.Open()
        Exec("Insert Into [GratuityNomineeDetails](EmployeeID,DeductorID,NomineeID,NomineeName,NomineeAddress,NomineeRelationship,NomineeAge,NomineeGratuityProportion) Values(2,@p0,1,'Meera Shah','2 Lane Wakad','Wife','38','100')",
             FormsOrg.DeductorId)
        Global.BrivoTra.My.MyProject.Forms.frmTaxProMainForm.FormFToolStripMenuItem.PerformClick()
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmFormF
        f.cboEmployeeName.SelectedIndex = 1
        Assert.Equal("Meera Shah", f.sprNominee_Sheet1.Cells(0, 0).Text)
        f.txtWitness1Name.Text = "Vijay More"
        Answering(Sub() f.btnSave.PerformClick())
        Assert.Equal("Meera Shah", Scalar("Select NomineeName From [GratuityNomineeDetails] Where DeductorID=@p0 And EmployeeID=2", FormsOrg.DeductorId))
        f.Close()
    End Sub
End Class
