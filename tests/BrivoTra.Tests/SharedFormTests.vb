Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>The shared dialogs (print settings, code generation message, About, calendar, browser) and the mail,
''' letter format and SQL login screens, opened as the program opens them.</summary>
<Collection("Program")>
Public Class SharedFormTests
    Implements IDisposable
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    Public Sub Dispose() Implements IDisposable.Dispose
        StartUpFormTests.CloseProgram()
    End Sub

    ''' <summary>Calls a handler of a form as its click does.</summary>
    Private Shared Function Raise(target As Object, handler As String, Optional args() As Object = Nothing) As Object
        Return target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, If(args, New Object() {Nothing, EventArgs.Empty}))
    End Function

    ''' <summary>Settings > Mail Settings: the organisation's SMTP account on the local mail server.</summary>
    Private Sub SaveMailAccount(server As TcpListener)
        Main.MailSettingsToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmE_mailSetting
        f.txtMailAddress.Text = "pay@bharat.example"
        f.txtHostName.Text = "127.0.0.1"
        f.txtSmtpPort.Text = DirectCast(server.LocalEndpoint, IPEndPoint).Port.ToString()
        Assert.Contains("Mail settings saved.", Answering(Sub() f.btnSave.PerformClick()))
        f.Close()
    End Sub

    ''' <summary>A mail server on a free local port: it keeps each message it takes and refuses recipients named "refused".</summary>
    Private Shared Function MailServer(received As List(Of String)) As TcpListener
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim serve As New Threading.Thread(
            Sub()
                Try
                    Do
                        Using client = listener.AcceptTcpClient(), s = client.GetStream(), r As New StreamReader(s), w As New StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                            w.WriteLine("220 ready")
                            Dim data As Text.StringBuilder = Nothing
                            Dim line = r.ReadLine()
                            Do While line IsNot Nothing
                                If data IsNot Nothing Then
                                    If line = "." Then received.Add(data.ToString()) : data = Nothing : w.WriteLine("250 ok") Else data.AppendLine(line)
                                ElseIf line.StartsWith("DATA") Then
                                    data = New Text.StringBuilder : w.WriteLine("354 go on")
                                ElseIf line.StartsWith("RCPT") AndAlso line.Contains("refused") Then
                                    w.WriteLine("550 no such mailbox")
                                ElseIf line.StartsWith("QUIT") Then
                                    w.WriteLine("221 bye") : Exit Do
                                Else
                                    w.WriteLine("250 ok")
                                End If
                                line = r.ReadLine()
                            Loop
                        End Using
                    Loop
                Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is IOException
                End Try
            End Sub) With {.IsBackground = True}
        serve.Start()
        Return listener
    End Function

    ''' <summary>Help > About shows the demo the start left and the signed-in user; the registration window, which
    ''' the start only closes, is not left open.</summary>
    <Fact>
    Public Sub AboutShowsTheDemoAndTheUser()
        StartTests.StartProgram()
        Dim shown As String = ""
        Answering(Sub() Main.AboutTaxProEnterPrizeToolStripMenuItem.PerformClick(),
                  Sub(f)
                      Dim about = DirectCast(f, BrivoTra.frmAbout)
                      shown = about.lblLicense.Text & "|" & about.lblUser.Text
                      about.btnOK.PerformClick()
                  End Sub)
        Assert.Equal("Demo version|Logged In : admin", shown)
        Assert.False(BrivoTra.frmAbout.DefInstance.Visible)
        Assert.Empty(Application.OpenForms.OfType(Of BrivoTra.frmRegistration)())
    End Sub

    ''' <summary>The organisation list's calendar shows today and then the picked date with its weekday.</summary>
    <Fact>
    Public Sub CalendarShowsThePickedDateWithItsWeekday()
        StartTests.StartProgram()
        Raise(BrivoTra.My.MyProject.Forms.frmOrganisationIndex, "PictureBox10_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmCalendar
        Assert.True(f.Visible)
        Assert.StartsWith(Format(Today, "dd/MM/yyyy"), f.lblSelectedDate.Text)
        f.MonthCalendar1.SetDate(New Date(2026, 8, 15))
        Assert.Equal("15/08/2026  Saturday", f.lblSelectedDate.Text)
        f.btnClose.PerformClick()
        Assert.False(f.Visible)
    End Sub

    ''' <summary>The PF upload link opens the browser inside the main window; it shows the address the engine opens and
    ''' clears the status when the page is there (Mono has no browser engine here, so its events are raised as it would).</summary>
    <Fact>
    Public Sub BrowserOpensInTheMainWindowAndShowsTheAddressOpened()
        StartTests.StartProgram()
        BrivoTra.My.MyProject.Forms.frmCommonlinks.lnkUpload_LinkClicked(Nothing, Nothing)
        Dim f = BrivoTra.My.MyProject.Forms.frmWebBrowser
        Assert.True(f.Visible)
        Assert.Same(Main, f.MdiParent)
        Dim page As New Uri(Path.Combine(Path.GetTempPath(), "page.html"))
        Raise(f, "WebBrowser1_Navigating", {f.WebBrowser1, New WebBrowserNavigatingEventArgs(page, "")})
        Assert.Equal(page.ToString(), f.txtAddress.Text)
        Assert.Equal("Opening...", f.lblStatus.Text)
        Raise(f, "WebBrowser1_DocumentCompleted", {f.WebBrowser1, New WebBrowserDocumentCompletedEventArgs(page)})
        Assert.Equal("", f.lblStatus.Text)
        f.btnClose.PerformClick()
    End Sub

    ''' <summary>Tools > Letter Formats lists the appointment letter, opens its form in the main window, and its preview shows the letter.</summary>
    <Fact>
    Public Sub LetterFormatsOpenTheAppointmentLetter()
        StartUpFormTests.OpenOrganisation()
        Main.LetterFormatsToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmEnterPrizeLetterFormat
        Assert.Equal(New String() {"Appointment Letter"}, f.lstLetterFormats.Items.Cast(Of String)().ToArray())
        f.btnOpen.PerformClick()
        Dim letter = BrivoTra.My.MyProject.Forms.frmAppointmentLetterFormat
        Assert.True(letter.Visible)
        Assert.Same(Main, letter.MdiParent)
        letter.txtCompanyName.Text = "Asha Textiles"
        letter.btnPreview.PerformClick()
        Dim preview = BrivoTra.My.MyProject.Forms.frmPreview
        Assert.True(preview.Visible)
        Assert.Same(letter.ReportToView, preview.CrystalReportViewer1.ReportSource)
        Assert.Equal("Asha Textiles", FormsOrg.Text(letter.ReportToView, "txtCompanyName"))
        preview.Close()
        letter.Close()
        f.Close()
    End Sub

    ''' <summary>A sheet's Print asks for the settings and prints with those chosen: orientation, margins, pages.</summary>
    <Fact>
    Public Sub SheetIsPrintedWithTheChosenSettings()
        StartTests.StartProgram()
        Dim grid As New FarPoint.Win.Spread.FpSpread()
        Dim mark = "Row " & Guid.NewGuid().ToString("N")
        grid.ActiveSheet.RowCount = 1
        grid.ActiveSheet.ColumnCount = 1
        grid.ActiveSheet.Cells(0, 0).Text = mark
        Dim printed = Path.Combine(Path.GetTempPath(), "TaxPro EnterPrize.html")
        File.Delete(printed)
        Dim messages = Answering(Sub() BrivoTra.TPFormMain.PrintSpreadSheet(grid, "Holiday List", "Generated"),
                                 Sub(f)
                                     Dim settings = DirectCast(f, BrivoTra.frmSheetPrintSettings)
                                     settings.optLandScape.Checked = True
                                     settings.txtLeftMargin.Text = "20"
                                     settings.chkUseAutoSetting.Checked = False
                                     settings.optPageRange.Checked = True
                                     settings.txtPageFrom.Text = "2"
                                     settings.btnOK.PerformClick()          ' no last page: refused, the dialog stays
                                     settings.txtPageTo.Text = "3"
                                     settings.btnOK.PerformClick()
                                 End Sub)
        Assert.Contains("Enter a valid page range.", messages)
        Dim info = grid.ActiveSheet.PrintInfo
        Assert.Equal(FarPoint.Win.Spread.PrintOrientation.Landscape, info.Orientation)
        Assert.Equal(113, info.Margin.Left)
        Assert.Equal(FarPoint.Win.Spread.PrintType.PageRange, info.PrintType)
        Assert.Equal(3, info.PageEnd)
        Assert.Contains(mark, File.ReadAllText(printed))
    End Sub

    ''' <summary>Code generation without settings shows message 21; "Do not show this message again" keeps it
    ''' from showing for the organisation.</summary>
    <Fact>
    Public Sub CodeGenerationMessageIsShownUntilItIsTurnedOff()
        StartUpFormTests.OpenOrganisation()
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.EmployeeCodeGenerationType = 1
        Dim employees As New BrivoTra.frmEmployeeIndex()
        Dim shown As New List(Of String)
        Dim generate = Sub() Answering(Sub() Raise(employees, "GenerateEmployeeCodeDynamically", New Object() {}),
                                       Sub(f)
                                           Dim message = DirectCast(f, BrivoTra.dlgEnterPrizeMessage)
                                           shown.Add(message.lblMessage.Text)
                                           message.chkDoNotShowAgain.Checked = True
                                           message.btnOK.PerformClick()
                                       End Sub)
        generate()
        Assert.Equal(New String() {BrivoTra.dlgEnterPrizeMessage.MessageText(21)}, shown.ToArray())
        Assert.Contains("HR > Employee Code Generation", shown(0))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [MessageDisplayStatus] Where DeductorAssesseeNo=801 And MessageType=21 And DisplayFlag=1")))
        generate()
        Assert.Single(shown)
        employees.Dispose()
    End Sub

    ''' <summary>Tools > Send Mail lists the employees that have an address and mails the ticked ones through the
    ''' organisation's account.</summary>
    <Fact>
    Public Sub SendMailMailsTheTickedEmployees()
        StartUpFormTests.OpenOrganisation()
        Dim received As New List(Of String)
        Dim server = MailServer(received)
        SaveMailAccount(server)
        Exec("Insert Into [EmployeeInfo](DeductorId,EmployeeId,AssesseeNo,FirstName,LastName,EMail,EmpID) Values(8,5,801,'Asha','Rao','asha@bharat.example','E5'),(8,6,801,'Ravi','Shah','ravi@bharat.example','E6'),(8,7,801,'Mohan','Das',Null,'E7')")
        Main.SendMailToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmSendMail
        Assert.Equal(New String() {"Asha Rao <asha@bharat.example>", "Ravi Shah <ravi@bharat.example>"}, f.lstEmployees.Items.Cast(Of String)().ToArray())
        f.lstEmployees.SetItemChecked(1, True)
        f.txtSubject.Text = "Holiday notice"
        f.txtMessage.Text = "Closed on Monday."
        Assert.Contains("Mail sent to 1 of 1 employee(s).", Answering(Sub() f.btnSend.PerformClick()))
        server.Stop()
        Assert.Single(received)
        Assert.Contains("To: ravi@bharat.example", received(0))
        Assert.Contains("Subject: Holiday notice", received(0))
        Assert.Contains("Closed on Monday.", received(0))
        f.Close()
    End Sub

    ''' <summary>Settings > SQL Server User Management adds a login with access to the database, changes its
    ''' password and removes it; the list shows the server's logins each time.</summary>
    <Fact>
    Public Sub SqlLoginIsAddedGivenANewPasswordAndRemoved()
        StartTests.StartProgram()
        Main.SQLServerUserManagementToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmSQLServerUser
        Assert.Contains("sa", f.lstLogins.Items.Cast(Of String)())
        f.txtLoginName.Text = "payclerk"
        f.txtPassword.Text = "Pw#2026"
        f.txtConfirmPassword.Text = "Pw#2026"
        Assert.Contains("Login added.", Answering(Sub() f.btnAdd.PerformClick()))
        Assert.Contains("payclerk", f.lstLogins.Items.Cast(Of String)())
        Assert.Equal(1, CInt(Scalar("Select Count(*) From sys.database_principals Where name='payclerk'")))
        f.lstLogins.SelectedItem = "payclerk"
        f.txtPassword.Text = "New#2026"
        f.txtConfirmPassword.Text = "New#2026"
        Assert.Contains("Password changed.", Answering(Sub() f.btnChangePassword.PerformClick()))
        Assert.Contains("Login removed.", Answering(Sub() f.btnRemove.PerformClick()))
        Assert.DoesNotContain("payclerk", f.lstLogins.Items.Cast(Of String)())
        Assert.Equal(0, CInt(Scalar("Select Count(*) From sys.database_principals Where name='payclerk'")))
        f.Close()
    End Sub
    ' ---- rules and error paths ----

    ''' <summary>Print settings: a cancelled dialog prints nothing and leaves the sheet's settings as they were.</summary>
    <Fact>
    Public Sub CancelledPrintSettingsPrintNothing()
        StartTests.StartProgram()
        Dim grid As New FarPoint.Win.Spread.FpSpread()
        Dim printed = Path.Combine(Path.GetTempPath(), "TaxPro EnterPrize.html")
        File.Delete(printed)
        Answering(Sub() BrivoTra.TPFormMain.PrintSpreadSheet(grid, "Holiday List"),
                  Sub(f) DirectCast(f, BrivoTra.frmSheetPrintSettings).btnCancel.PerformClick())
        Assert.False(File.Exists(printed))
        Assert.Equal("", grid.ActiveSheet.PrintInfo.Header)
        Assert.False(BrivoTra.TPFormMain.blnCancelprinting)
    End Sub

    ''' <summary>Code generation message: closed without OK it records nothing, even ticked, and it shows again
    ''' with the box unticked.</summary>
    <Fact>
    Public Sub CodeGenerationMessageClosedWithoutOKShowsAgainUnticked()
        StartUpFormTests.OpenOrganisation()
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.EmployeeCodeGenerationType = 1
        Dim employees As New BrivoTra.frmEmployeeIndex()
        Dim ticked As New List(Of Boolean)
        For i = 1 To 2
            Answering(Sub() Raise(employees, "GenerateEmployeeCodeDynamically", New Object() {}),
                      Sub(f)
                          Dim message = DirectCast(f, BrivoTra.dlgEnterPrizeMessage)
                          ticked.Add(message.chkDoNotShowAgain.Checked)
                          message.chkDoNotShowAgain.Checked = True
                          message.Close()
                      End Sub)
        Next
        Assert.Equal(New Boolean() {False, False}, ticked.ToArray())
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [MessageDisplayStatus]")))
        employees.Dispose()
    End Sub

    ''' <summary>Send Mail: it needs ticked employees, a subject, an attachment that exists and the organisation's
    ''' account; an address the server refuses is left out and the others are still sent.</summary>
    <Fact>
    Public Sub SendMailRefusesWhatItCannotSendAndGoesOnPastARefusedAddress()
        StartUpFormTests.OpenOrganisation()
        Exec("Insert Into [EmployeeInfo](DeductorId,EmployeeId,AssesseeNo,FirstName,LastName,EMail,EmpID) Values(8,5,801,'Asha','Rao','refused@bharat.example','E5'),(8,6,801,'Ravi','Shah','ravi@bharat.example','E6')")
        Main.SendMailToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmSendMail
        Dim send = Function() Answering(Sub() f.btnSend.PerformClick())
        Assert.Contains("Select the employee(s) to send the mail to.", send())
        f.chkSelectAll.Checked = True
        Assert.Contains("Enter the subject.", send())
        f.txtSubject.Text = "Notice"
        f.txtAttachment.Text = Path.Combine(Path.GetTempPath(), "tst-missing-" & Guid.NewGuid().ToString("N") & ".pdf")
        Assert.Contains("The attachment is not found.", send())
        f.txtAttachment.Text = ""
        Assert.Contains("Define the mail account of the organisation in Settings > Mail Settings.", send())
        Dim received As New List(Of String)
        Dim server = MailServer(received)
        SaveMailAccount(server)
        Assert.Contains("Mail sent to 1 of 2 employee(s).", send())
        server.Stop()
        Assert.Contains("ravi@bharat.example", Assert.Single(received))
        f.Close()
    End Sub

    ''' <summary>SQL Server User Management: a login needs its name and a confirmed password; what the server refuses
    ''' (a login that exists, one that does not) is shown with the server's reason and changes nothing.</summary>
    <Fact>
    Public Sub SqlLoginEntriesAreCheckedAndTheServersRefusalIsShown()
        StartTests.StartProgram()
        Main.SQLServerUserManagementToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmSQLServerUser
        Dim logins = f.lstLogins.Items.Count
        f.txtPassword.Text = "Pw#2026"
        f.txtConfirmPassword.Text = "Pw#2026"
        Assert.Contains("Enter the login name.", Answering(Sub() f.btnAdd.PerformClick()))
        f.txtLoginName.Text = "payclerk"
        f.txtConfirmPassword.Text = "Pw#2027"
        Assert.Contains("The password and its confirmation differ.", Answering(Sub() f.btnAdd.PerformClick()))
        Assert.Contains("Cannot alter the login 'payclerk'", String.Join(vbLf, Answering(Sub()
                                                                                              f.txtConfirmPassword.Text = "Pw#2026"
                                                                                              f.btnChangePassword.PerformClick()
                                                                                          End Sub)))
        f.txtLoginName.Text = "sa"
        Assert.Contains("The server principal 'sa' already exists.", String.Join(vbLf, Answering(Sub() f.btnAdd.PerformClick())))
        Assert.Equal(logins, f.lstLogins.Items.Count)
        Assert.Equal(0, CInt(Scalar("Select Count(*) From sys.database_principals")))
        f.Close()
    End Sub
End Class
