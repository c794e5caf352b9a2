Imports System.Data.SqlClient

''' <summary>
''' Bonus and incentive sheet, used when the organisation keeps bonus out of the monthly
''' payment details (the menu item shows only then). For a bonus date it holds each employee's
''' bonus, the advance and loan recovered from it and the bonus payable ([Bonus Details]: one
''' row per employee and BonusDate). The bonus can be computed as a percentage of the
''' employee's gross salary of the financial year ([Monthly Salary Details]).
''' </summary>
Public Class frmBonusandIncentiveCalculation

    ''' <summary>
    ''' Set while Load fills the year combo: setting SelectedIndex raises SelectedIndexChanged,
    ''' which calls LoadBonus, and LoadBonus exits while this is True, so gross and bonus are read
    ''' only once the employee rows and alEmployeeID exist.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ' EmployeeID of each sheet row; the employee code is shown in column 0.
    Dim alEmployeeID As New ArrayList

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Load runs in a fixed order: theme, heading, year list, employee rows, then the flag is
    ''' cleared and LoadBonus fills gross salary and any stored bonus.
    ''' </summary>
    Private Sub frmBonusandIncentiveCalculation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            ' With the colour theme on, the panel and buttons reuse the background images of
            ' frmAttaindenceRegForm's controls.
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnCompute.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnExport.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' Each ampersand in the organisation name is doubled so the label shows it literally
            ' instead of treating it as a mnemonic marker.
            lblHeading.Text = "Bonus and Incentive Sheet - " & Replace(Trim(strDeductorName), "&", "&&")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            ' The year list is filled from frmOrganisationIndex.FinancialYearRange, so the same
            ' index selects the year already chosen on that form.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            LoadEmployees()
            blnFormLoadInProgress = False
            LoadBonus()
        Catch ex As Exception
            LogError(ex.Message, "frmBonusandIncentiveCalculation - Load", True)
        Finally
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' One sheet row per employee of the organisation, by employee code.
    ''' </summary>
    Private Sub LoadEmployees()
        Dim adEmployee As SqlDataAdapter
        Dim dsEmployee As New DataSet
        CheckDatabaseConnection()
        ' Ordering by LEN(EmpID) before EmpID puts shorter codes first, so "E9" comes before "E10"
        ' rather than after it as a plain text sort would.
        StrSql = "Select EmployeeID,EmpID,FirstName + ' ' + IsNull(MiddleName,'') + ' ' + IsNull(LastName,'') As EmpName From [EmployeeInfo] Where DeductorId=@DeductorId Order By LEN(EmpID),EmpID"
        adEmployee = New SqlDataAdapter(StrSql, cnTpForms)
        adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adEmployee.SelectCommand.CommandTimeout = 0
        adEmployee.Fill(dsEmployee, "Employee")
        ' alEmployeeID and the sheet rows are rebuilt together so that list index equals sheet
        ' row; LoadBonus and SaveBonus find an employee's EmployeeID by row number alone.
        alEmployeeID.Clear()
        ' Setting RowCount to 0 before the new count discards the cells of any earlier fill.
        sprBonus_Sheet1.RowCount = 0
        sprBonus_Sheet1.RowCount = dsEmployee.Tables(0).Rows.Count
        For intRow As Integer = 0 To dsEmployee.Tables(0).Rows.Count - 1
            alEmployeeID.Add(dsEmployee.Tables(0).Rows(intRow).Item("EmployeeID"))
            sprBonus_Sheet1.Cells(intRow, 0).Text = dsEmployee.Tables(0).Rows(intRow).Item("EmpID").ToString
            sprBonus_Sheet1.Cells(intRow, 1).Text = Trim(dsEmployee.Tables(0).Rows(intRow).Item("EmpName").ToString)
        Next
        StrSql = Nothing
    End Sub

    ''' <summary>
    ''' The bonus date as a date, or Nothing when the box does not hold a dd/MM/yyyy date.
    ''' </summary>
    Private Function BonusDate() As Nullable(Of Date)
        Dim datBonus As Date
        ' The exact format with the invariant culture accepts only two-digit day, two-digit month
        ' and four-digit year separated by slashes; a half-filled mask or a single-digit day fails
        ' and yields Nothing.
        If Date.TryParseExact(mskBonusDate.Text, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, datBonus) Then Return datBonus
        Return Nothing
    End Function

    ''' <summary>
    ''' Bonus payable: the bonus less the advance and loan recovered from it.
    ''' </summary>
    Public Shared Function BonusPayable(ByVal dblBonus As Double, ByVal dblAdvanceAdjusted As Double, ByVal dblLoanAdjusted As Double) As Double
        ' Rounded to two decimals, for example 1000 - 250.5 - 100 gives 649.5; the result goes
        ' negative when recoveries exceed the bonus, which SaveBonus refuses.
        Return Math.Round(dblBonus - dblAdvanceAdjusted - dblLoanAdjusted, 2)
    End Function

    ''' <summary>
    ''' Fills the year's gross salary of each employee and, when a bonus date is given, the rows
    ''' already stored for it.
    ''' </summary>
    Private Sub LoadBonus()
        Dim adGross As SqlDataAdapter
        Dim adBonus As SqlDataAdapter
        Dim dsGross As New DataSet
        Dim dsBonus As New DataSet
        Dim drFound() As DataRow
        ' Does nothing during Load or while no year is selected.
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            StrSql = "Select EmployeeID,Sum(GrossSalary) As Gross From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY Group By EmployeeID"
            adGross = New SqlDataAdapter(StrSql, cnTpForms)
            adGross.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            ' The FY parameter is the first four characters of the year text.
            adGross.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adGross.SelectCommand.CommandTimeout = 0
            adGross.Fill(dsGross, "Gross")
            ' Stored bonus rows are read only for a valid date; otherwise dsBonus has no table and
            ' only gross salary is shown.
            If BonusDate.HasValue Then
                StrSql = "Select * From [Bonus Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And BonusDate=@BonusDate"
                adBonus = New SqlDataAdapter(StrSql, cnTpForms)
                adBonus.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                adBonus.SelectCommand.Parameters.Add("@BonusDate", SqlDbType.SmallDateTime).Value = BonusDate.Value
                adBonus.SelectCommand.CommandTimeout = 0
                adBonus.Fill(dsBonus, "Bonus")
            End If
            For intRow As Integer = 0 To sprBonus_Sheet1.RowCount - 1
                ' Columns 2 to 6 are blanked first so an employee with no gross or bonus row shows
                ' empty cells, not figures from the previous year or date.
                sprBonus_Sheet1.Cells(intRow, 2, intRow, 6).Text = ""
                drFound = dsGross.Tables(0).Select("EmployeeID=" & alEmployeeID(intRow).ToString)
                If drFound.Length > 0 Then sprBonus_Sheet1.Cells(intRow, 2).Value = Val(drFound(0).Item("Gross").ToString)
                If dsBonus.Tables.Count > 0 Then
                    drFound = dsBonus.Tables(0).Select("EmployeeID=" & alEmployeeID(intRow).ToString)
                    If drFound.Length > 0 Then
                        sprBonus_Sheet1.Cells(intRow, 3).Value = Val(drFound(0).Item("Bonus").ToString)
                        sprBonus_Sheet1.Cells(intRow, 4).Value = Val(drFound(0).Item("AdvanceAdjusted").ToString)
                        sprBonus_Sheet1.Cells(intRow, 5).Value = Val(drFound(0).Item("LoanAdjusted").ToString)
                        sprBonus_Sheet1.Cells(intRow, 6).Value = Val(drFound(0).Item("ActualBonus").ToString)
                        ' The description comes from the first stored row found, and only when the
                        ' box is empty, so text the user has typed is kept.
                        If Trim(txtBonusDescription.Text) = "" Then txtBonusDescription.Text = drFound(0).Item("BonusDescription").ToString
                    End If
                End If
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmBonusandIncentiveCalculation - LoadBonus", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompute.Click
        ' Val returns 0 for empty or non-numeric text, so those entries are refused along with
        ' zero and negative percentages.
        If Val(txtBonusPercent.Text) <= 0 Then
            MsgBox("Enter the bonus percentage.", MsgBoxStyle.Information)
            txtBonusPercent.Focus()
            Exit Sub
        End If
        ' The bonus is the percentage of the year's gross salary, rounded to whole rupees.
        For intRow As Integer = 0 To sprBonus_Sheet1.RowCount - 1
            ' For example, a gross of 120000 at 8.33 gives 9996; Math.Round without a midpoint
            ' mode rounds halves to the even whole number, so 2.5 becomes 2.
            sprBonus_Sheet1.Cells(intRow, 3).Value = Math.Round(Val(sprBonus_Sheet1.Cells(intRow, 2).Text) * Val(txtBonusPercent.Text) / 100, 0)
            ' The payable uses the advance and loan already on the row, so computing keeps
            ' recoveries entered earlier.
            sprBonus_Sheet1.Cells(intRow, 6).Value = BonusPayable(Val(sprBonus_Sheet1.Cells(intRow, 3).Text), Val(sprBonus_Sheet1.Cells(intRow, 4).Text), Val(sprBonus_Sheet1.Cells(intRow, 5).Text))
        Next
    End Sub

    Private Sub sprBonus_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprBonus.Change
        ' Only edits to bonus, advance or loan recompute the payable in column 6; other columns
        ' leave it unchanged.
        If e.Column >= 3 And e.Column <= 5 Then
            sprBonus_Sheet1.Cells(e.Row, 6).Value = BonusPayable(Val(sprBonus_Sheet1.Cells(e.Row, 3).Text), Val(sprBonus_Sheet1.Cells(e.Row, 4).Text), Val(sprBonus_Sheet1.Cells(e.Row, 5).Text))
        End If
    End Sub

    ''' <summary>
    ''' Replaces the rows of the bonus date with the sheet. Employees without a bonus get no row;
    ''' recoveries above the bonus are refused.
    ''' </summary>
    Private Sub SaveBonus()
        If Not BonusDate.HasValue Then
            MsgBox("Enter the bonus date as dd/mm/yyyy.", MsgBoxStyle.Information)
            mskBonusDate.Focus()
            Exit Sub
        End If
        ' Every row is checked before anything is deleted, so a refused save leaves the stored
        ' rows of the date as they were.
        For intRow As Integer = 0 To sprBonus_Sheet1.RowCount - 1
            If BonusPayable(Val(sprBonus_Sheet1.Cells(intRow, 3).Text), Val(sprBonus_Sheet1.Cells(intRow, 4).Text), Val(sprBonus_Sheet1.Cells(intRow, 5).Text)) < 0 Then
                MsgBox("Advance and loan adjusted for " & sprBonus_Sheet1.Cells(intRow, 1).Text & " are more than the bonus.", MsgBoxStyle.Information)
                Exit Sub
            End If
        Next
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' All rows of the date are deleted and the sheet is written back, so employees removed
            ' from the sheet or given a zero bonus lose their stored row.
            sqlCmdTPForms = New SqlCommand("Delete From [Bonus Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And BonusDate=@BonusDate", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.Add("@BonusDate", SqlDbType.SmallDateTime).Value = BonusDate.Value
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            For intRow As Integer = 0 To sprBonus_Sheet1.RowCount - 1
                ' Rows with a zero or blank bonus are skipped and get no stored row.
                If Val(sprBonus_Sheet1.Cells(intRow, 3).Text) = 0 Then Continue For
                sqlCmdTPForms = New SqlCommand("Insert Into [Bonus Details] (DeductorAssesseeNo,EmployeeID,BonusDate,BonusDescription,Bonus,AdvanceAdjusted,LoanAdjusted,ActualBonus)" & _
                                               " Values (@DeductorAssesseeNo,@EmployeeID,@BonusDate,@BonusDescription,@Bonus,@AdvanceAdjusted,@LoanAdjusted,@ActualBonus)", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                ' The EmployeeID comes from alEmployeeID at the same index as the sheet row.
                sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = alEmployeeID(intRow)
                sqlCmdTPForms.Parameters.Add("@BonusDate", SqlDbType.SmallDateTime).Value = BonusDate.Value
                sqlCmdTPForms.Parameters.Add("@BonusDescription", SqlDbType.NVarChar).Value = Trim(txtBonusDescription.Text)
                sqlCmdTPForms.Parameters.Add("@Bonus", SqlDbType.Float).Value = Val(sprBonus_Sheet1.Cells(intRow, 3).Text)
                sqlCmdTPForms.Parameters.Add("@AdvanceAdjusted", SqlDbType.Float).Value = Val(sprBonus_Sheet1.Cells(intRow, 4).Text)
                sqlCmdTPForms.Parameters.Add("@LoanAdjusted", SqlDbType.Float).Value = Val(sprBonus_Sheet1.Cells(intRow, 5).Text)
                ' ActualBonus is recomputed from columns 3 to 5 instead of being read from column
                ' 6.
                sqlCmdTPForms.Parameters.Add("@ActualBonus", SqlDbType.Float).Value = BonusPayable(Val(sprBonus_Sheet1.Cells(intRow, 3).Text), Val(sprBonus_Sheet1.Cells(intRow, 4).Text), Val(sprBonus_Sheet1.Cells(intRow, 5).Text))
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            Next
            MsgBox("Bonus of " & mskBonusDate.Text & " saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "frmBonusandIncentiveCalculation - SaveBonus", True)
        Finally
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' While Load is running, LoadBonus returns at once, so only later year changes reload the
    ''' sheet.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        LoadBonus()
    End Sub

    Private Sub mskBonusDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskBonusDate.Leave
        ' An incomplete or invalid date on leaving the box leaves the sheet as it is.
        If BonusDate.HasValue Then LoadBonus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' For a read-only user who is not admin, the click does nothing and shows no message.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        SaveBonus()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new
        ' line.
        strHeader = "/fz""11""/c/fb1Bonus and Incentive Sheet " & Trim(txtBonusDescription.Text) & " (" & mskBonusDate.Text & "), F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & "/fz""11""/n/c/fb0"
        ' The footer carries the current date and time in the default string form.
        PrintSpreadSheet(sprBonus, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportoExcel(sprBonus)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
