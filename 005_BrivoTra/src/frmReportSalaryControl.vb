Imports System.Data.SqlClient

''' <summary>
''' Salary control statement of a financial year: for each month the number of employees paid
''' and the totals of gross salary, statutory deductions, recoveries and net salary from the
''' saved salaries ([Monthly Salary Details]), with a total row. Printed or exported.
''' </summary>
Public Class frmReportSalaryControl

    ''' <summary>
    ''' The flag makes LoadStatement return while Load fills and selects the year, because setting
    ''' SelectedIndex raises cboFinancialYear_SelectedIndexChanged.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ''' <summary>
    ''' The array's order sets the row order, April first. Its names are compared with the query's
    ''' Upper(SalMonth), so they must stay upper case.
    ''' </summary>
    Dim strMonths() As String = New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
    ' Query columns shown in sheet columns 1 to 9, in order.
    Dim strTotalColumns() As String = New String() {"Employees", "GrossSalary", "PF", "ESIC", "PT", "TDS", "Advance", "LoanInstallment", "NetSalary"}

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmReportSalaryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnExport.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' "&" is doubled so the label shows a literal ampersand instead of treating it as a
            ' mnemonic marker.
            lblHeading.Text = "Salary Control Statement - " & Replace(Trim(strDeductorName), "&", "&&")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            ' The flag is cleared before the explicit call, so the statement is loaded once, here,
            ' not by the index change above.
            blnFormLoadInProgress = False
            LoadStatement()
        Catch ex As Exception
            LogError(ex.Message, "frmReportSalaryControl - Load", True)
        Finally
            ' This clears the flag again in case an exception skipped the assignment above, so
            ' later year changes still reload.
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub LoadStatement()
        Dim adSalary As SqlDataAdapter
        Dim dsSalary As New DataSet
        Dim drMonth() As DataRow
        ' The totals are indexed like strTotalColumns. Index 0 (Employees) is summed but never
        ' shown.
        Dim dblTotals(strTotalColumns.Length - 1) As Double
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' Grouping on Upper(SalMonth) merges month texts that differ only in case.
            ' Count(EmployeeID) counts salary rows, not distinct employees.
            StrSql = "Select Upper(SalMonth) As SalMonth,Count(EmployeeID) As Employees,Sum(GrossSalary) As GrossSalary,Sum(PF) As PF,Sum(ESIC) As ESIC,Sum(PT) As PT," & _
                     "Sum(TDS) As TDS,Sum(Advance) As Advance,Sum(LoanInstallment) As LoanInstallment,Sum(NetSalary) As NetSalary" & _
                     " From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY Group By Upper(SalMonth)"
            adSalary = New SqlDataAdapter(StrSql, cnTpForms)
            adSalary.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adSalary.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ' A timeout of 0 lets the query run without a time limit.
            adSalary.SelectCommand.CommandTimeout = 0
            adSalary.Fill(dsSalary, "Salary")
            ' Setting the count to 0 and then to 13 drops old values. Rows 0 to 11 hold the months
            ' and row 12 holds the total.
            sprSalaryControl_Sheet1.RowCount = 0
            sprSalaryControl_Sheet1.RowCount = strMonths.Length + 1
            For intMonth As Integer = 0 To strMonths.Length - 1
                sprSalaryControl_Sheet1.Cells(intMonth, 0).Text = strMonths(intMonth)
                drMonth = dsSalary.Tables(0).Select("SalMonth='" & strMonths(intMonth) & "'")
                ' A month with no saved salaries shows only its name and adds nothing to the
                ' totals.
                If drMonth.Length = 0 Then Continue For
                For intCol As Integer = 0 To strTotalColumns.Length - 1
                    ' Val of the text turns a NULL sum into 0: Sum over only NULLs is NULL, its
                    ' ToString is "", and Val("") is 0.
                    sprSalaryControl_Sheet1.Cells(intMonth, intCol + 1).Value = Val(drMonth(0).Item(strTotalColumns(intCol)).ToString)
                    dblTotals(intCol) = dblTotals(intCol) + Val(drMonth(0).Item(strTotalColumns(intCol)).ToString)
                Next
            Next
            sprSalaryControl_Sheet1.Cells(strMonths.Length, 0).Text = "Total"
            ' Employees paid is a head count per month, so the total row leaves it blank.
            For intCol As Integer = 1 To strTotalColumns.Length - 1
                ' Totals column intCol goes to sheet column intCol + 1, so GrossSalary (index 1)
                ' fills column 2, rounded to two decimals.
                sprSalaryControl_Sheet1.Cells(strMonths.Length, intCol + 1).Value = Math.Round(dblTotals(intCol), 2)
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmReportSalaryControl - LoadStatement", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' During Load this event returns at once through the blnFormLoadInProgress check; after that,
    ''' each new year reloads the statement.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        LoadStatement()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new
        ' line.
        strHeader = "/fz""11""/c/fb1Salary Control Statement for F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & "/fz""11""/n/c/fb0"
        ' The third argument gives the print the time it was made.
        PrintSpreadSheet(sprSalaryControl, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportoExcel(sprSalaryControl)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
