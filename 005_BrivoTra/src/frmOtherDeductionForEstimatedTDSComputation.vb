Imports System.Data.SqlClient

''' <summary>
''' Deductions and investments per employee and financial year that the estimated tax
''' computation takes into account ([Employee Deduction For Estimated TDS Computation]: one
''' deductible amount and a remark per FY and employee; read by the TDS computation and the
''' payroll TDS details).
''' </summary>
Public Class frmOtherDeductionForEstimatedTDSComputation

    ''' <summary>
    ''' Set while the form loads so the SelectedIndexChanged event raised by filling the year box
    ''' sends LoadDeductions back before LoadEmployees has filled alEmployeeID. LoadDeductions only
    ''' reads the rows correctly once the employee list exists.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ' EmployeeID of each sheet row; the employee code is shown in column 0.
    Dim alEmployeeID As New ArrayList

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmOtherDeductionForEstimatedTDSComputation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnExport.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' A Label shows a single & as an access-key marker, so each & in the deductor name is
            ' doubled to print as a literal ampersand.
            lblHeading.Text = "Other Deductions for Estimated TDS Computation - " & Replace(Trim(strDeductorName), "&", "&&")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            ' Setting SelectedIndex raises SelectedIndexChanged, but LoadDeductions returns at
            ' once while blnFormLoadInProgress is True. If the organisation index has no year
            ' selected, the index stays -1 and LoadDeductions later exits on that check.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            ' LoadEmployees has no handler of its own, so a database error here goes to the Catch
            ' below and the deductions are not loaded.
            LoadEmployees()
            blnFormLoadInProgress = False
            ' This explicit call is needed because the change event raised above was suppressed by
            ' the flag.
            LoadDeductions()
        Catch ex As Exception
            LogError(ex.Message, "frmOtherDeductionForEstimatedTDSComputation - Load", True)
        Finally
            ' The flag is cleared again here so that, even after a failed load, later year changes
            ' still reload the sheet.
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
        ' IsNull keeps a missing middle or last name from making the whole name NULL. Sorting by
        ' LEN(EmpID) and then EmpID puts shorter codes first, so "9" comes before "10" although
        ' "10" sorts lower as text.
        StrSql = "Select EmployeeID,EmpID,FirstName + ' ' + IsNull(MiddleName,'') + ' ' + IsNull(LastName,'') As EmpName From [EmployeeInfo] Where DeductorId=@DeductorId Order By LEN(EmpID),EmpID"
        adEmployee = New SqlDataAdapter(StrSql, cnTpForms)
        adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        ' A CommandTimeout of 0 lets the query run without a time limit.
        adEmployee.SelectCommand.CommandTimeout = 0
        adEmployee.Fill(dsEmployee, "Employee")
        ' Index i of alEmployeeID belongs to sheet row i. LoadDeductions and SaveDeductions both
        ' rely on this pairing, so rows must not be sorted, inserted or removed independently of
        ' the list.
        alEmployeeID.Clear()
        ' Setting RowCount to 0 first drops the old cells, so no text from an earlier load
        ' survives into the new rows.
        sprOtherDeduction_Sheet1.RowCount = 0
        sprOtherDeduction_Sheet1.RowCount = dsEmployee.Tables(0).Rows.Count
        For intRow As Integer = 0 To dsEmployee.Tables(0).Rows.Count - 1
            alEmployeeID.Add(dsEmployee.Tables(0).Rows(intRow).Item("EmployeeID"))
            sprOtherDeduction_Sheet1.Cells(intRow, 0).Text = dsEmployee.Tables(0).Rows(intRow).Item("EmpID").ToString
            ' Trim removes only outer spaces, so an empty middle name still leaves two spaces
            ' between the first and last names.
            sprOtherDeduction_Sheet1.Cells(intRow, 1).Text = Trim(dsEmployee.Tables(0).Rows(intRow).Item("EmpName").ToString)
        Next
        StrSql = Nothing
    End Sub

    ''' <summary>
    ''' The TDS computation reads the rows by the first four characters of the financial year.
    ''' </summary>
    Private Function FYKey() As String
        ' Both loading and saving use this key, so they address the same rows. For example, a year
        ' shown as "2023-24" gives "2023".
        Return Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
    End Function

    Private Sub LoadDeductions()
        Dim adDeduction As SqlDataAdapter
        Dim dsDeduction As New DataSet
        Dim drDeduction() As DataRow
        ' Exits during form load and when no year is selected.
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            StrSql = "Select EmployeeID,DeductibleAmount,Remark From [Employee Deduction For Estimated TDS Computation] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY"
            adDeduction = New SqlDataAdapter(StrSql, cnTpForms)
            adDeduction.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adDeduction.SelectCommand.Parameters.AddWithValue("@FY", FYKey())
            adDeduction.SelectCommand.CommandTimeout = 0
            adDeduction.Fill(dsDeduction, "OtherDeduction")
            For intRow As Integer = 0 To sprOtherDeduction_Sheet1.RowCount - 1
                ' The range from column 2 to column 3 clears amount and remark, so an employee
                ' with no row for the new year does not keep the previous year's values.
                sprOtherDeduction_Sheet1.Cells(intRow, 2, intRow, 3).Text = ""
                ' The filter uses the numeric EmployeeID. If several rows match, only the first
                ' one is shown.
                drDeduction = dsDeduction.Tables(0).Select("EmployeeID=" & alEmployeeID(intRow).ToString)
                If drDeduction.Length > 0 Then
                    ' A NULL amount leaves the cell blank rather than showing 0. A NULL remark
                    ' becomes "" through ToString.
                    If Not IsDBNull(drDeduction(0).Item("DeductibleAmount")) Then sprOtherDeduction_Sheet1.Cells(intRow, 2).Value = drDeduction(0).Item("DeductibleAmount")
                    sprOtherDeduction_Sheet1.Cells(intRow, 3).Text = Trim(drDeduction(0).Item("Remark").ToString)
                End If
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmOtherDeductionForEstimatedTDSComputation - LoadDeductions", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the year's rows with the sheet. Employees with no amount and no remark get no
    ''' row.
    ''' </summary>
    Private Sub SaveDeductions()
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' The year's rows are deleted and then written again row by row as separate commands.
            ' If an insert fails, the error is logged, and the deleted rows and the rows not yet
            ' inserted stay absent.
            sqlCmdTPForms = New SqlCommand("Delete From [Employee Deduction For Estimated TDS Computation] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", FYKey())
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            For intRow As Integer = 0 To sprOtherDeduction_Sheet1.RowCount - 1
                ' Val reads only a leading number, so "12abc" gives 12 and text that is not a
                ' number gives 0. A row with only a remark is still saved, with an amount of 0.
                If Val(sprOtherDeduction_Sheet1.Cells(intRow, 2).Text) = 0 And Trim(sprOtherDeduction_Sheet1.Cells(intRow, 3).Text) = "" Then Continue For
                sqlCmdTPForms = New SqlCommand("Insert Into [Employee Deduction For Estimated TDS Computation] (DeductorAssesseeNo,FY,EmployeeID,DeductibleAmount,Remark) Values (@DeductorAssesseeNo,@FY,@EmployeeID,@DeductibleAmount,@Remark)", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", FYKey())
                ' The EmployeeID comes from the list entry at the same index as the sheet row.
                sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = alEmployeeID(intRow)
                sqlCmdTPForms.Parameters.Add("@DeductibleAmount", SqlDbType.Float).Value = Val(sprOtherDeduction_Sheet1.Cells(intRow, 2).Text)
                sqlCmdTPForms.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = Trim(sprOtherDeduction_Sheet1.Cells(intRow, 3).Text)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            Next
            ' This message is shown only after every insert has succeeded. Any error goes to
            ' LogError instead.
            MsgBox("Deductions for F.Y. " & cboFinancialYear.Text & " saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "frmOtherDeductionForEstimatedTDSComputation - SaveDeductions", True)
        Finally
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        LoadDeductions()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Read-only users without admin level are ignored silently, and nothing is written.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        SaveDeductions()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new
        ' line.
        strHeader = "/fz""11""/c/fb1Other Deductions for Estimated TDS Computation, F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & "/fz""11""/n/c/fb0"
        ' The footer stamps the current date and time.
        PrintSpreadSheet(sprOtherDeduction, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportoExcel(sprOtherDeduction)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
