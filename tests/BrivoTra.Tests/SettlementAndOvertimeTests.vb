Imports BrivoTra
Imports NPOI.HSSF.UserModel

''' <summary>
''' Settlement, leave encashment, overtime, attendance allowance slab and salary graphs of the test
''' organisation (see Org). Rows of the year before the organisation list's, so that they stay
''' apart from the payroll tests' rows of the same database.
''' </summary>
<Collection("Program")>
Public Class SettlementAndOvertimeTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Org.Ready() runs before every
    ''' test here, and the "Program" collection keeps these tests from running in parallel with
    ''' others of that collection.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    ''' <summary>
    ''' Parses FY() as an integer and steps back one: if FY() gives "2025", this returns "2024". A
    ''' value that is not numeric makes CInt throw.
    ''' </summary>
    Private Shared Function LastYear() As String
        Return CStr(CInt(FY()) - 1)
    End Function

    ''' <summary>Picks the year in a form's year list as a user does.</summary>
    Public Shared Sub PickYear(cbo As ComboBox, year As String)
        ' Selects the first item whose text begins with the year, so an item that carries more
        ' after the year still matches. If no item matches, FindIndex gives -1, and that clears
        ' the selection.
        Answering(Sub() cbo.SelectedIndex = cbo.Items.Cast(Of Object)().ToList().FindIndex(Function(i) CStr(i).StartsWith(year)))
    End Sub

    ''' <summary>Presses an Export button and answers its Save As dialog with a new file; the workbook written.</summary>
    Public Shared Function Export(button As Button) As HSSFWorkbook
        ' A GUID in "N" form gives 32 hex digits with no dashes, so each export writes to a file
        ' name no other run uses.
        Dim file = Path.Combine(Path.GetTempPath(), "tst-" & Guid.NewGuid().ToString("N") & ".xls")
        ' The second handler receives the dialog and reads its nonpublic "owner" field. From that
        ' it reads FileDialog's nonpublic file-name box and save button, types the path and
        ' presses save. If those fields are renamed, GetField returns Nothing and the call fails
        ' with a NullReferenceException.
        Dim said = Answering(Sub() button.PerformClick(),
                             Sub(d)
                                 Dim owner = d.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d)
                                 Dim field = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(owner)
                                 DirectCast(field("fileNameComboBox"), ComboBox).Text = file
                                 DirectCast(field("openSaveButton"), Button).PerformClick()
                             End Sub)
        ' The program's confirmation has to name the exported file, which ties the message to this
        ' export and not to an earlier one.
        Assert.Contains("Sheet Successfully exported on " & Path.GetFileName(file), said)
        ' Returning from inside the Using closes the stream before the Finally runs, so the file
        ' is no longer open when it is deleted.
        Try
            Using fs As New FileStream(file, FileMode.Open)
                Return New HSSFWorkbook(fs)
            End Using
        Finally
            System.IO.File.Delete(file)
        End Try
    End Function

    ''' <summary>
    ''' Reads the first sheet with zero-based row and column. A row or cell that was never written
    ''' comes back as Nothing from NPOI, so this throws instead of returning an empty string.
    ''' </summary>
    Public Shared Function Cell(book As HSSFWorkbook, row As Integer, col As Integer) As String
        Return book.GetSheetAt(0).GetRow(row).GetCell(col).ToString()
    End Function

    <Fact>
    Public Sub FinalSettlementFromTheMenuHasNoStatementToPrint()
        ' The statement is prepared only in Monthly Payment Details, which the demo blocks
        ' (PayrollTests): from the menu the form opens empty, with the hint, and nothing to print.
        RunMenu("EmployeesFullFinalSettlementStatementsToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmEmployeeFinalSettelmentForm
        Assert.True(f.Visible)
        Assert.Equal(0, f.sprFinalSettlement_Sheet1.RowCount)
        Assert.True(f.lblInfo.Visible)
        ' Or on two Booleans is true if either one is, so this passes only when Print and Export
        ' are both disabled.
        Assert.False(f.btnPrint.Enabled Or f.btnExport.Enabled)
    End Sub

    <Fact>
    Public Sub OvertimeSheetPricesTheMonthsHoursAndExportsThem()
        ' Clears the JUN attendance and every overtime rate of this assessee, so reruns start from
        ' the same rows.
        Exec("Delete From [Employee Attaindence Register] Where DeductorAssesseeNo=@p0 And MonthName='JUN'", AssesseeNo)
        Exec("Delete From [Employee Overtime Details] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' Employee 601 gets 10 overtime hours and 4 holiday hours. 602 gets none, and 603 gets 2
        ' hours but has no rate in any year.
        Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,OvertimrHrs,HolidayOTHr) Values (@p0,@p1,601,@p2,'JUN',10,4)", AssesseeNo, DeductorId, LastYear())
        Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,OvertimrHrs) Values (@p0,@p1,602,@p2,'JUN',0)", AssesseeNo, DeductorId, LastYear())
        Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,OvertimrHrs) Values (@p0,@p1,603,@p2,'JUN',2)", AssesseeNo, DeductorId, LastYear())
        ' The rates of the latest year up to the chosen one count; a later year's do not.
        For Each r In {New Object() {CInt(LastYear()) - 1, 40, 60}, New Object() {CInt(LastYear()), 50, 75}, New Object() {CInt(LastYear()) + 1, 99, 99}}
            Exec("Insert Into [Employee Overtime Details] (FY,EmployeeID,DeductorAssesseeNo,RateperHr,HolidayRate,OvertimeMonth) Values (@p0,601,@p1,@p2,@p3,'JUN')", CStr(r(0)), AssesseeNo, r(1), r(2))
        Next
        RunMenu("OvertimeComputationSheetToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmOvertimeCalCul
        PickYear(f.cboFinancialYear, LastYear())
        Answering(Sub() f.cboMonth.Text = "JUN")
        Dim sheet = f.sprOvertime_Sheet1
        Assert.Equal(3, sheet.RowCount) ' the employee without overtime is left off
        ' The amount for 601 is 10 × 50 + 4 × 75 = 500 + 300 = 800. That uses the chosen year's
        ' rates of 50 and 75, not 40/60 from the year before or 99/99 from the year after.
        Assert.Equal({"1", "10", "50", "4", "75", "800"}, {sheet.Cells(0, 0).Text, CStr(sheet.Cells(0, 2).Value), CStr(sheet.Cells(0, 3).Value), CStr(sheet.Cells(0, 4).Value), CStr(sheet.Cells(0, 5).Value), CStr(sheet.Cells(0, 10).Value)})
        ' 603's 2 hours have no rate row, so its amount is 0, and the total stays at 800.
        Assert.Equal({"3", "0"}, {sheet.Cells(1, 0).Text, CStr(sheet.Cells(1, 10).Value)}) ' no rate: no amount
        Assert.Equal({"Total", "800"}, {sheet.Cells(2, 1).Text, CStr(sheet.Cells(2, 10).Value)})
        Dim book = Export(f.btnExport)
        ' In the workbook each sheet row sits one row lower: sheet row 0 is workbook row 1, and
        ' the total in sheet row 2 is workbook row 3.
        Assert.Equal("800", Cell(book, 1, 10))
        Assert.Equal("Total", Cell(book, 3, 1))
    End Sub

    <Fact>
    Public Sub LeaveEncashmentListsTheEncashedMonthsWithTheirAmounts()
        ' The column name has a space, hence the brackets. It is added only when
        ' INFORMATION_SCHEMA lacks it, so the test runs on a database that never had it.
        If CInt(Scalar("Select Count(*) From INFORMATION_SCHEMA.COLUMNS Where Table_name='Employee Attaindence Register' And Column_name='EncashEarned Leave'")) = 0 Then
            Exec("Alter Table [Employee Attaindence Register] Add [EncashEarned Leave] [float] Null") ' as the patcher adds one per leave
        End If
        Exec("Delete From [Employee Attaindence Register] Where DeductorAssesseeNo=@p0 And AY=@p1 And MonthName In ('APR','MAY')", AssesseeNo, LastYear())
        Exec("Delete From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And FY=@p1", AssesseeNo, LastYear())
        ' Each row holds employee, month, EncashFlag, days encashed and amount. MAY comes before
        ' APR on purpose, so the sheet has to sort the months itself. 602 has flag 0 and nothing
        ' encashed.
        For Each row In {New Object() {601, "MAY", 1, 3, 4500}, New Object() {601, "APR", 1, 2, 3000}, New Object() {602, "MAY", 0, 0, 0}}
            Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,EncashFlag,[EncashEarned Leave]) Values (@p0,@p1,@p2,@p3,@p4,@p5,@p6)", AssesseeNo, DeductorId, row(0), LastYear(), row(1), row(2), row(3))
            Exec("Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,EncashedLeave,LeaveEncashment) Values (@p0,@p1,@p2,@p3,@p4,@p5)", AssesseeNo, row(0), LastYear(), row(1), row(3), row(4))
        Next
        RunMenu("mnuLeaveEncashment_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmLeaveEncashment
        PickYear(f.cboFinancialYear, LastYear())
        Dim sheet = f.sprLeaveEncashment_Sheet1
        ' The leave columns start at column 3, and their order is not fixed, so the column is
        ' found by its header. If no header reads "Earned Leave", First throws.
        Dim col = Enumerable.Range(3, sheet.ColumnCount - 3).First(Function(c) sheet.ColumnHeader.Cells(0, c).Text = "Earned Leave")
        Assert.Equal({"1", "APR", "2"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 2).Text, CStr(sheet.Cells(0, col).Value)}) ' months in the year's order
        Assert.Equal({"MAY", "3", "4500"}, {sheet.Cells(1, 2).Text, CStr(sheet.Cells(1, sheet.ColumnCount - 2).Value), CStr(sheet.Cells(1, sheet.ColumnCount - 1).Value)})
        ' The total row is 2 + 3 = 5 days and 3000 + 4500 = 7500. The last two columns hold days
        ' and amount. Row 2 is already the total, which shows 602 is left off.
        Assert.Equal({"Total", "5", "7500"}, {sheet.Cells(2, 1).Text, CStr(sheet.Cells(2, sheet.ColumnCount - 2).Value), CStr(sheet.Cells(2, sheet.ColumnCount - 1).Value)})
        Answering(Sub() f.cboMonth.Text = "MAY")
        ' With one month chosen, the sheet shrinks to MAY's row and the total under it.
        Assert.Equal({"MAY", "Total", "4500"}, {sheet.Cells(0, 2).Text, sheet.Cells(1, 1).Text, CStr(sheet.Cells(1, sheet.ColumnCount - 1).Value)})
        Dim book = Export(f.btnExport)
        ' As in the overtime export, sheet row 0 is workbook row 1. The amount stays in the last
        ' column.
        Assert.Equal("4500", Cell(book, 1, sheet.ColumnCount - 1))
    End Sub

    Private Function Slab() As frmAttendanceAllowanceSlab
        Dim index = Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        ' The organisation index's handler is nonpublic, so it is found by reflection and invoked
        ' with the index as sender.
        Dim m = index.GetType().GetMethod("btnAttendanceAllowance_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Answering(Sub() m.Invoke(index, {index, EventArgs.Empty}))
        Return Global.BrivoTra.My.MyProject.Forms.frmAttendanceAllowanceSlab
    End Function

    <Fact>
    Public Sub AllowanceSlabIsSavedFromItsMonthAndHoldsForTheMonthsAfter()
        Exec("Delete From [Attendance Allowance Slab] Where DeductorID=@p0", DeductorId)
        Dim f = Slab()
        PickYear(f.cboFinancialYear, LastYear())
        Answering(Sub() f.cboMonth.Text = "JUL")
        ' Sheet row 1 is employee 602, as the query below shows. Only that row gets values, in
        ' columns 2 and 9.
        f.sprAllowanceSlab_Sheet1.Cells(1, 2).Value = 20
        f.sprAllowanceSlab_Sheet1.Cells(1, 9).Value = 500
        Assert.Contains("Attendance allowance slab from JUL of F.Y. " & f.cboFinancialYear.Text & " saved.", Press(f.btnSave))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Attendance Allowance Slab] Where DeductorID=@p0", DeductorId))) ' no row for employees without amounts
        ' The slab chosen from JUL is stored with MonthNo 3. Column 9's 500 lands in
        ' ProductionAllow100Amt.
        Assert.Equal(500.0, CDbl(Scalar("Select ProductionAllow100Amt From [Attendance Allowance Slab] Where DeductorID=@p0 And EmployeeID=602 And FY=@p1 And MonthNo=3", DeductorId, f.cboFinancialYear.Text)))
        Answering(Sub() f.cboMonth.Text = "DEC")
        ' DEC is after JUL in the same year, so it shows the JUL slab.
        Assert.Equal(20.0, CDbl(f.sprAllowanceSlab_Sheet1.Cells(1, 2).Value))
        PickYear(f.cboFinancialYear, FY()) ' a later year without rows of its own takes the last one
        Assert.Equal(500.0, CDbl(f.sprAllowanceSlab_Sheet1.Cells(1, 9).Value))
    End Sub

    <Fact>
    Public Sub ChartShowsDepartmentSalariesInTheReport()
        Exec("Delete From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And FY=@p1", AssesseeNo, LastYear())
        ' Employee 601 goes to Stores. Every other employee of the deductor goes to Accounts.
        Exec("Update [EmployeeInfo] Set Department=Case When EmployeeId=601 Then 'Stores' Else 'Accounts' End Where DeductorId=@p0", DeductorId)
        For Each row In {New Object() {601, "APR", 20000, 18000}, New Object() {602, "APR", 30000, 27000}, New Object() {603, "MAY", 10000, 9000}}
            Exec("Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,NetSalary) Values (@p0,@p1,@p2,@p3,@p4,@p5)", AssesseeNo, row(0), LastYear(), row(1), row(2), row(3))
        Next
        RunMenu("GraphsChartsToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmCharts
        PickYear(f.cboFinancialYear, LastYear())
        Dim sheet = f.sprChartData_Sheet1
        ' For the whole year, Accounts is 602's 30000 plus 603's 10000 = 40000 gross, and 27000 +
        ' 9000 = 36000 net.
        Assert.Equal({"Accounts", "40000", "36000"}, {sheet.Cells(0, 0).Text, CStr(sheet.Cells(0, 1).Value), CStr(sheet.Cells(0, 2).Value)})
        Answering(Sub() f.cboMonth.Text = "APR")
        ' APR alone leaves only 602 (30000) in Accounts and 601 (20000) in Stores.
        Assert.Equal({"Accounts", "30000", "Stores", "20000"}, {sheet.Cells(0, 0).Text, CStr(sheet.Cells(0, 1).Value), sheet.Cells(1, 0).Text, CStr(sheet.Cells(1, 1).Value)})
        Press(f.btnShowChart)
        Dim report = FormsOrg.Previewed()
        Assert.IsType(Of DeptSalaryChart)(report)
        Dim text = CrystalText(report)
        Assert.Contains("Stores", text)
        Assert.Contains("30000", text)
    End Sub

    <Fact>
    Public Sub ChartUpToTheYearTotalsEachYearsSalaries()
        Dim before = CStr(CInt(LastYear()) - 1)
        Exec("Delete From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And FY In (@p1,@p2)", AssesseeNo, before, LastYear())
        For Each row In {New Object() {before, "APR", 1000}, New Object() {before, "MAY", 2000}, New Object() {LastYear(), "APR", 5000}}
            ' @p3 fills both GrossSalary and NetSalary. The year before sums APR 1000 and MAY 2000
            ' to 3000, and the chosen year has 5000.
            Exec("Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,NetSalary) Values (@p0,601,@p1,@p2,@p3,@p3)", AssesseeNo, row(0), row(1), row(2))
        Next
        RunMenu("GraphsChartsToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmCharts
        PickYear(f.cboFinancialYear, LastYear())
        Answering(Sub() f.cboChart.SelectedIndex = 1)
        Dim sheet = f.sprChartData_Sheet1
        ' This chart totals whole years, so the month box is turned off.
        Assert.False(f.cboMonth.Enabled)
        Assert.Equal({before, "3000", LastYear(), "5000"}, {sheet.Cells(0, 0).Text, CStr(sheet.Cells(0, 1).Value), sheet.Cells(1, 0).Text, CStr(sheet.Cells(1, 1).Value)})
        Press(f.btnShowChart)
        Assert.IsType(Of SalaryChartTillFY)(FormsOrg.Previewed())
    End Sub

    <Fact>
    Public Sub ChartOfAMonthWithoutSalariesIsNotShown()
        RunMenu("GraphsChartsToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmCharts
        PickYear(f.cboFinancialYear, LastYear())
        ' The tests here write salaries for APR and MAY only, so MAR of that year has no rows, and
        ' the sheet stays empty.
        Answering(Sub() f.cboMonth.Text = "MAR")
        Assert.Equal(0, f.sprChartData_Sheet1.RowCount)
        Assert.Contains("No salary is saved for the selection.", Press(f.btnShowChart))
    End Sub

    ''' <summary>The report's content as the report stand-in writes it out as text.</summary>
    Public Shared Function CrystalText(report As CrystalDecisions.CrystalReports.Engine.ReportDocument) As String
        Dim file = Path.Combine(Path.GetTempPath(), "tst-" & Guid.NewGuid().ToString("N") & ".txt")
        ' Writes the report as plain text to a new temp file, then reads the file back and deletes
        ' it.
        report.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.Text, file)
        Dim text = System.IO.File.ReadAllText(file)
        System.IO.File.Delete(file)
        Return text
    End Function
End Class
