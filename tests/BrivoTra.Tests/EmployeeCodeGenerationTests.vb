''' <summary>
''' HR > Employee Code Generation as the employee screen's Add uses it: with licence feature 1 the settings saved on
''' the settings screen build the new employee's code; without it the organisation's prefix ID stays.
''' </summary>
<Collection("Program")>
Public Class EmployeeCodeGenerationTests

    Private Shared ReadOnly Property Emp As BrivoTra.frmEmployeeIndex
        Get
            Return BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        End Get
    End Property

    ''' <summary>HR > Employee Code Generation: organisation-wise, the organisation code and 3 digits, saved.</summary>
    Private Shared Sub SaveSettings()
        BrivoTra.My.MyProject.Forms.frmTaxProMainForm.EmployeeCodeGenerationToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmEmployeeCodeGeneration
        f.optOrganisationWise.Checked = True
        f.lstCodeParts.SetItemChecked(f.lstCodeParts.Items.IndexOf("Organisation Code"), True)
        f.txtNoOfDigits.Text = "3"
        Assert.Equal({"Employee code generation settings saved."}, Answering(Sub() f.btnSave.PerformClick()))
        f.Close()
    End Sub

    ''' <summary>Add on the employee screen; returns the employee ID it fills in, and cancels. The code generation
    ''' messages it shows are added to <paramref name="shown"/> and closed with OK.</summary>
    Private Shared Function AddedEmployeeId(shown As List(Of String)) As String
        Assert.Empty(Answering(Sub() Emp.cmdAddEmployee1.PerformClick(),
                               Sub(d)
                                   Dim message = DirectCast(d, BrivoTra.dlgEnterPrizeMessage)
                                   shown.Add(message.lblMessage.Text)
                                   message.btnOK.PerformClick()
                               End Sub))
        Dim id = Emp.txtEmployeeId.Text
        Answering(Sub() Emp.cmdCancel1.PerformClick())
        Return id
    End Function

    <Fact>
    Public Sub AddBuildsTheCodeFromTheSavedSettingsOnlyWithFeatureOne()
        If Emp.Visible Then Emp.Close()
        OrganisationTests.Restart()
        Dim org = OrganisationTests.Org
        Assert.Empty(Answering(Sub()
                                   org.cmdNewDeductor.PerformClick()
                                   org.txtFirstName.Text = "Acme Works"
                                   org.txtOrganisationCode.Text = "AW"
                                   org.txtPAN.Text = "AAACA1234A"
                                   org.txtTAN.Text = "MUMA12345A"
                                   org.cboState.Text = "MAHARASHTRA"
                                   org.cmdAddUpdateDeductor1.PerformClick()
                               End Sub))
        org.btnOrganisationSettings.PerformClick()
        Dim opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        opts.chkGenerateEmployeeID.Checked = True
        opts.txtEmployeePrefix.Text = "E-"
        Answering(Sub() opts.btnOk.PerformClick())
        Assert.Empty(Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.EmployeeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty)))

        ' Without feature 1 the saved settings are not in force: the prefix ID stays.
        Dim shown As New List(Of String)
        SaveSettings()
        Assert.Equal("E-1", AddedEmployeeId(shown))
        Assert.Empty(shown)

        ' Feature 1 as the licence load puts it in the features read at the start.
        Dim features = BrivoTra.TPFormMain.FeaturesCollection.Tables(0)
        Dim feature = features.NewRow()
        feature("FeatureID") = BrivoTra.TPFormMain.EncryptString("1")
        features.Rows.Add(feature)
        Try
            SaveSettings()
            Assert.Equal("AW001", AddedEmployeeId(shown))
            ' The settings screen keeps no reset condition, which the generator tells as it numbers.
            Assert.Equal({"No reset condition is defined in the organisation wise code generation settings. The employee code is numbered for the whole organisation."}, shown)
        Finally
            features.Rows.Remove(feature)
        End Try
    End Sub
    <Fact>
    Public Sub CommonNumberingStartsAtTheStartingCodeAndCountsOnFromIt()
        If Emp.Visible Then Emp.Close()
        OrganisationTests.Restart()
        OrganisationTests.AddOrganisation("Acme Works")
        Assert.Empty(Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.EmployeeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty)))
        Dim features = BrivoTra.TPFormMain.FeaturesCollection.Tables(0)
        Dim feature = features.NewRow()
        feature("FeatureID") = BrivoTra.TPFormMain.EncryptString("1")
        features.Rows.Add(feature)
        Try
            ' HR > Employee Code Generation: common to all organisations, the running number alone, from 100.
            BrivoTra.My.MyProject.Forms.frmTaxProMainForm.EmployeeCodeGenerationToolStripMenuItem.PerformClick()
            Dim f = BrivoTra.My.MyProject.Forms.frmEmployeeCodeGeneration
            f.optCommon.Checked = True
            f.txtStartingCode.Text = "100"
            Assert.Equal({"Employee code generation settings saved."}, Answering(Sub() f.btnSave.PerformClick()))
            f.Close()
            Dim shown As New List(Of String)
            Assert.Equal("100", AddedEmployeeId(shown))
            Exec("Insert Into [EmployeeInfo](EmployeeId,DeductorId,AssesseeNo,FirstName,EmpID) Values(1,@p0,1,'Asha','100')", BrivoTra.TPFormMain.intDeductorId)
            Assert.Equal("101", AddedEmployeeId(shown))
            Assert.Empty(shown)
        Finally
            features.Rows.Remove(feature)
            BrivoTra.My.MyProject.Forms.frmOrganisationIndex.EmployeeCodeGenerationType = -1
        End Try
    End Sub

    ''' <summary>Organisation-wise numbering per designation: a designation already full to its range gives no code,
    ''' and the generator reports that it made none.</summary>
    <Fact>
    Public Sub ADesignationFullToItsRangeGivesNoCode()
        If Emp.Visible Then Emp.Close()
        OrganisationTests.Restart()
        OrganisationTests.AddOrganisation("Acme Works")
        Dim assesseeNo = BrivoTra.TPFormMain.intDeductorAssesseeNo
        Exec("Insert Into [Employee Designation Info](DeductorAssesseeNo,Designation) Values(@p0,'Clerk')", assesseeNo)
        Exec("Insert Into [Organisation Wise Code Generation Settings](DeductorAssesseeNo,NoOfdigitInCode,ResetCodition,IDField,IncludeField,SrNo) Values(@p0,3,2,'Organisation Code',0,1)", assesseeNo)
        Exec("Insert Into [Organisation Wise Code Reset Criteria](DeductorAssesseeNo,ResetType,StartFrom,MaxRange,SrNo) Values(@p0,'Clerk',1,1,1)", assesseeNo)
        Exec("Insert Into [EmployeeInfo](EmployeeId,DeductorId,AssesseeNo,FirstName,EmpID,Designation) Values(1,@p0,1,'Asha','1','Clerk')", BrivoTra.TPFormMain.intDeductorId)
        Assert.Empty(Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.EmployeeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty)))
        Emp.cboDesignation.SelectedIndex = Emp.cboDesignation.FindStringExact("Clerk")
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.EmployeeCodeGenerationType = 2
        Try
            Dim generated As Boolean
            Dim shown As New List(Of String)
            Answering(Sub() generated = CBool(GetType(BrivoTra.frmEmployeeIndex).GetMethod("GenerateEmployeeCodeDynamically", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Emp, Nothing)),
                      Sub(d)
                          Dim message = DirectCast(d, BrivoTra.dlgEnterPrizeMessage)
                          shown.Add(message.lblMessage.Text)
                          message.btnOK.PerformClick()
                      End Sub)
            Assert.Equal({"The employee code has reached the maximum range defined for it. Change the range in the code generation settings."}, shown)
            Assert.Equal("", Emp.txtEmployeeId.Text)
            Assert.False(generated)
        Finally
            BrivoTra.My.MyProject.Forms.frmOrganisationIndex.EmployeeCodeGenerationType = -1
        End Try
    End Sub
End Class
