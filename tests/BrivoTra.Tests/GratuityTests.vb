Imports CrystalDecisions.CrystalReports.Engine

''' <summary>An organisation with two employees, picked as the organisation list picks one.</summary>
Public NotInheritable Class FormsOrg
    ''' <summary>
    ''' DeductorId keys the DeductorInfo row and every employee row; AssesseeNo is the key the
    ''' salary, leave and attendance tables are written under in these tests.
    ''' </summary>
    Public Const DeductorId As Integer = 7, AssesseeNo As Integer = 701

    Public Shared Sub Open()
        StartTests.StartProgram() ' the main form is shown once; its MDI children show only then
        Exec("Insert Into [DeductorInfo](DeductorId,AssesseeNo,PAN,FirstName,Address1,Address2,City,State,TAN,OrgName) Values(@p0,@p1,'AAACA1234A','Acme Works','1 Mill Road','Bhosari','Pune','MAHARASHTRA','PNEA12345A','Acme Works')", DeductorId, AssesseeNo)
        Employee(1, "Asha", "Rao", "01/04/2015", "")
        Employee(2, "Ravi", "Shah", "01/06/2018", "")
        ' The list is copied with ToList first, because closing a form removes it from
        ' Application.OpenForms while the loop runs. Every form left by an earlier test is closed
        ' except the main form and the index, so the next menu click builds a fresh form.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not TypeOf f Is BrivoTra.frmTaxProMainForm AndAlso Not TypeOf f Is BrivoTra.frmOrganisationIndex Then f.Close()
        Next
        ' As the list's selection does: the organisation's row into the index's fields and the globals.
        Dim index = BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        Try
            ' LoadDeductorInfo is private, so it is found with NonPublic binding and invoked with
            ' the id as a Long. Any exception it throws arrives wrapped in a
            ' TargetInvocationException, and the filter below lets through every one whose message
            ' does not name that table.
            index.GetType().GetMethod("LoadDeductorInfo", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(index, New Object() {CLng(DeductorId)})
        Catch ex As Reflection.TargetInvocationException When ex.InnerException.Message.Contains("Establishment ESIC Details")
            ' The schema has no such table (a known gap); the fields and globals are set before it is read.
        End Try
        ' These four settings are made after the load, so whatever the load left in them is
        ' replaced.
        index.blnWorkInitialised = False
        index.strAccessUserLevel = "Admin"
        BrivoTra.TPFormMain.AccessStatus = 1
        ' The start gives its own thread day-first dates; a test may run on another thread.
        Dim culture As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)
        culture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy" : culture.DateTimeFormat.DateSeparator = "/"
        Threading.Thread.CurrentThread.CurrentCulture = culture
        BrivoTra.TPFormMain.blnAdminLevel = True
    End Sub

    Public Shared Sub Employee(id As Integer, first As String, last As String, joined As String, left As String, Optional uan As String = "")
        ' EmpID is "E" followed by the id, so employee 1 is E1 in the leave encashment register.
        ' Both employees get the same address, city, birth date and sex, so only the names, dates,
        ' UAN and ids tell them apart.
        Exec("Insert Into [EmployeeInfo](DeductorId,EmployeeId,AssesseeNo,FirstName,LastName,Address1,Address2,Address3,City,JoinDate,LeavingDate,DOB,Sex,FatherName,UAN,EmpID) Values(@p0,@p1,@p2,@p3,@p4,'2 Lane','Wakad','West','Pune',@p5,@p6,'01/01/1990','Male','Father',@p7,@p8)",
             DeductorId, id, AssesseeNo, first, last, joined, left, uan, "E" & id)
    End Sub

    ''' <summary>The HRA head added on Salary Structure and saved.</summary>
    Public Shared Sub AddHraHead()
        BrivoTra.My.MyProject.Forms.frmTaxProMainForm.SalaryStructToolStripMenuItem.PerformClick()
        Dim heads = BrivoTra.My.MyProject.Forms.frmDeductorSalaryStructure
        heads.lstPredefinedHeads.SelectedItem = "HRA"
        heads.btnAddEarning.PerformClick()
        Answering(Sub() heads.btnSave.PerformClick())
        heads.Close()
    End Sub

    ''' <summary>The HRA head, and 60000 Basic + 24000 HRA a month from April for each of <paramref name="ids"/>.</summary>
    Public Shared Sub PaidFromApril(ParamArray ids As Integer())
        ' AddHraHead runs once, before the loop, however many ids are passed. Each id then gets
        ' one April row with MonthNo 0, so passing the same id twice inserts two rows.
        AddHraHead()
        For Each id In ids
            Exec("Insert Into [Deductor Salray Detail] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,MonthNo,[Basic Pay*],[HRA]) Values (@p0,@p1,@p2,@p3,'APR',0,60000,24000)", AssesseeNo, DeductorId, id, FY())
        Next
    End Sub

    ''' <summary>Monthly Payment Details opened at <paramref name="month"/>, as its menu item opens it once the demo's free
    ''' registration is done (its messages answered).</summary>
    Public Shared Function PaymentScreen(month As String) As BrivoTra.frmDeductorWiseEmployeepaymentStructure
        ' f is declared outside the lambda so that the form assigned inside it can still be
        ' returned once Answering has run the Sub. Showing the form and changing its month both
        ' happen while the messages are being answered.
        Dim f As BrivoTra.frmDeductorWiseEmployeepaymentStructure = Nothing
        Answering(Sub()
                      f = BrivoTra.My.MyProject.Forms.frmDeductorWiseEmployeepaymentStructure
                      f.Show()
                      f.cboMonth.Text = month
                  End Sub)
        Return f
    End Function

    ''' <summary>The report the newest preview window shows.</summary>
    Public Shared Function Previewed() As ReportDocument
        ' OfType keeps the opening order of Application.OpenForms, so Last is the preview opened
        ' most recently; with no preview open, Last throws.
        Dim preview = Application.OpenForms.OfType(Of BrivoTra.frmRepPreview)().Last()
        Return DirectCast(preview.crsReportViewer.ReportSource, ReportDocument)
    End Function

    Public Shared Function Text(report As ReportDocument, name As String) As String
        ' The named report object is cast to TextObject, so a name that belongs to a field or
        ' another kind of object fails with a cast exception instead of returning text.
        Return DirectCast(report.ReportDefinition.ReportObjects(name), TextObject).Text
    End Function
End Class

<Collection("Program")>
Public Class GratuityTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub FormOSavesReloadsAndDeletesTheEmployeesNotice()
        FormsOrg.Open()
        Main.FormOToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormO
        Assert.True(f.Visible)
        f.cboEmployeeName.SelectedIndex = 1
        ' Picking index 1, the second employee, fills the appearing place with Pune, the city
        ' given to both the organisation and the employees.
        Assert.Equal("Pune", f.txtAppearingPlace.Text)
        f.txtAppearingDay.Text = "12"
        f.cboApplicantIs.Text = "Employee"
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        ' Trim allows for padding in the stored AppearingDay, so only the typed digits are
        ' compared.
        Assert.Equal("12", Trim(CStr(Scalar("Select AppearingDay From dbo.[FormO] Where DeductorID=@p0 And EmployeeID=2", FormsOrg.DeductorId))))

        ' The other employee has no saved row, so switching to them must clear the day. Coming
        ' back must reload the saved 12 and show the label that marks a form filled from a save.
        f.cboEmployeeName.SelectedIndex = 0
        Assert.Equal("", f.txtAppearingDay.Text)
        f.cboEmployeeName.SelectedIndex = 1
        Assert.Equal("12", f.txtAppearingDay.Text)
        Assert.True(f.lblFiilFromSave.Visible)

        Answering(Sub() f.btnDelete.PerformClick())
        ' The count covers the whole table, so the delete must leave no FormO row at all, and it
        ' must clear the field as well.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From dbo.[FormO]")))
        Assert.Equal("", f.txtAppearingDay.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FormLPreviewsAnApplicantWhoseGratuityIsNotFilledIn()
        FormsOrg.Open()
        Main.FormLToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormL
        f.cboEmployeeName.SelectedIndex = 1
        ' The second employee has no gratuity amount, so the preview is built from an empty
        ' payment field.
        Assert.Equal("", f.txtGratuityPayment.Text)
        f.btnPreview.PerformClick()
        ' With no amount in words, the rupees text is only the suffix: an empty string followed by
        ' " Only".
        Assert.Equal(" Only", FormsOrg.Text(FormsOrg.Previewed(), "txtRupees"))
        f.Close()
    End Sub

    <Fact>
    Public Sub FormsLAndMOpenForAnOrganisationWithNoEmployeesYet()
        FormsOrg.Open()
        ' Every employee of the organisation is removed before either form opens, so both forms
        ' must load with empty employee lists and still be shown.
        Exec("Delete From [EmployeeInfo] Where DeductorId=@p0", FormsOrg.DeductorId)
        Main.FormLToolStripMenuItem.PerformClick()
        Assert.True(BrivoTra.My.MyProject.Forms.frmFormL.Visible)
        Main.FormMToolStripMenuItem.PerformClick()
        Assert.True(BrivoTra.My.MyProject.Forms.frmFormM.Visible)
        BrivoTra.My.MyProject.Forms.frmFormL.Close()
        BrivoTra.My.MyProject.Forms.frmFormM.Close()
    End Sub

    <Fact>
    Public Sub FormAPreviewPutsTheEstablishmentIntoTheReport()
        FormsOrg.Open()
        Main.FormAToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormA
        f.txtEstablishmentName.Text = "Acme Works"
        f.txtNoOfPersonsEmployed.Text = "45"
        f.txtMaxNoOfPersons.Text = "50"
        f.txtEmpPresentDate.Text = "01/04/2024"
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("Acme Works", FormsOrg.Text(report, "txtEstablishmentName"))
        Assert.Equal("45", FormsOrg.Text(report, "txtNoOfPersonsEmployed"))
        ' The report joins the maximum and the date into one text object: "50" & " ,  " &
        ' "01/04/2024" gives the expected value.
        Assert.Equal("50 ,  01/04/2024", FormsOrg.Text(report, "txtMaxNoOfPersons"))
        f.Close()
    End Sub

    <Fact>
    Public Sub FormDOpensWhenNoEmployeeIsAWoman()
        FormsOrg.Open()
        ' FormsOrg.Employee gives both employees Sex 'Male', so the list of women has nothing to
        ' select and SelectedIndex stays -1.
        Main.FormDToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormD
        Assert.True(f.Visible)
        Assert.Equal(-1, f.cboFemaleEmployeeName.SelectedIndex)
        f.Close()
    End Sub

    <Fact>
    Public Sub SavedFormsShowTheirOwnEstablishmentWhenOpenedAgain()
        FormsOrg.Open()
        ' The update has no Where clause, so every employee becomes female. FormD's list of women
        ' then holds both, and index 1 exists there as it does in the other forms.
        Exec("Update [EmployeeInfo] Set Sex='Female'")
        Dim forms As New List(Of Tuple(Of ToolStripMenuItem, Func(Of Form)))
        ' Each entry pairs a menu item with a function rather than a form, because My.Forms gives
        ' a new instance once the closed one is disposed, and the form must be read again after
        ' each click.
        forms.Add(Tuple.Create(Of ToolStripMenuItem, Func(Of Form))(Main.FormDToolStripMenuItem, Function() BrivoTra.My.MyProject.Forms.frmFormD))
        forms.Add(Tuple.Create(Of ToolStripMenuItem, Func(Of Form))(Main.FormEToolStripMenuItem, Function() BrivoTra.My.MyProject.Forms.frmFormE))
        forms.Add(Tuple.Create(Of ToolStripMenuItem, Func(Of Form))(Main.FormHToolStripMenuItem, Function() BrivoTra.My.MyProject.Forms.frmFormH))
        forms.Add(Tuple.Create(Of ToolStripMenuItem, Func(Of Form))(Main.FormIToolStripMenuItem, Function() BrivoTra.My.MyProject.Forms.frmFormI))
        forms.Add(Tuple.Create(Of ToolStripMenuItem, Func(Of Form))(Main.FormKToolStripMenuItem, Function() BrivoTra.My.MyProject.Forms.frmFormK))
        For Each item In forms
            item.Item1.PerformClick()
            Dim f As Form = item.Item2.Invoke()
            ' Controls.Find searches child containers too, and index 0 takes the first match; all
            ' five forms use the same control names.
            f.Controls.Find("txtEstablishmentName", True)(0).Text = "Acme Works Unit 2"
            Assert.Contains("Data Saved", Answering(Sub() DirectCast(f.Controls.Find("btnSave", True)(0), Button).PerformClick()))
            f.Close()

            ' Opened again, it shows the saved row, the first employee's, not the organisation's defaults.
            Assert.Empty(Answering(Sub() item.Item1.PerformClick()))
            f = item.Item2.Invoke()
            ' The form's Name goes on both sides so that a failing assertion says which of the
            ' five forms went wrong.
            Assert.Equal(f.Name & " Acme Works Unit 2", f.Name & " " & f.Controls.Find("txtEstablishmentName", True)(0).Text)
            ' The second employee has no saved row: the organisation's name, not the first employee's saved one.
            DirectCast(f.Controls.Find(If(TypeOf f Is BrivoTra.frmFormD, "cboFemaleEmployeeName", "cboEmployeeName"), True)(0), ComboBox).SelectedIndex = 1
            Assert.Equal(f.Name & " Acme Works", f.Name & " " & Trim(f.Controls.Find("txtEstablishmentName", True)(0).Text))
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub FormKForTheNextEmployeeHoldsNoneOfThePreviousApplication()
        FormsOrg.Open()
        Main.FormKToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormK
        ' The first employee's applicant details are saved. Picking the second employee must then
        ' clear all three fields rather than carry them over.
        f.cboEmployeeName.SelectedIndex = 0
        f.txtApplicantName.Text = "Meena Rao"
        f.txtApplicantAddress.Text = "2 Lane, Wakad"
        f.txtEmployeeWorkingEstablishment.Text = "Acme Works"
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))

        f.cboEmployeeName.SelectedIndex = 1
        Assert.Equal("", f.txtApplicantName.Text)
        Assert.Equal("", f.txtApplicantAddress.Text)
        Assert.Equal("", f.txtEmployeeWorkingEstablishment.Text)
        f.Close()
    End Sub
End Class
