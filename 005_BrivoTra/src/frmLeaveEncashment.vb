Imports System.Data.SqlClient

''' <summary>
''' Leave encashment register of a financial year, for one month or the whole year: for each
''' employee and month with encashed leave, the days encashed per leave (the Encash... columns
''' of [Employee Attaindence Register], saved by the payment details when EncashFlag is set),
''' the number of leaves encashed and the encashment amount ([Monthly Salary Details]:
''' EncashedLeave, LeaveEncashment). Printed or exported.
''' </summary>
Public Class frmLeaveEncashment

    ''' <summary>
    ''' True while Load fills the combos, so the SelectedIndexChanged events they raise do not run
    ''' LoadEncashment before both the year and the month are set.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ''' <summary>
    ''' First item of the month list. When it is selected, LoadEncashment adds no month condition
    ''' and the printed heading names no month.
    ''' </summary>
    Const ALL_MONTHS As String = "ALL"

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmLeaveEncashment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnExport.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' The ampersand is doubled so the label shows it as text instead of taking it as a
            ' mnemonic marker.
            lblHeading.Text = "Leave Encashment Register - " & Replace(Trim(strDeductorName), "&", "&&")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboMonth.Items.Clear()
            cboMonth.Items.AddRange(New String() {ALL_MONTHS, "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
            ' Both year lists are filled from FinancialYearRange, so the same index picks the same
            ' year as the main organisation screen.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            ' Index 0 is ALL_MONTHS, so the register opens on the whole year.
            cboMonth.SelectedIndex = 0
            ' The flag is cleared before the one explicit load so that LoadEncashment's guard lets
            ' it run. The Finally clears it again, so a failed load does not leave later
            ' selections ignored.
            blnFormLoadInProgress = False
            LoadEncashment()
        Catch ex As Exception
            LogError(ex.Message, "frmLeaveEncashment - Load", True)
        Finally
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Month order of the financial year, APR first, for sorting the register.
    ''' </summary>
    Private Function MonthOrder(ByVal strMonth As String) As Integer
        ' A month not in the list gives -1 and so sorts before APR. JAN, FEB and MAR come after
        ' DEC; for example, MonthOrder("JAN") is 9.
        Return Array.IndexOf(New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}, UCase(Trim(strMonth)))
    End Function

    ''' <summary>
    ''' Register rows by employee code (shorter codes first, as the employee lists sort them),
    ''' then by month of the year.
    ''' </summary>
    Private Function CompareRegisterRows(ByVal x As DataRow, ByVal y As DataRow) As Integer
        Dim strX As String = x.Item("EmpID").ToString, strY As String = y.Item("EmpID").ToString
        ' Comparing lengths first keeps numeric codes in number order: "9" (length 1) comes before
        ' "10" (length 2), where a plain text comparison would put "10" first. Only codes of equal
        ' length are compared as text, and rows of the same employee fall back to month order.
        If strX.Length <> strY.Length Then Return strX.Length.CompareTo(strY.Length)
        If strX <> strY Then Return String.Compare(strX, strY)
        Return MonthOrder(x.Item("MonthName").ToString).CompareTo(MonthOrder(y.Item("MonthName").ToString))
    End Function

    Private Sub LoadEncashment()
        Dim adRegister As SqlDataAdapter
        Dim adSalary As SqlDataAdapter
        Dim dsRegister As New DataSet
        Dim dsSalary As New DataSet
        Dim alLeaveColumns As New ArrayList
        Dim drSalary() As DataRow
        Dim intRow As Integer = 0
        Dim dblTotalDays As Double = 0, dblTotalAmount As Double = 0
        ' Does nothing while the form loads or while either combo has no selection, because both
        ' values feed the query.
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            StrSql = "Select E.EmpID,E.FirstName + ' ' + IsNull(E.MiddleName,'') + ' ' + IsNull(E.LastName,'') As EmpName,A.*" & _
                     " From [Employee Attaindence Register] A INNER JOIN [EmployeeInfo] E On A.EmployeeId=E.EmployeeID" & _
                     " Where A.DeductorAssesseeNo=@DeductorAssesseeNo And E.DeductorId=@DeductorId And A.AY=@AY And A.EncashFlag=1"
            ' The stored month name is upper-cased and compared with the upper-cased combo text,
            ' so its case in the table does not matter.
            If cboMonth.Text <> ALL_MONTHS Then StrSql = StrSql & " And Upper(A.MonthName)=@MonthName"
            adRegister = New SqlDataAdapter(StrSql, cnTpForms)
            adRegister.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adRegister.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            ' AY is the first four characters of the selected year text. The salary query below
            ' uses the same value as FY.
            adRegister.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ' @MonthName is added for ALL as well; when the month condition is left out, the query
            ' simply does not refer to it.
            adRegister.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(cboMonth.Text))
            ' A timeout of 0 lets the query run without a time limit.
            adRegister.SelectCommand.CommandTimeout = 0
            adRegister.Fill(dsRegister, "Register")

            ' Salary rows are read for the whole year, whichever month is chosen. Each register
            ' row looks up its own employee and month among them below.
            StrSql = "Select EmployeeID,SalMonth,EncashedLeave,LeaveEncashment From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY"
            adSalary = New SqlDataAdapter(StrSql, cnTpForms)
            adSalary.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adSalary.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adSalary.SelectCommand.CommandTimeout = 0
            adSalary.Fill(dsSalary, "Salary")

            ' One sheet column per leave with an Encash column in the register, after the month.
            For Each dcColumn As DataColumn In dsRegister.Tables(0).Columns
                ' EncashFlag also starts with Encash, but it is the row filter and not a leave, so
                ' it is left out.
                If dcColumn.ColumnName.StartsWith("Encash", StringComparison.OrdinalIgnoreCase) And UCase(dcColumn.ColumnName) <> "ENCASHFLAG" Then
                    alLeaveColumns.Add(dcColumn.ColumnName)
                End If
            Next
            ' The leave columns sit between the month and the two totals, so the totals' headers
            ' and formats are set again for their new places.
            Dim intNumbers As New FarPoint.Win.Spread.CellType.NumberCellType
            intNumbers.DecimalPlaces = 2
            sprLeaveEncashment_Sheet1.RowCount = 0
            ' Columns 0 to 2 are code, name and month. For example, with three leave columns
            ' ColumnCount is 8: the leaves fill 3 to 5, days go in 6 and the amount in 7.
            sprLeaveEncashment_Sheet1.ColumnCount = 5 + alLeaveColumns.Count
            ' Columns 0 to 2 keep their designer settings; only the number columns are rebuilt on
            ' each load.
            For intCol As Integer = 3 To sprLeaveEncashment_Sheet1.ColumnCount - 1
                If intCol < 3 + alLeaveColumns.Count Then
                    ' Mid from position 7 drops the six-letter Encash prefix, so a column named
                    ' EncashCL is headed CL.
                    sprLeaveEncashment_Sheet1.ColumnHeader.Cells(0, intCol).Text = Mid(alLeaveColumns(intCol - 3), 7)
                    sprLeaveEncashment_Sheet1.Columns(intCol).Width = 60
                ElseIf intCol = 3 + alLeaveColumns.Count Then
                    sprLeaveEncashment_Sheet1.ColumnHeader.Cells(0, intCol).Text = "Leaves Encashed"
                    sprLeaveEncashment_Sheet1.Columns(intCol).Width = 90
                Else
                    sprLeaveEncashment_Sheet1.ColumnHeader.Cells(0, intCol).Text = "Encashment Amount"
                    sprLeaveEncashment_Sheet1.Columns(intCol).Width = 100
                End If
                sprLeaveEncashment_Sheet1.Columns(intCol).CellType = intNumbers
                sprLeaveEncashment_Sheet1.Columns(intCol).Locked = True
                sprLeaveEncashment_Sheet1.Columns(intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            Next
            Dim intDaysColumn As Integer = 3 + alLeaveColumns.Count
            Dim intAmountColumn As Integer = intDaysColumn + 1

            ' Select() puts the rows in an array, so they can be sorted without reordering the
            ' table.
            Dim drRows() As DataRow = dsRegister.Tables(0).Select()
            Array.Sort(drRows, AddressOf CompareRegisterRows)
            ' One extra row at the end holds the totals.
            sprLeaveEncashment_Sheet1.RowCount = drRows.Length + 1
            For Each drRegister As DataRow In drRows
                sprLeaveEncashment_Sheet1.Cells(intRow, 0).Text = drRegister.Item("EmpID").ToString
                sprLeaveEncashment_Sheet1.Cells(intRow, 1).Text = Trim(drRegister.Item("EmpName").ToString)
                sprLeaveEncashment_Sheet1.Cells(intRow, 2).Text = drRegister.Item("MonthName").ToString
                For intCol As Integer = 0 To alLeaveColumns.Count - 1
                    ' Zero or blank days leave the cell empty; Val turns a blank or DBNull text
                    ' into 0.
                    If Val(drRegister.Item(alLeaveColumns(intCol)).ToString) <> 0 Then sprLeaveEncashment_Sheet1.Cells(intRow, 3 + intCol).Value = Val(drRegister.Item(alLeaveColumns(intCol)).ToString)
                Next
                ' EmployeeId here is the register's numeric key, not the EmpID code, and it goes
                ' into the filter unquoted. The month is quoted, with any apostrophe doubled. Only
                ' the first matching salary row is used.
                drSalary = dsSalary.Tables(0).Select("EmployeeID=" & drRegister.Item("EmployeeId").ToString & " And SalMonth='" & Replace(drRegister.Item("MonthName").ToString, "'", "''") & "'")
                If drSalary.Length > 0 Then
                    ' Days, amount and the running totals all come from the salary row. A register
                    ' row with no salary row still shows its leave days but adds nothing to the
                    ' totals.
                    sprLeaveEncashment_Sheet1.Cells(intRow, intDaysColumn).Value = Val(drSalary(0).Item("EncashedLeave").ToString)
                    sprLeaveEncashment_Sheet1.Cells(intRow, intAmountColumn).Value = Val(drSalary(0).Item("LeaveEncashment").ToString)
                    dblTotalDays = dblTotalDays + Val(drSalary(0).Item("EncashedLeave").ToString)
                    dblTotalAmount = dblTotalAmount + Val(drSalary(0).Item("LeaveEncashment").ToString)
                End If
                intRow = intRow + 1
            Next
            ' intRow now points at the extra last row, because it was advanced once for each
            ' register row.
            sprLeaveEncashment_Sheet1.Cells(intRow, 1).Text = "Total"
            sprLeaveEncashment_Sheet1.Cells(intRow, intDaysColumn).Value = dblTotalDays
            ' Only the amount is rounded, to 2 decimals. The leave columns get no total.
            sprLeaveEncashment_Sheet1.Cells(intRow, intAmountColumn).Value = Math.Round(dblTotalAmount, 2)
        Catch ex As Exception
            LogError(ex.Message, "frmLeaveEncashment - LoadEncashment", True)
        Finally
            ' StrSql is shared, so it is cleared once the queries are done.
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Both combos reload the register. LoadEncashment's own guard skips the calls raised while
    ''' Load fills them.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged, cboMonth.SelectedIndexChanged
        LoadEncashment()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new
        ' line.
        strHeader = "/fz""11""/c/fb1Leave Encashment Register" & IIf(cboMonth.Text = ALL_MONTHS, "", " for " & cboMonth.Text) & " of F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & "/fz""11""/n/c/fb0"
        ' The footer carries the time of printing. The heading names the month only when a single
        ' month is chosen.
        PrintSpreadSheet(sprLeaveEncashment, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportoExcel(sprLeaveEncashment)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
