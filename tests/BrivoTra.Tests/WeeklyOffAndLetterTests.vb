Imports System.Reflection

''' <summary>
''' The employee list's weekly off panel, as the attendance registers read what it saves, and the pay structure's
''' increment letter setting.
''' </summary>
<Collection("Program")>
Public Class WeeklyOffAndLetterTests

    ''' <summary>
    ''' Invokes a private handler by name with a Nothing sender, as these screens' handlers are not
    ''' reachable otherwise.
    ''' </summary>
    Private Shared Sub Raise(f As Form, handler As String, e As EventArgs)
        f.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {Nothing, e})
    End Sub

    <Fact>
    Public Sub FlexibleWeeklyOffDateClickedIsSavedUnderItsEffectiveMonthAndCopied()
        ' A new database, so the counts below include only what this test saves.
        NewDatabase()
        Exec("Insert Into [EmployeeInfo](DeductorId,EmployeeId,FirstName,EmpID) Values (3,7,'ASHA','E7'),(3,8,'RAVI','E8')")
        Dim f As New BrivoTra.frmEmployeeIndex()
        ' Assessee number 5 and organisation 3 match the DeductorId of the inserted employees and
        ' the DeductorAssesseeNo that the queries filter on.
        f.intOrganisationAssesseeNo = 5
        f.intOrganisationID = 3
        ' Employee 7, Asha, is the employee the weekly off panel saves for.
        BrivoTra.TPFormMain.intEmployeeId = 7
        f.txtYear.Value = 2026
        f.cboWeeklyOffDate.SelectedIndex = 3                      ' effective from April 2026
        f.cboMonth.SelectedIndex = 3                              ' April 2026 starts on a Wednesday
        ' 1 April 2026 is a Wednesday, so with Sunday in column 0 the 1 sits in row 0, column 3.
        Assert.Equal("1", f.sprWeeklyOffDates_Sheet1.Cells(0, 3).Text)
        ' Row 1 runs from Sunday 5 April, so column 5 is Friday 10 April.
        Raise(f, "sprWeeklyOffDates_CellClick", New FarPoint.Win.Spread.CellClickEventArgs(1, 5))   ' Friday the 10th
        Answering(Sub() Raise(f, "btnSaveWeeklyOff_Click", EventArgs.Empty))
        ' The clicked date must be saved as exactly one row, with WeeklyOffType 0.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [EmployeeWiseWeeklyOff] Where DeductorAssesseeNo=5 And EmployeeID=7 And WeeklyOffType=0")))
        Assert.Equal(New Date(2026, 4, 10), CDate(Scalar("Select WeeklyDate From [EmployeeWiseWeeklyOff] Where EmployeeID=7")))
        ' WEF is the first day of the effective month chosen in cboWeeklyOffDate, not the clicked
        ' date.
        Assert.Equal(New Date(2026, 4, 1), CDate(Scalar("Select WEF From [EmployeeWiseWeeklyOff] Where EmployeeID=7")))

        ' Reopened, the month shows the saved date marked; copied, the other employee gets it too.
        f.cboMonth.SelectedIndex = 4
        ' Switching away and back rebuilds the month grid, so the marked cell comes from the saved
        ' row.
        f.cboMonth.SelectedIndex = 3
        Assert.NotEqual(System.Drawing.Color.Empty, f.sprWeeklyOffDates_Sheet1.Cells(1, 5).BackColor)
        Raise(f, "btnCopyWeeklyOff_Click", EventArgs.Empty)
        ' The copy list shows the other employee, E8, in row 0; ticking its column 3 selects him
        ' as a target.
        Assert.Equal("E8", f.sprCopyEmpList_Sheet1.Cells(0, 2).Text)
        f.sprCopyEmpList_Sheet1.Cells(0, 3).Value = True
        Answering(Sub() Raise(f, "btnSaveCopyLeave_Click", EventArgs.Empty))
        Assert.Equal(New Date(2026, 4, 10), CDate(Scalar("Select WeeklyDate From [EmployeeWiseWeeklyOff] Where EmployeeID=8")))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SavedIncrementLetterSettingIsOpenedAgainAndTheDefaultCanBeLoaded()
        NewDatabase()
        ' Sets the assessee number that the setting is saved under and later read back by.
        BrivoTra.TPFormMain.intDeductorAssesseeNo = 5
        Dim f As New BrivoTra.frmEmployeepayStructure()
        Raise(f, "OpenIncrementLetterSettingToolStripMenuItem_Click", EventArgs.Empty)
        f.sprIncrementLetter_Sheet1.Cells(2, 0).Text = "OUR COMPANY"
        Answering(Sub() Raise(f, "btnSaveSetting_Click", EventArgs.Empty))
        ' The setting is stored as a spread file in one row for assessee 5.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [IncrementLetterSetting] Where DeductorAssesseeNo=5 And SpreadFile Is Not Null")))
        f.Dispose()

        Dim g As New BrivoTra.frmEmployeepayStructure()
        Raise(g, "OpenIncrementLetterSettingToolStripMenuItem_Click", EventArgs.Empty)
        ' A second form instance shows the edited title, so the value was read back from the
        ' database.
        Assert.Equal("OUR COMPANY", g.sprIncrementLetter_Sheet1.Cells(2, 0).Text)
        ' Loading the default replaces the saved layout, and the title cell returns to
        ' "Organization Name".
        Raise(g, "mnuLoadDefaultPayslip_Click", EventArgs.Empty)
        Assert.Equal("Organization Name", g.sprIncrementLetter_Sheet1.Cells(2, 0).Text)
        g.Dispose()
    End Sub
    <Fact>
    Public Sub IncrementLetterListsThePayHeadsAndTheCTCAnnexureAddsTheEmployerShareAndTheYear()
        NewDatabase()
        Dim f As New BrivoTra.frmEmployeepayStructure()
        With f.sprPaymentStructure_Sheet1
            .RowCount = 1
            .ColumnCount = 10
            .Columns(6).Label = "Basic Pay*"
            .Columns(7).Label = "Employer PF Contribution"
            .Columns(8).Label = "Total Salary"
            ' Columns 0 to 3 hold the employee ID, code, name and month; the pay heads follow from
            ' column 6.
            .Cells(0, 0).Text = "7" : .Cells(0, 1).Text = "E7" : .Cells(0, 2).Text = "ASHA" : .Cells(0, 3).Text = "APR"
            .Cells(0, 6).Text = "10000" : .Cells(0, 7).Text = "1200" : .Cells(0, 8).Text = "10000"
            ' The active row is the "selected employee" whose letter is generated.
            .SetActiveCell(0, 2)
        End With
        ' The private field marks column 8, Total Salary, as the salary column, which the menu
        ' handlers would otherwise set themselves.
        f.GetType().GetField("intSalaryColumn", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, 8)
        Raise(f, "GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem_Click", EventArgs.Empty)
        With f.sprIncrementLetter_Sheet1
            Assert.Equal("ASHA", .Cells(4, 2).Text)
            Assert.Equal("E7", .Cells(5, 2).Text)
            ' The head is listed without the asterisk of its column label.
            Assert.Equal("Basic Pay", .Cells(10, 1).Text)
            Assert.Equal("10000.00", .Cells(10, 4).Text)
            Assert.Equal("Total Salary", .Cells(11, 1).Text)
        End With
        Raise(f, "EmployeeCTCAnnexureToolStripMenuItem_Click", EventArgs.Empty)
        With f.sprIncrementLetter_Sheet1
            Assert.Equal("CTC ANNEXURE", .Cells(6, 1).Text)
            Assert.Equal("Employer PF Contribution", .Cells(11, 1).Text)
            ' The monthly CTC is 10000 + 1200 = 11200, and 11200 × 12 = 134400 for the year.
            Assert.Equal("11200.00", .Cells(12, 4).Text)
            Assert.Equal("134400.00", .Cells(13, 4).Text)
            Assert.Equal("Particulars", .Cells(9, 1).Text)
        End With
        f.Dispose()
    End Sub
End Class
