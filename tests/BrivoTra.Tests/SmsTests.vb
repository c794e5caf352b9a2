''' <summary>SMS from the employee list: marked employees' numbers go to the SMS window, which sends through the
''' SMS control (its stand-in writes one outbox line per number).</summary>
<Collection("Program")>
Public Class SmsTests
    Implements IDisposable
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    Public Sub Dispose() Implements IDisposable.Dispose
        StartUpFormTests.CloseProgram()
    End Sub

    <Fact>
    Public Sub SendingToMarkedEmployeesPutsOneMessageForEachInTheOutbox()
        Dim outbox = Path.Combine(Path.GetTempPath(), "tst-sms-outbox-" & Guid.NewGuid().ToString("N") & ".txt")
        Environment.SetEnvironmentVariable("SENDSMS_OUTBOX", outbox)
        StartUpFormTests.OpenOrganisation()
        For Each e In {New Object() {1, "Asha", "9800000001"}, New Object() {2, "Ravi", "9800000002"}, New Object() {3, "Uma", "9800000003"}}
            Exec("Insert Into [EmployeeInfo](DeductorId,EmployeeId,AssesseeNo,FirstName,LastName,JoinDate,CellNo,EntryDate) Values(8,@p0,801,@p1,'K','01/04/2020',@p2,@p3)", e(0), e(1), e(2), Date.Today)
        Next
        Answering(Sub() Main.EmployeeDetailsToolStripMenuItem.PerformClick())
        Dim index = BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        Assert.Equal(3, index.lstAssesseeDisplay.Items.Count)

        ' Nobody is marked yet: there is no number to send to.
        Assert.Contains("Invalid Phone No(s).", Answering(Sub() index.mnuSendSMSToMarked.PerformClick()))
        For Each name In {"Asha", "Uma"}
            index.lstAssesseeDisplay.SelectedItems.Clear()
            index.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(4).Text.StartsWith(name)).Selected = True
            Answering(Sub() index.mnuMarkForSMS.PerformClick())
        Next
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [EmployeeInfo] Where MarkForSMS=0")))
        index.mnuSendSMSToMarked.PerformClick()
        Dim sms = BrivoTra.frmBusinessSMS.DefInstance
        Assert.True(sms.Visible)
        ' The window reads the numbers when it comes to the front; with no window manager on the virtual display
        ' nothing activates it, so its activation is raised as the window manager would.
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(sms, {EventArgs.Empty})
        Assert.Equal("9800000001,9800000003", sms.txtPhoneNos.Text)
        sms.txtUserID.Text = "payroll"
        sms.txtPassword.Text = "secret"
        ' An empty message is refused and nothing is sent.
        sms.txtMessage.Text = " "
        Assert.Contains("Enter the message.", Answering(Sub() sms.btnSend.PerformClick()))
        Assert.False(File.Exists(outbox))

        sms.txtMessage.Text = "Salary credited"
        Assert.Contains("Message sent.", Answering(Sub() sms.btnSend.PerformClick()))
        Dim lines = File.ReadAllLines(outbox).Select(Function(l) l.Split(ControlChars.Tab)).ToList()
        Assert.Equal({"9800000001", "9800000003"}, lines.Select(Function(l) l(2)).OrderBy(Function(n) n).ToArray())
        Assert.All(lines, Sub(l) Assert.Equal("Salary credited", l(4)))
        sms.Close()
        index.Close()
        File.Delete(outbox)
    End Sub
End Class
