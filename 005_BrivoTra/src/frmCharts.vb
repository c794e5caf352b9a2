Imports System.Data.SqlClient

''' <summary>
''' Salary graphs from the saved salaries ([Monthly Salary Details]): gross and net salary by
''' department for a month or the whole financial year (report DeptSalaryChart), and by
''' financial year up to the chosen one (report SalaryChartTillFY). The figures are shown on
''' the sheet; the chart opens in the report preview.
''' </summary>
Public Class frmCharts

    ''' <summary>
    ''' While Load fills and selects the three combos, each selection raises the shared change
    ''' handler. This flag makes LoadChartData return at once during that time, and Load then calls
    ''' it exactly once at the end.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ''' <summary>
    ''' This table holds the last figures read. The sheet and the chart report are both built from
    ''' it, so Show Chart always draws what the sheet is showing.
    ''' </summary>
    Dim dtChartData As New DataTable
    Const CHART_DEPARTMENT As String = "Department wise Salary"
    Const CHART_TILL_FY As String = "Salary up to F.Y."
    Const ALL_MONTHS As String = "ALL"

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmCharts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnShowChart.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' The ampersand is doubled so the label shows a literal "&" instead of treating it as
            ' a mnemonic prefix.
            lblHeading.Text = "Graphs / Charts - " & Replace(Trim(strDeductorName), "&", "&&")
            cboChart.Items.Clear()
            cboChart.Items.AddRange(New String() {CHART_DEPARTMENT, CHART_TILL_FY})
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboMonth.Items.Clear()
            cboMonth.Items.AddRange(New String() {ALL_MONTHS, "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
            cboChart.SelectedIndex = 0
            ' The year index is copied as it stands from the organisation index's year box, so
            ' both lists must list the years in the same order.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            cboMonth.SelectedIndex = 0
            blnFormLoadInProgress = False
            LoadChartData()
        Catch ex As Exception
            LogError(ex.Message, "frmCharts - Load", True)
        Finally
            ' The flag is cleared again here so that a failure part way through setup does not
            ' leave later combo changes ignored.
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reads the figures of the chosen chart into dtChartData (first column the label, then
    ''' GrossSalary and NetSalary) and shows them on the sheet.
    ''' </summary>
    Private Sub LoadChartData()
        Dim adChart As SqlDataAdapter
        ' Or evaluates all three tests. With no chart or no year chosen there is nothing to query,
        ' so the method returns.
        If blnFormLoadInProgress Or cboChart.SelectedIndex = -1 Or cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            If cboChart.Text = CHART_DEPARTMENT Then
                StrSql = "Select IsNull(E.Department,'') As Department,Sum(M.GrossSalary) As GrossSalary,Sum(M.NetSalary) As NetSalary" & _
                         " From [Monthly Salary Details] M INNER JOIN [EmployeeInfo] E On M.EmployeeID=E.EmployeeID" & _
                         " Where M.DeductorAssesseeNo=@DeductorAssesseeNo And E.DeductorId=@DeductorId And M.FY=@FY"
                ' The month filter is added only for a single month. Both sides are uppercased, so
                ' a stored "Apr" matches the choice "APR".
                If cboMonth.Text <> ALL_MONTHS Then StrSql = StrSql & " And Upper(M.SalMonth)=@SalMonth"
                ' Grouping on IsNull(Department,'') puts employees with no department into one row
                ' with a blank label, instead of leaving them out.
                StrSql = StrSql & " Group By IsNull(E.Department,'') Order By IsNull(E.Department,'')"
            Else
                ' The till-FY query filters only on assessee number and FY. It returns one row per
                ' year up to and including the chosen one, so it does not use the month or the
                ' DeductorId.
                StrSql = "Select FY,Sum(GrossSalary) As GrossSalary,Sum(NetSalary) As NetSalary From [Monthly Salary Details]" & _
                         " Where DeductorAssesseeNo=@DeductorAssesseeNo And FY<=@FY Group By FY Order By FY"
            End If
            adChart = New SqlDataAdapter(StrSql, cnTpForms)
            adChart.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adChart.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            ' FY is the first four characters of the year text; for a year text starting "2023"
            ' the parameter is "2023". The FY<=@FY comparison uses this value.
            adChart.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ' Both @DeductorId and @SalMonth are added in every case. SQL Server accepts declared
            ' parameters that the statement does not use.
            adChart.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
            ' A timeout of 0 lets the query run for as long as it needs.
            adChart.SelectCommand.CommandTimeout = 0
            ' A new table is created on each load, so figures from an earlier selection never mix
            ' with the new ones.
            dtChartData = New DataTable("ChartData")
            adChart.Fill(dtChartData)

            ' The month box is disabled for the till-FY chart because that query ignores the
            ' month.
            cboMonth.Enabled = (cboChart.Text = CHART_DEPARTMENT)
            sprChartData_Sheet1.ColumnHeader.Cells(0, 0).Text = IIf(cboChart.Text = CHART_DEPARTMENT, "Department", "F.Y.")
            ' Setting RowCount to 0 first drops the old rows before the sheet is sized to the new
            ' row count.
            sprChartData_Sheet1.RowCount = 0
            sprChartData_Sheet1.RowCount = dtChartData.Rows.Count
            For intRow As Integer = 0 To dtChartData.Rows.Count - 1
                sprChartData_Sheet1.Cells(intRow, 0).Text = dtChartData.Rows(intRow).Item(0).ToString
                ' Val of the text turns a null sum, whose text is empty, into 0.
                sprChartData_Sheet1.Cells(intRow, 1).Value = Val(dtChartData.Rows(intRow).Item("GrossSalary").ToString)
                sprChartData_Sheet1.Cells(intRow, 2).Value = Val(dtChartData.Rows(intRow).Item("NetSalary").ToString)
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmCharts - LoadChartData", True)
        Finally
            ' StrSql is shared, so it is cleared after each use.
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three combos, so any change of chart, year or month reloads the
    ''' figures.
    ''' </summary>
    Private Sub cboChart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChart.SelectedIndexChanged, cboFinancialYear.SelectedIndexChanged, cboMonth.SelectedIndexChanged
        LoadChartData()
    End Sub

    ''' <summary>
    ''' Opens the chart report on the figures in the report preview, which itself withholds print
    ''' and export from an expired demo.
    ''' </summary>
    Private Sub btnShowChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowChart.Click
        Try
            If dtChartData.Rows.Count = 0 Then
                MsgBox("No salary is saved for the selection.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            If cboChart.Text = CHART_DEPARTMENT Then
                Dim crChart As New DeptSalaryChart
                crChart.SetDataSource(dtChartData)
                frmRepPreview.crsReportViewer.ReportSource = crChart
                ' For a single month the title reads "Department wise Salary APR F.Y. …". With ALL
                ' the month is left out.
                frmRepPreview.Text = "Department wise Salary " & IIf(cboMonth.Text = ALL_MONTHS, "", cboMonth.Text & " ") & "F.Y. " & cboFinancialYear.Text & " - " & strDeductorName
            Else
                Dim crChart As New SalaryChartTillFY
                crChart.SetDataSource(dtChartData)
                frmRepPreview.crsReportViewer.ReportSource = crChart
                frmRepPreview.Text = "Salary up to F.Y. " & cboFinancialYear.Text & " - " & strDeductorName
            End If
            frmRepPreview.Show()
            frmRepPreview.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "frmCharts - btnShowChart_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new
        ' line.
        strHeader = "/fz""11""/c/fb1" & cboChart.Text & " - F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & "/fz""11""/n/c/fb0"
        ' This prints the figures on the sheet, not the chart, with a header built from the chart
        ' name, the year and the organisation.
        PrintSpreadSheet(sprChartData, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
