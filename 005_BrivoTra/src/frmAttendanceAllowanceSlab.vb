' Lists every employee of the organisation on a spreadsheet and shows or saves eight allowance
' amounts for the chosen financial year and starting month. Load fills the year and month lists,
' then LoadEmployees builds one row per employee and records its EmployeeID in alEmployeeID.
' LoadSlabs and SaveSlabs both look up an employee by sheet row index, so the sheet rows and
' alEmployeeID must stay in the same order. A save replaces all of the organisation's rows for
' that year and month.
Imports System.Data.SqlClient

''' <summary>
''' Attendance allowance slabs and production allowance amounts per employee ([Attendance
''' Allowance Slab]: per DeductorID, employee, FY and starting month index MonthNo, with APR as
''' 0). The payment details pick, for a month, the latest row of the year whose MonthNo is not
''' after it, else the latest row by FY and MonthNo up to that year; this form shows the same
''' row.
''' </summary>
Public Class frmAttendanceAllowanceSlab

    ''' <summary>
    ''' Set while Load fills the combo boxes, so their SelectedIndexChanged events do not run
    ''' LoadSlabs before the employee rows and alEmployeeID exist.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ' EmployeeID of each sheet row; the employee code is shown in column 0.
    Dim alEmployeeID As New ArrayList
    ' Table columns held in sheet columns 2 to 9, in order.
    Dim strSlabColumns() As String = New String() {"Slab1PerDayAllowance", "Slab1AddMonthlyFixAmt", "Slab2PerDayAllowance", "Slab2AddMonthlyFixAmt", _
                                                   "Slab3PerDayAllowance", "Slab3AddMonthlyFixAmt", "ProductionAllow75Amt", "ProductionAllow100Amt"}

    Public Sub New()
        InitializeComponent()
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmAttendanceAllowanceSlab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' The "&" is doubled so the label shows it as text instead of treating it as a
            ' mnemonic prefix.
            lblHeading.Text = "Attendance Allowance Slab - " & Replace(Trim(strDeductorName), "&", "&&")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboMonth.Items.Clear()
            ' The index of this list is the MonthNo stored in the table: APR is 0 and MAR is 11,
            ' so a later month of the financial year always has a larger number.
            cboMonth.Items.AddRange(New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
            ' Takes the year chosen on the organisation index by position, so both lists must hold
            ' the same years in the same order.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            cboMonth.SelectedIndex = 0
            ' The organisation index opens the slab read-only for users without write permission.
            If blnReadOnly = True And blnAdminLevel = False Then btnSave.Enabled = False
            LoadEmployees()
            ' Cleared before the single LoadSlabs call, because LoadSlabs exits while the flag is
            ' set; Finally clears it again if an earlier step fails.
            blnFormLoadInProgress = False
            LoadSlabs()
        Catch ex As Exception
            LogError(ex.Message, "frmAttendanceAllowanceSlab - Load", True)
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
        ' Sorting by length first keeps codes with the same prefix in numeric order: "E9" comes
        ' before "E10", where plain text order would put "E10" first.
        StrSql = "Select EmployeeID,EmpID,FirstName + ' ' + IsNull(MiddleName,'') + ' ' + IsNull(LastName,'') As EmpName From [EmployeeInfo] Where DeductorId=@DeductorId Order By LEN(EmpID),EmpID"
        adEmployee = New SqlDataAdapter(StrSql, cnTpForms)
        adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adEmployee.SelectCommand.CommandTimeout = 0
        adEmployee.Fill(dsEmployee, "Employee")
        alEmployeeID.Clear()
        ' Setting the count to 0 first drops the old rows and their cells before the sheet is
        ' sized to the new employee count.
        sprAllowanceSlab_Sheet1.RowCount = 0
        sprAllowanceSlab_Sheet1.RowCount = dsEmployee.Tables(0).Rows.Count
        For intRow As Integer = 0 To dsEmployee.Tables(0).Rows.Count - 1
            alEmployeeID.Add(dsEmployee.Tables(0).Rows(intRow).Item("EmployeeID"))
            sprAllowanceSlab_Sheet1.Cells(intRow, 0).Text = dsEmployee.Tables(0).Rows(intRow).Item("EmpID").ToString
            sprAllowanceSlab_Sheet1.Cells(intRow, 1).Text = Trim(dsEmployee.Tables(0).Rows(intRow).Item("EmpName").ToString)
        Next
        StrSql = Nothing
    End Sub

    ''' <summary>
    ''' Shows, for each employee, the slab row in force for the chosen year and month.
    ''' </summary>
    Private Sub LoadSlabs()
        Dim adSlab As SqlDataAdapter
        Dim dsSlab As New DataSet
        Dim drSlab() As DataRow
        ' Does nothing during Load or until both a year and a month are selected.
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' Reads every year and month of the organisation in one query, then filters it in
            ' memory for each employee.
            StrSql = "Select * From [Attendance Allowance Slab] Where DeductorID=@DeductorID"
            adSlab = New SqlDataAdapter(StrSql, cnTpForms)
            adSlab.SelectCommand.Parameters.AddWithValue("@DeductorID", intDeductorId)
            adSlab.SelectCommand.CommandTimeout = 0
            adSlab.Fill(dsSlab, "Slab")
            For intRow As Integer = 0 To sprAllowanceSlab_Sheet1.RowCount - 1
                ' Clears columns 2 to 9 first, so an employee without a matching row shows blanks
                ' instead of amounts left from the previous selection.
                sprAllowanceSlab_Sheet1.Cells(intRow, 2, intRow, 9).Text = ""
                ' Example: with JUL chosen (index 3) and rows for MonthNo 0 and 5 in that year,
                ' only MonthNo 0 passes the filter, so APR's amounts are shown.
                drSlab = dsSlab.Tables(0).Select("EmployeeID=" & alEmployeeID(intRow).ToString & " And FY='" & cboFinancialYear.Text & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString, "MonthNo Desc")
                If drSlab.Length = 0 Then
                    ' Fallback when the chosen year has no row up to that month: any row of this
                    ' or an earlier year, taking the greatest FY text, then the greatest MonthNo.
                    ' FY is compared as text.
                    drSlab = dsSlab.Tables(0).Select("EmployeeID=" & alEmployeeID(intRow).ToString & " And FY<='" & cboFinancialYear.Text & "'", "FY Desc,MonthNo Desc")
                End If
                If drSlab.Length > 0 Then
                    For intCol As Integer = 0 To strSlabColumns.Length - 1
                        ' A null amount leaves its cell blank.
                        If Not IsDBNull(drSlab(0).Item(strSlabColumns(intCol))) Then sprAllowanceSlab_Sheet1.Cells(intRow, intCol + 2).Value = drSlab(0).Item(strSlabColumns(intCol))
                    Next
                End If
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmAttendanceAllowanceSlab - LoadSlabs", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Stores the sheet as the rows of the chosen year and month. Employees whose amounts are all
    ''' zero get no row.
    ''' </summary>
    Private Sub SaveSlabs()
        Dim blnHasAmount As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' Removes every employee's row for this year and month first, so an employee whose
            ' amounts are now all zero loses the old row instead of keeping it.
            sqlCmdTPForms = New SqlCommand("Delete From [Attendance Allowance Slab] Where DeductorID=@DeductorID And FY=@FY And MonthNo=@MonthNo", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@MonthNo", cboMonth.SelectedIndex)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            For intRow As Integer = 0 To sprAllowanceSlab_Sheet1.RowCount - 1
                blnHasAmount = False
                For intCol As Integer = 2 To 9
                    ' Val gives 0 for blank or non-numeric text, so such cells count as no amount.
                    If Val(sprAllowanceSlab_Sheet1.Cells(intRow, intCol).Text) <> 0 Then blnHasAmount = True
                Next
                If Not blnHasAmount Then Continue For
                ' The column list and the parameter list are joined from the same array, so the
                ' names line up: "Slab1PerDayAllowance,..." and "@Slab1PerDayAllowance,...".
                sqlCmdTPForms = New SqlCommand("Insert Into [Attendance Allowance Slab] (DeductorID,EmployeeID,FY,MonthNo," & Join(strSlabColumns, ",") & ")" & _
                                               " Values (@DeductorID,@EmployeeID,@FY,@MonthNo,@" & Join(strSlabColumns, ",@") & ")", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
                ' Correct only because LoadEmployees filled alEmployeeID in sheet row order.
                sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = alEmployeeID(intRow)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@MonthNo", cboMonth.SelectedIndex)
                For intCol As Integer = 0 To strSlabColumns.Length - 1
                    ' Sheet columns 2 to 9 map to strSlabColumns 0 to 7; a blank cell is stored as
                    ' 0.
                    sqlCmdTPForms.Parameters.Add("@" & strSlabColumns(intCol), SqlDbType.Float).Value = Val(sprAllowanceSlab_Sheet1.Cells(intRow, intCol + 2).Text)
                Next
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            Next
            MsgBox("Attendance allowance slab from " & cboMonth.Text & " of F.Y. " & cboFinancialYear.Text & " saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "frmAttendanceAllowanceSlab - SaveSlabs", True)
        Finally
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged, cboMonth.SelectedIndexChanged
        LoadSlabs()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Applies the same rule that disables the button on load, checked again at the time of the
        ' save.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        SaveSlabs()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new
        ' line.
        strHeader = "/fz""11""/c/fb1Attendance Allowance Slab from " & cboMonth.Text & " of F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & "/fz""11""/n/c/fb0"
        ' The footer carries the time of printing.
        PrintSpreadSheet(sprAllowanceSlab, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
