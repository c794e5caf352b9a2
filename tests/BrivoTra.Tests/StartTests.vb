''' <summary>
''' The program's start as My.Application runs it: the main form's Load reads the settings, opens the database, asks
''' for the login, checks the trial and the licence (the licence servers can't be reached here, so it is left in demo),
''' and opens the organisation list.
''' </summary>
<Collection("Program")>
Public Class StartTests

    ''' <summary>Answers the start-up dialogs as a user on a fresh install does.</summary>
    Public Shared Sub SignIn(f As Form)
        Select Case f.GetType().Name
            Case "frmLogin"
                Dim login = DirectCast(f, BrivoTra.frmLogin)
                login.txtUserID.Text = "admin"
                login.btnOK.PerformClick()
            Case "frmRegisterFreeLicense"
                DirectCast(f, BrivoTra.frmRegisterFreeLicense).btnExistingUser.PerformClick()
            Case "frmRegistrationNew"
                DirectCast(f, BrivoTra.frmRegistrationNew).btnClose.PerformClick()
        End Select
    End Sub

    ''' <summary>The program started afresh: one left running by an earlier test is closed first.</summary>
    Public Shared Function StartProgram(Optional onDialog As Action(Of Form) = Nothing) As List(Of String)
        StartUpFormTests.CloseProgram()
        ' A main form that a child kept from closing is let go, so that the next start runs Load again.
        For Each f In Application.OpenForms.OfType(Of BrivoTra.frmTaxProMainForm)().ToList()
            f.Dispose()
        Next
        ' As a new process starts: the settings the last start read and wrote are not carried over.
        BrivoTra.TPFormMain.dsApplicationSetting = New DataSet
        BrivoTra.TPFormMain.dsDBChangeInfo = New DataSet
        ' The organisation list outlives the main form here, so its Load does not put the code generation type back.
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.EmployeeCodeGenerationType = -1
        File.Delete(Path.Combine(Application.StartupPath, "ApplicationSetting.xml"))
        File.Delete(Path.Combine(Application.StartupPath, "DBChangesInfo.xml"))
        NewDatabase()
        BrivoTra.RegistryAccess.SetKeyValue(AppKey, "SQlServerName", Server.Split("="c, ";"c)(1).Trim())
        BrivoTra.RegistryAccess.SetKeyValue(AppKey, "ServerPCName", Environment.MachineName)
        Return Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.Show(), If(onDialog, AddressOf SignIn))
    End Function

    <Fact>
    Public Sub StartSignsInAndOpensTheOrganisationListInDemo()
        Dim messages = StartProgram()
        Assert.Contains("Trial/Free Veriosn 365 day(s) remaining.", messages)
        Assert.Equal("admin", BrivoTra.TPFormMain.strLoginUserName)
        Assert.Equal(BrivoTra.License_Type.DEMO_ACTIVE, BrivoTra.TPFormMain.LicenseType)
        Assert.True(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.Visible)
        ' The first start records the trial's installation date.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [EnterPrize Trial Version Details]")))
    End Sub

    <Fact>
    Public Sub ALicenceTheServerRefusesLeavesTheProgramInDemo()
        ' The licence server's address is a port of this machine where nothing listens.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim address = PrideTor.RegistrationApi.ApiBaseUrl
        PrideTor.RegistrationApi.ApiBaseUrl = "http://127.0.0.1:" & DirectCast(listener.LocalEndpoint, Net.IPEndPoint).Port & "/api"
        listener.Stop()
        Try
            Dim messages = StartProgram(Sub(f)
                                            Dim registration = TryCast(f, BrivoTra.frmRegistrationNew)
                                            If registration IsNot Nothing Then
                                                registration.txtRegisteredUserID.Text = "user1"
                                                registration.btnActivateLicense.PerformClick()
                                            End If
                                            SignIn(f)
                                        End Sub)
            Assert.Contains(messages, Function(m) m.Contains("Failed to get Response."))
            Assert.Equal(BrivoTra.License_Type.DEMO_ACTIVE, BrivoTra.TPFormMain.LicenseType)
            Assert.True(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.Visible)
        Finally
            PrideTor.RegistrationApi.ApiBaseUrl = address
        End Try
    End Sub

    <Fact>
    Public Sub AnExpiryTheTrialRecordedStaysWhenTheClockIsBackInTheTrial()
        ' The trial's row, as an earlier start left it on finding the clock before the installation date.
        Dim messages = StartProgram(Sub(f)
                                        If TypeOf f Is BrivoTra.frmLogin Then Exec("Insert Into [EnterPrize Trial Version Details] (InstallationDate,TrialDays,TrialFlag) Values (@p0,0,1)",
                                                                                   BrivoTra.TPFormMain.EncryptString(Date.Today.ToString("dd/MM/yyyy")))
                                        If TypeOf f Is BrivoTra.frmLogin OrElse TypeOf f Is BrivoTra.frmRegisterFreeLicense OrElse TypeOf f Is BrivoTra.frmRegistrationNew Then SignIn(f) Else f.Close()
                                    End Sub)
        Assert.True(BrivoTra.TPFormMain.TrialVersionExpired)
        Assert.DoesNotContain("Trial/Free Veriosn 365 day(s) remaining.", messages)
        StartProgram() ' the later tests start from the trial in force
    End Sub
End Class
