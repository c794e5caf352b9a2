''' <summary>
''' The screens that read an employee's pay by head name, on an organisation whose Salary Structure (saved on its
''' screen) pays Basic Pay*, HRA and Conveyance Allowance and deducts Canteen: nothing is logged in the ErrorLog.
''' </summary>
<Collection("Program")>
Public Class SalaryHeadNameTests
    ''' <summary>
    ''' The main form's default instance from My.Forms; each test opens its screens by clicking or
    ''' calling its menu items.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' Saves a structure of Basic Pay* (the first earning of a new structure) followed by HRA and
    ''' Conveyance Allowance, with Canteen as the first deduction. The save must return only its
    ''' success text. Closing the form lets the next My.Forms access build a fresh screen.
    ''' </summary>
    Private Sub SaveStructure()
        Assert.Empty(Answering(Sub() Main.SalaryStructToolStripMenuItem.PerformClick()))
        Dim f = BrivoTra.My.MyProject.Forms.frmDeductorSalaryStructure
        ' Each head is picked in the predefined list and then added with the earning button, so
        ' the earnings follow Basic Pay* in this order.
        For Each head In {"HRA", "Conveyance Allowance"}
            f.lstPredefinedHeads.SelectedItem = head
            f.btnAddEarning.PerformClick()
        Next
        f.sprDeductions_Sheet1.Cells(0, 0).Text = "Canteen"
        Assert.Equal({"Salary Structure saved successfully."}, Answering(Sub() f.btnSave.PerformClick()))
        f.Close()
    End Sub

    ''' <summary>
    ''' Adds an employee with only a first name and a join date through the add and save buttons.
    ''' Answering's result must be empty, so any message raised during the add fails the test.
    ''' </summary>
    Private Shared Sub AddEmployee(emp As BrivoTra.frmEmployeeIndex, name As String)
        Assert.Empty(Answering(Sub()
                                   emp.cmdAddEmployee1.PerformClick()
                                   emp.txtEmpFirstName.Text = name
                                   emp.txtempJoinDate.Text = "01/04/2024"
                                   emp.cmdAddUpdateEmployee1.PerformClick()
                               End Sub))
    End Sub

    ''' <summary>
    ''' Returns the text of ErrorLog.txt beside the executable, or "" before the file exists. Tests
    ''' record its length before acting and then check only the text added after that point.
    ''' </summary>
    Private Shared Function ErrorLog() As String
        Dim file = Path.Combine(Application.StartupPath, "ErrorLog.txt")
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    <Fact>
    Public Sub TheEmployeeScreenLoadsThePayOfTheStructuresHeadsOnly()
        EmployeeTests.OpenEmployees()
        Dim emp = BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        ' Entries written by earlier tests stay before this length and are ignored by the final
        ' check.
        Dim logged = ErrorLog()
        AddEmployee(emp, "Asha") ' before any structure
        SaveStructure()
        ' The screen was opened before the structure existed, so this save runs with the heads it
        ' loaded then.
        AddEmployee(emp, "Ravi") ' the screen's heads are still those of no structure
        ' Reopened, the year's pay comes back under the structure's heads.
        Exec("Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,MonthID,[Basic Pay*],[HRA],SalaryPayable) Values (@p0,1,@p1,'APR',1,20000,8000,28000)", BrivoTra.TPFormMain.intDeductorAssesseeNo, FY())
        ' Employee 1's attendance row gives the same April the thirty working days that go with
        ' the salary row above. The row selected below as Asha must show this pay.
        Exec("Insert Into [Employee Attaindence Register] (DeductorId,DeductorAssesseeNo,EmployeeId,AY,MonthName,WorhinkDays) Values (@p0,@p1,1,@p2,'APR',30)", BrivoTra.TPFormMain.intDeductorId, BrivoTra.TPFormMain.intDeductorAssesseeNo, FY())
        emp.Close()
        ' The handler is called directly, and the default instance is read again because closing
        ' the form replaced it.
        Answering(Sub() Main.EmployeeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty))
        emp = BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        ' Selecting Asha's item, matched on the fifth sub-item, loads her yearly summary. Single
        ' fails if no entry or more than one entry starts with Asha.
        Answering(Sub() emp.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(4).Text.StartsWith("Asha")).Selected = True)
        Dim sheet = emp.sprYearlyPaymentSummary_Sheet1
        ' HRA's column is found by its label because its position depends on the structure's
        ' heads. Basic Pay* is read at the fixed column 3.
        Dim hra = Enumerable.Range(0, sheet.ColumnCount).First(Function(c) sheet.Columns(c).Label = "HRA")
        Assert.Equal({"20000", "8000"}, {sheet.Cells(0, 3).Text, sheet.Cells(0, hra).Text})
        ' Cutting off the earlier length leaves only what this test appended, and that must be
        ' empty.
        Assert.Equal("", ErrorLog().Substring(logged.Length))
    End Sub

    <Fact>
    Public Sub MusterRollSalarySheetShowsTheStructuresHeads()
        FormsOrg.Open()
        SaveStructure()
        ' The muster roll needs this year range: April start, close at month end, and Monday to
        ' Sunday weeks.
        Exec("Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf,WeekStartFrom,WeekEndAt) Values (@p0,@p1,'APR','01','Month End','1','MON','SUN')", FormsOrg.AssesseeNo, FY())
        ' Employee 1's pay scale and April salary carry all three earnings, which the sheet's
        ' first employee row must show.
        Exec("Insert Into [Deductor Salray Detail] (AY,EmployeeID,DeductorAssesseeNo,DeductorId,MonthNo,MonthName,[Basic Pay*],[HRA],[Conveyance Allowance]) Values (@p0,1,@p1,@p2,0,'APR',20000,8000,1600)", FY(), FormsOrg.AssesseeNo, FormsOrg.DeductorId)
        Exec("Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,MonthID,[Basic Pay*],[HRA],[Conveyance Allowance]) Values (@p0,1,@p1,'APR',1,20000,8000,1600)", FormsOrg.AssesseeNo, FY())
        ' Eight more paid in April: with the break rows after the sixth, the grand Total comes after the sheet's last row.
        For id = 3 To 9
            ' Creates employees 3 to 9. Employee 2 also receives pay rows below, but is not
            ' created in this test.
            FormsOrg.Employee(id, "Emp" & id, "Rao", "01/04/2015", "")
        Next
        ' Employees 2 to 9 each get a pay scale and an April salary of 10000 Basic Pay*.
        For id = 2 To 9
            Exec("Insert Into [Deductor Salray Detail] (AY,EmployeeID,DeductorAssesseeNo,DeductorId,MonthNo,MonthName,[Basic Pay*]) Values (@p0,@p1,@p2,@p3,0,'APR',10000)", FY(), id, FormsOrg.AssesseeNo, FormsOrg.DeductorId)
            Exec("Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,MonthID,[Basic Pay*]) Values (@p0,@p1,@p2,'APR',1,10000)", FormsOrg.AssesseeNo, id, FY())
        Next
        RunMenu("MusterRollCumWagesRegisterToolStripMenuItem_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmMasterRollCumWagesRegister
        Answering(Sub() f.cboMonth.Text = "APR")
        Assert.Empty(Answering(Sub() f.chkSalarySheet.Checked = True))
        Dim sheet = f.fpSalarySheet_Sheet1
        ' Row 1 is employee 1. It must show serial 1, Basic Pay* 20000 in column 3, 0 in column 4,
        ' HRA 8000 in column 10 and Conveyance 1600 in column 11.
        Assert.Equal({"1", "20000", "0", "8000", "1600"}, {sheet.Cells(1, 0).Text, sheet.Cells(1, 3).Text, sheet.Cells(1, 4).Text, sheet.Cells(1, 10).Text, sheet.Cells(1, 11).Text})
        ' Total is searched for in every row rather than at a fixed row, because the break rows
        ' move it.
        Assert.Contains(Enumerable.Range(0, sheet.RowCount), Function(r) sheet.Cells(r, 1).Text = "Total")
        f.Close()
    End Sub
End Class
