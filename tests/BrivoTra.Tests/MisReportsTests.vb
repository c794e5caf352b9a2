Imports BrivoTra

''' <summary>The MIS reports screen of the main menu (frmMISReports) in the test organisation (see Org).</summary>
<Collection("Program")>
Public Class MisReportsTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Org.Ready runs before every test and readies
    ''' the shared test organisation.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    <Fact>
    Public Sub DesignationWiseListGroupsTheEmployeesUnderTheirDesignation()
        ' The menu handler is run by name, and no message box may appear while the screen opens.
        Assert.Empty(RunMenu("MISReportsToolStripMenuItem_Click"))
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReports
        ' A failing Load only logs its error and stops; the branch list is filled near its end.
        Assert.Equal("All Branches", f.cboBranch.Text)
        ' Selecting the third child of the first tree node fires the tree's handler, which builds
        ' the designation-wise list. Answering catches any box that handler shows.
        Assert.Empty(Answering(Sub() f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(2)))
        Dim sh = f.sprResult_Sheet1
        Assert.Equal("Designationwise Employee List", f.lblReportHeading.Text)
        ' Row 0 is the designation's heading row, and the employees follow it from row 1.
        Assert.Equal("Clerk", sh.Cells(0, 0).Text)
        ' Five columns of the first employee row are joined with | and compared in one assertion,
        ' so a mismatch shows all of them.
        Assert.Equal("1|Emp1 Rao|Male|Clerk|601", String.Join("|", {0, 2, 4, 8, 23}.Select(Function(c) sh.Cells(1, c).Text)))
        ' Eleven employee rows, 1 to 11, lie between the heading in row 0 and the total in row 12.
        Assert.Equal("Total Employees :|11", sh.Cells(12, 0).Text & "|" & sh.Cells(12, 2).Text)
    End Sub

    <Fact>
    Public Sub ExportOverAFileTheUserChoseToReplaceReplacesIt()
        RunMenu("MISReportsToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReports
        ' The export works on the report shown, so the list is selected first.
        Answering(Sub() f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(2))
        ' A new GUID name keeps runs from colliding, and the file is written beforehand so the
        ' export must replace it.
        Dim file = Path.Combine(Path.GetTempPath(), "mis-" & Guid.NewGuid().ToString("N") & ".xls")
        IO.File.WriteAllText(file, "an earlier export")
        Try
            ' The export is confirmed, and so is replacing the file: the dialog is told not to ask, as its OK/Cancel
            ' question would be closed as cancelled here.
            Dim said = Answering(Sub() f.btnExport1.PerformClick(),
                                 Sub(d)
                                     ' The box shown is the form that hosts the save dialog. Its
                                     ' non-public owner field gives the SaveFileDialog, whose
                                     ' overwrite prompt is turned off before the file is chosen.
                                     DirectCast(d.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d), SaveFileDialog).OverwritePrompt = False
                                     ChooseFile(d, file)
                                 End Sub, "Yes")
            Assert.Contains(said, Function(m) m.StartsWith("Report Successfully exported on "))
            ' The .xls file holds HTML text, and no .html file appears beside it, so the export
            ' writes to the chosen name itself.
            Assert.StartsWith("<html>", IO.File.ReadAllText(file)) ' the grid as the export writes it
            Assert.False(IO.File.Exists(Path.ChangeExtension(file, ".html")))
        Finally
            ' Both names are deleted whatever happened. File.Delete does nothing for a file that
            ' does not exist.
            IO.File.Delete(file)
            IO.File.Delete(Path.ChangeExtension(file, ".html"))
        End Try
    End Sub

    <Fact>
    Public Sub EmployeesLeftInTheYearAreListedInTheirSavedSortOrder()
        ' Employee 650 joined years earlier and left in December of the financial year.
        Exec("Insert Into [EmployeeInfo] (DeductorId,EmployeeId,AssesseeNo,EmpID,FirstName,LastName,Sex,JoinDate,LeavingDate,Branch,Department,Designation) Values (@p0,650,@p1,'50','Left','Rao','Male','01/04/2020',@p2,'','','Clerk')", DeductorId, AssesseeNo, "15/12/" & FY())
        ' ReportID 11, with SortOn 1 on EmpID, saves a sort on the employee code for the report
        ' opened below.
        Exec("Insert Into [Report Structure Settings] (DeductorAssesseeNo,ReportParentID,ReportID,ColumnName,ColumnVisibleValue,SortOn,SortingOrder,DBColumnName) Values (@p0,0,11,'Emp. Code',1,1,1,'EmpID')", AssesseeNo)
        Try
            RunMenu("MISReportsToolStripMenuItem_Click")
            Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReports
            Assert.Empty(Answering(Sub()
                                       f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(11)
                                       ' SelectedItem matches by value and type, so the year is
                                       ' passed as a Long to match the combo's items.
                                       f.cboFY.SelectedItem = CLng(FY())
                                   End Sub))
            ' The heading names the financial year and the year after it.
            Assert.Equal("Employees Left In Year - " & FY() & "-" & (CInt(FY()) + 1), f.lblReportHeading.Text)
            Assert.Equal("Left Rao", f.sprResult_Sheet1.Cells(0, 2).Text)
        Finally
            ' Cleanup runs in Finally because the organisation is shared by the collection's
            ' tests.
            Exec("Delete From [EmployeeInfo] Where EmployeeId=650")
            Exec("Delete From [Report Structure Settings] Where DeductorAssesseeNo=@p0 And ReportID=11", AssesseeNo)
        End Try
    End Sub

    <Fact>
    Public Sub SalaryProjectionNetPayIsEarningsLessDeductions()
        ' The last four characters of the financial year text give the year the salary rows are
        ' stored under.
        Dim year = Right(Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' The heads' columns, as the salary structure adds them when its heads are saved.
        For Each head In {"Basic", "Canteen"}
            ' The detail table keeps one column per salary head. A column is added only when the
            ' schema lacks it, so the test can run more than once.
            If Scalar("Select Column_name From INFORMATION_SCHEMA.COLUMNS Where Table_name='Deductor Salray Detail' And Column_name=@p0", head) Is Nothing Then Exec("Alter Table [Deductor Salray Detail] Add [" & head & "] [float] Null")
        Next
        Exec("Insert Into [Deductor Salary Structure] (AssesseeNo,DeductorId,FinancialYear,SalaryDetails,DeductionDetails) Values (@p0,@p1,@p2,'Basic','Canteen')", AssesseeNo, DeductorId, year)
        ' Employee 601 gets one APR row with 10000 earned and 500 deducted.
        Exec("Insert Into [Deductor Salray Detail] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,MonthNo,[Basic],[Canteen]) Values (@p0,@p1,601,@p2,'APR',0,10000,500)", AssesseeNo, DeductorId, year)
        Try
            RunMenu("MISReportsToolStripMenuItem_Click")
            Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReports
            Assert.Empty(Answering(Sub() f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(13)))
            Dim sh = f.sprSalaryIncrementDetails_Sheet1
            ' The row is found by the value "1" in column 2 rather than by a fixed index.
            Dim row = Enumerable.Range(0, sh.RowCount).First(Function(r) sh.Cells(r, 2).Text = "1")
            ' The expected 120000 and 6000 are twelve times 10000 and 500, and 120000 minus 6000
            ' gives the net 114000.
            Assert.Equal({"120000", "6000", "114000"}, {sh.Cells(row, sh.ColumnCount - 4).Text, sh.Cells(row, sh.ColumnCount - 2).Text, sh.Cells(row, sh.ColumnCount - 1).Text})
        Finally
            Exec("Delete From [Deductor Salary Structure] Where AssesseeNo=@p0 And FinancialYear=@p1", AssesseeNo, year)
            Exec("Delete From [Deductor Salray Detail] Where DeductorAssesseeNo=@p0 And AY=@p1", AssesseeNo, year)
        End Try
    End Sub

    <Fact>
    Public Sub YearlySalarySummaryHeadingNamesTheFilteredValue()
        RunMenu("MISReportsToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReports
        Assert.Empty(Answering(Sub() f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(16)))
        ' A "Pune" filter on column 2 is built by hand, since no user picks it here.
        Dim filtered = New FarPoint.Win.Spread.AutoFilteredColumnEventArgs(f.sprSalaryIncrementDetails_Sheet1, 2, "Pune")
        ' The private AutoFilteredColumn handler is invoked by reflection with these arguments.
        Assert.Empty(Answering(Sub() GetType(frmMISReports).GetMethod("sprSalaryIncrementDetails_AutoFilteredColumn", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f.sprSalaryIncrementDetails, filtered})))
        Assert.Equal("Yearly Salary Summary for Pune", f.lblReportHeading.Text)
    End Sub

    <Fact>
    Public Sub NewDesignationWiseReportShowsItsHeadingAndGridInTheMainWindow()
        RunMenu("MISReportsNewToolStripMenuItem6_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReportNew
        f.DesignationWiseToolStripMenuItem1.PerformClick()
        Assert.Equal("DesignationWise Employee Report", f.lblHeading.Text)
        ' The heading label must lie wholly inside Panel1's client area.
        Assert.True(f.Panel1.ClientRectangle.Contains(f.lblHeading.Bounds))
        ' The grid lies in the part of the main window that shows its screens, above the form's other panels.
        Dim area = f.MdiParent.Controls.OfType(Of MdiClient)().First()
        Dim grid = f.sprReport.RectangleToScreen(f.sprReport.ClientRectangle)
        Assert.True(area.RectangleToScreen(area.ClientRectangle).Contains(grid), grid.ToString())
        ' A point a quarter across and half down the grid, turned into the form's coordinates,
        ' must fall on Panel2, so nothing else covers the grid there.
        Assert.Same(f.Panel2, f.GetChildAtPoint(f.PointToClient(New System.Drawing.Point(grid.X + grid.Width \ 4, grid.Y + grid.Height \ 2))))
        ' Print Setting, Format and Customize each show their own panel in that part, with their own buttons in it, and
        ' nothing of the panel shows once its button closes it.
        Dim screen = area.RectangleToScreen(area.ClientRectangle)
        ' Each array holds the button that opens a panel, the panel itself, the panel's confirm
        ' button and its close button.
        For Each c In {({f.butPrintSetting, f.pnlPrintSetting, f.cmdOk, f.btnPrintCancel}), ({f.btnFormat, f.pnlFormatCells, f.btnFormatOK, f.btnFormatClose}), ({f.btnCustomize, f.pnlCustomize, f.btbApplyReportSettings, f.btnExitReportSettings})}
            Assert.Empty(Answering(Sub() DirectCast(c(0), Button).PerformClick()))
            Dim panel = c(1)
            Assert.True(panel.Visible AndAlso screen.Contains(panel.RectangleToScreen(panel.ClientRectangle)), panel.Name)
            Assert.True(panel.Contains(c(2)) AndAlso panel.Contains(c(3)) AndAlso c(3).Visible, panel.Name)
            DirectCast(c(3), Button).PerformClick()
            ' Or evaluates both sides, and both buttons must be hidden once the panel is closed.
            Assert.False(c(2).Visible Or c(3).Visible, panel.Name)
        Next
        ' The month filter stands in the filter panel, where a monthly report places it.
        Assert.True(f.filterPanel.Contains(f.lblMonth) AndAlso f.filterPanel.Contains(f.cboMonth))
    End Sub
End Class

''' <summary>The MIS reports (new) screen on the test organisation (see FormsOrg): saved sorts, ages and the increment list.</summary>
<Collection("Program")>
Public Class MisReportNewListTests

    ''' <summary>The screen as its menu opens it, the organisation's year starting in April.</summary>
    Private Shared Function Mis() As frmMISReportNew
        ' Each call adds a year row starting in APR for the shared organisation and year, then
        ' opens the screen from its menu.
        Exec("Insert Into [Deductor FY Range Info](DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf) Values(@p0,@p1,'APR','01','Month End','1')", FormsOrg.AssesseeNo, FY())
        RunMenu("MISReportsNewToolStripMenuItem6_Click")
        Return Global.BrivoTra.My.MyProject.Forms.frmMISReportNew
    End Function

    <Fact>
    Public Sub LeftListFollowsItsSavedSort()
        FormsOrg.Open()
        FormsOrg.Employee(3, "Zed", "Left", "01/04/2015", "15/06/" & FY())
        FormsOrg.Employee(4, "Amy", "Left", "01/04/2015", "20/06/" & FY())
        ' The left list (report 7 of the employee reports) sorted by employee code, as Customize saves it.
        Exec("Insert Into [Report Structure Settings](DeductorAssesseeNo,ReportParentID,ReportID,ColumnName,ColumnVisibleValue,ColumnWidth,SortOn,SortingOrder,DBColumnName) Values(@p0,0,7,'Emp.ID',1,60,1,1,'EmpID')", FormsOrg.AssesseeNo)
        Dim f = Mis()
        f.EmployeesLeftBetweenThePeriodToolStripMenuItem1.PerformClick()
        ' Sorted on the employee code, E3 comes before E4 even though its full name sorts after
        ' the other.
        Assert.Equal({"E3|Zed Left", "E4|Amy Left"}, {0, 1}.Select(Function(r) f.sprReport_Sheet1.Cells(r, 0).Text & "|" & f.sprReport_Sheet1.Cells(r, 2).Text))
    End Sub

    <Fact>
    Public Sub AColumnHiddenThroughCustomizeAndTickedAgainShowsWithAWidth()
        FormsOrg.Open()
        FormsOrg.Employee(3, "Zed", "Left", "01/04/2015", "15/06/" & FY())
        ' The left list's Emp.ID column, hidden through Customize before.
        Exec("Insert Into [Report Structure Settings](DeductorAssesseeNo,ReportParentID,ReportID,ColumnName,ColumnVisibleValue,ColumnWidth,SortOn,SortingOrder,DBColumnName) Values(@p0,0,7,'Emp.ID',0,60,0,0,'EmpID')", FormsOrg.AssesseeNo)
        Dim f = Mis()
        f.EmployeesLeftBetweenThePeriodToolStripMenuItem1.PerformClick()
        Assert.False(f.sprReport_Sheet1.Columns(0).Visible)
        Answering(Sub() f.btnCustomize.PerformClick())
        Dim list = f.sprColumnList_Sheet1
        ' Column 0 of the column list holds the names and column 1 the visible tick. The Emp.ID
        ' row is found by its name.
        list.Cells(Enumerable.Range(0, list.RowCount).First(Function(r) list.Cells(r, 0).Text = "Emp.ID"), 1).Value = True
        Answering(Sub() f.btbApplyReportSettings.PerformClick())
        Assert.True(f.sprReport_Sheet1.Columns(0).Visible)
        ' A visible column of zero width would still not show, so the width is checked too.
        Assert.True(f.sprReport_Sheet1.Columns(0).Width > 0)
    End Sub

    <Fact>
    Public Sub PayScaleListGivesTheAgeInCompletedYears()
        FormsOrg.Open()
        FormsOrg.AddHraHead()
        ' The birthday falls on the year's last day, so on every other day it is still ahead.
        Dim born = New Date(Today.Year - 30, 12, 31) ' the birthday is still to come this year
        Exec("Update [EmployeeInfo] Set DOB=@p0 Where DeductorId=@p1 And EmployeeId=1", born.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), FormsOrg.DeductorId)
        Dim f = Mis()
        f.WithTheirCurrentPayScaleToolStripMenuItem1.PerformClick()
        ' The age is 29 completed years, or 30 when today is that birthday.
        Assert.Equal("Asha Rao|" & If(Today = born.AddYears(30), 30, 29), f.sprReport_Sheet1.Cells(0, 1).Text & "|" & f.sprReport_Sheet1.Cells(0, 6).Text)
    End Sub

    <Fact>
    Public Sub IncrementListKeepsEachEmployeesMonthsUnderOneHeading()
        FormsOrg.Open()
        FormsOrg.AddHraHead()
        ' The new employee shares the first word of the existing employee's name, so only the
        ' order of the rows tells their groups apart.
        FormsOrg.Employee(3, "Asha", "Iyer", "01/04/2015", "")
        For Each id In {1, 3}
            Exec("Insert Into [Deductor Salray Detail] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,MonthNo,[Basic Pay*],[HRA]) Values (@p0,@p1,@p2,@p3,'APR',0,60000,24000),(@p0,@p1,@p2,@p3,'MAY',1,65000,26000)", FormsOrg.AssesseeNo, FormsOrg.DeductorId, id, FY())
        Next
        Dim f = Mis()
        f.SalaryIncrementDetailsToolStripMenuItem2.PerformClick()
        Dim sh = f.sprReport_Sheet1
        ' Blank cells are skipped, and each branch heading is cut to its first word, which leaves
        ' the employee's first name.
        Dim rows = Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, 0).Text).Where(Function(t) t <> "").Select(Function(t) If(t.Contains(" : Branch"), t.Substring(0, t.IndexOf(" ")), t)).ToList()
        ' Each heading must be followed directly by its own two months.
        Assert.Equal({"Asha", "APR", "MAY", "Asha", "APR", "MAY"}, rows)
    End Sub

    <Fact>
    Public Sub LoanSummaryGivesEachLoanItsOwnShareOfTheMonthsDeduction()
        FormsOrg.Open()
        ' Employee 1 has two loans, and the installment rows give them 1000 and 2000 of principal
        ' due in APR.
        Exec("Insert Into [Employee Loan Basic Details](EmployeeId,DeductorAssesseeNo,LoanName,LoanDate,LoanAmount) Values(1,@p0,'Bike','01/04/2025',12000),(1,@p0,'Car','02/04/2025',24000)", FormsOrg.AssesseeNo)
        Exec("Insert Into [Employee Loan Intstallment details](DeductorAssesseeNo,EmployeeID,LoanID,LDate,InstallmentDues,PrincipleSum,Inerest) Values(@p0,1,'Bike','01/04/2025',@p1,1000,0),(@p0,1,'Car','02/04/2025',@p1,2000,0)", FormsOrg.AssesseeNo, "APR-" & FY())
        ' The month's salary row holds the whole 3000 deducted for loans.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,AdvanceMonth,LoanInstallment) Values(@p0,1,@p1,'APR',@p2,3000)", FormsOrg.AssesseeNo, FY(), "APR-" & FY())
        Dim f = Mis()
        f.EmployeeWiseLoanSummaryReportToolStripMenuItem1.PerformClick()
        Dim sh = f.sprReport_Sheet1
        ' Val reads the numbers whatever format the cells show, so each loan's own 1000 or 2000
        ' compares as plain text instead of the 3000 total.
        Assert.Equal({"Bike|1000|0", "Car|2000|0"}, {0, 1}.Select(Function(r) sh.Cells(r, 4).Text & "|" & Val(sh.Cells(r, 9).Text) & "|" & Val(sh.Cells(r, 10).Text)))
    End Sub
End Class
