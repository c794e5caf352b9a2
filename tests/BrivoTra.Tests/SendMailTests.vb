''' <summary>Tools > Send Mail with Outlook chosen in Mail Settings.</summary>
<Collection("Program")>
Public Class SendMailTests
    Implements IDisposable
    ''' <summary>
    ''' The main form's default instance; the Mail Settings and Send Mail screens open from its
    ''' menu.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' Clears both environment variables and closes the program after the test, so later tests
    ''' start without these Outlook settings.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("OUTLOOK_PICKUP_DIR", Nothing)
        Environment.SetEnvironmentVariable("OUTLOOK_ACCOUNTS", Nothing)
        StartUpFormTests.CloseProgram()
    End Sub

    ''' <summary>With Outlook as the mail option and no SMTP host, each ticked employee's mail goes through Outlook
    ''' (the stand-in writes one .eml per mail).</summary>
    <Fact>
    Public Sub SendMailThroughOutlookWritesOneMailPerEmployee()
        ' Each run gets its own folder under the temp path, and the sent mails are read from it
        ' afterwards.
        Dim pickup = Path.Combine(Path.GetTempPath(), "tst-outlook-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("OUTLOOK_PICKUP_DIR", pickup)
        Environment.SetEnvironmentVariable("OUTLOOK_ACCOUNTS", "pay@bharat.example")
        StartUpFormTests.OpenOrganisation()
        ' Two employees with mail addresses are inserted directly, which gives the send screen two
        ' names to tick.
        Exec("Insert Into [EmployeeInfo](DeductorId,EmployeeId,AssesseeNo,FirstName,LastName,EMail,EmpID) Values(8,5,801,'Asha','Rao','asha@bharat.example','E5'),(8,6,801,'Ravi','Shah','ravi@bharat.example','E6')")
        Main.MailSettingsToolStripMenuItem.PerformClick()
        Dim settings = BrivoTra.My.MyProject.Forms.frmE_mailSetting
        settings.txtMailAddress.Text = "pay@bharat.example"
        ' Outlook is chosen as the mail option, and no SMTP host is given.
        settings.optOutlook.Checked = True
        Assert.Contains("Mail settings saved.", Answering(Sub() settings.btnSave.PerformClick()))
        settings.Close()
        Main.SendMailToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmSendMail
        ' Select all ticks both employees, so the result must report 2 of 2.
        f.chkSelectAll.Checked = True
        f.txtSubject.Text = "Holiday notice"
        Assert.Contains("Mail sent to 2 of 2 employee(s).", Answering(Sub() f.btnSend.PerformClick()))
        ' Each file in the folder is read as one mail. There must be two, and each of the two
        ' addresses must appear exactly once.
        Dim mails = Directory.GetFiles(pickup).Select(Function(p) File.ReadAllText(p)).ToArray()
        Assert.Equal(2, mails.Length)
        Assert.Single(mails, Function(m) m.Contains("To: asha@bharat.example"))
        Assert.Single(mails, Function(m) m.Contains("To: ravi@bharat.example"))
        f.Close()
    End Sub
End Class
