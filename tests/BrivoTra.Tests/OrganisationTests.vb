''' <summary>
''' The organisation list, the home screen after sign-in: an organisation added through its fields and buttons, picked
''' from the list for the jobs, and the rules of its save.
''' </summary>
<Collection("Program")>
Public Class OrganisationTests

    Friend Shared ReadOnly Property Org As BrivoTra.frmOrganisationIndex
        Get
            Return BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        End Get
    End Property

    ''' <summary>New, the fields, Add / Update, as a user adds an organisation; returns the messages shown.</summary>
    Friend Shared Function AddOrganisation(name As String, Optional pan As String = "AAACA1234A") As List(Of String)
        Return Answering(Sub()
                             Org.cmdNewDeductor.PerformClick()
                             Org.txtFirstName.Text = name
                             Org.txtPAN.Text = pan
                             Org.txtTAN.Text = "MUMA12345A"
                             Org.cboState.Text = "MAHARASHTRA"
                             Org.cmdAddUpdateDeductor1.PerformClick()
                         End Sub)
    End Function

    ''' <summary>The start on a fresh database; a list left from an earlier start is built again.</summary>
    Friend Shared Sub Restart()
        StartTests.StartProgram()
        Answering(Sub()
                      If Org.blnWorkInitialised Then Org.cmdDeductorCancel.PerformClick()
                      Org.cmdFind.PerformClick()
                  End Sub)
    End Sub

    Private Shared Function Listed() As List(Of String)
        Return Org.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToList()
    End Function

    <Fact>
    Public Sub AnOrganisationAddedOnTheScreenIsSavedListedAndPickedForTheJobs()
        Restart()
        ' A fresh database: the list is empty and the year list holds the current year.
        Assert.Equal({"<No Entries Found for Selected Criteria.>"}, Listed())
        Assert.Equal(BrivoTra.TPFormMain.GetCurrentFY(), Org.cboFinancialYear.Text)

        Assert.Empty(AddOrganisation("Acme Works"))
        Dim id = CInt(Scalar("Select DeductorId From [DeductorInfo] Where FirstName=@p0 And PAN=@p1 And TAN=@p2", "Acme Works", "AAACA1234A", "MUMA12345A"))
        Dim assesseeNo = CInt(Scalar("Select AssesseeNo From [AssesseeLinkTable] Where DeductorId=@p0", id))
        Assert.Equal({"Acme Works"}, Listed())

        ' The list picks it: the globals every job handler checks are set, the admin has full access.
        Org.lstAssesseeDisplay.Items(0).Selected = False
        Org.lstAssesseeDisplay.Items(0).Selected = True
        Assert.Equal(id, BrivoTra.TPFormMain.intDeductorId)
        Assert.Equal(assesseeNo, BrivoTra.TPFormMain.intDeductorAssesseeNo)
        Assert.Equal("Admin", Org.strAccessUserLevel)
        Assert.False(Org.blnWorkInitialised)
        Assert.Equal("Acme Works", Org.lblOrganisationName.Text)
        Assert.Equal("MAHARASHTRA", Org.cboState.Text)

        ' Update, a changed field, Add / Update: the same row is rewritten.
        Assert.Empty(Answering(Sub()
                                   Org.cmdUpdateDeductor1.PerformClick()
                                   Org.txtEmail.Text = "accounts@acme.example"
                                   Org.cmdAddUpdateDeductor1.PerformClick()
                               End Sub))
        Assert.Equal("accounts@acme.example", Scalar("Select Email From [DeductorInfo] Where DeductorId=@p0", id))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [DeductorInfo]")))
    End Sub

    <Fact>
    Public Sub SaveRules()
        Restart()
        ' Without a name nothing is saved, and the entry stays open.
        Assert.Equal({"Name filed can not keep blank."}, AddOrganisation(""))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [DeductorInfo]")))
        Assert.True(Org.blnWorkInitialised)
        ' While it is open, no other organisation can be started, and no job opens.
        Assert.Equal({"Please Update the Details first."}, Answering(Sub() Org.cmdNewDeductor.PerformClick()))
        Assert.Equal({"Please update the details."}, Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.EmployeeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty)))
        Answering(Sub() Org.cmdDeductorCancel.PerformClick())
        Assert.False(Org.blnWorkInitialised)

        ' A picked organisation is locked until Update is pressed.
        AddOrganisation("Acme Works")
        Org.txtEmail.Text = "changed@acme.example"
        Assert.Equal({"Master Information is currently locked."}, Answering(Sub() Org.cmdAddUpdateDeductor1.PerformClick()))
        Assert.Equal("", Scalar("Select IsNull(Email,'') From [DeductorInfo]"))
    End Sub
End Class
