''' <summary>Settings > Server Settings of the main menu (frmApplicationSetting), which opens with no organisation selected.</summary>
<Collection("Program")>
Public Class ServerSettingsTests

    <Fact>
    Public Sub ServerSettingsOpenWithNoOrganisationSelectedAndShowTheServerAndConnection()
        StartTests.StartProgram()
        Dim instance = Server.Split("="c, ";"c)(1).Trim()
        ' The server and connection as the installer writes them to the settings file (encoded), none in the registry.
        For Each key In {"SQlServerName", "SQLConnectionString"}
            BrivoTra.RegistryAccess.SetKeyValue(AppKey, key, "")
        Next
        BrivoTra.TPFormMain.AddUpdateApplicationSetting("SQlServerName", BrivoTra.TPFormMain.EncryptString(instance))
        BrivoTra.TPFormMain.AddUpdateApplicationSetting("SQLConnectionString", BrivoTra.TPFormMain.EncryptString(ConnectionString))
        Dim main = Global.BrivoTra.My.MyProject.Forms.frmTaxProMainForm
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmApplicationSetting
        Try
            Assert.Empty(Answering(Sub() main.ServerSettingsToolStripMenuItem.PerformClick()))
            Assert.True(f.Visible)
            Assert.Equal(instance, f.txtServername.Text)
            Assert.Equal(ConnectionString, f.txtConnectionString.Text)
        Finally
            f.Close()
            BrivoTra.RegistryAccess.SetKeyValue(AppKey, "SQlServerName", instance)
            BrivoTra.RegistryAccess.SetKeyValue(AppKey, "SQLConnectionString", ConnectionString)
        End Try
    End Sub
End Class
