' Works with the PF attendance register grid. It colours day cells by status code, saves the rows
' shown to EmpPFAttendanceDetails, deletes the saved register, and refreshes the grid through
' LoadPFAttendReg. Delete and save select records by the same seven criteria: the assessee number,
' month, branch, group, department and working-at selections, and the first four characters of the
' financial year. Save deletes the matching records, inserts one record per grid row, then
' reloads. Print, export and hide-row or hide-column act only on the grid, and failures are passed
' to Errors.LogError.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Partial Public Class frmPFAttendRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares the status with nine codes in turn; any other code, including an empty one, leaves
    ''' the cell's colour unchanged.
    ''' </summary>
    Private Sub SelectColor(ByVal Status As String, ByVal Row As Integer, ByVal Column As Integer)
        On Error GoTo L1
        If Status = "P" Then
            sprPFAttendRegister_Sheet1.Cells(Row, Column).BackColor = Color.WhiteSmoke
        ElseIf Status = "PA" Then
            sprPFAttendRegister_Sheet1.Cells(Row, Column).BackColor = Color.FromArgb(255, 192, 128)
        ElseIf Status = "WO" Then
            sprPFAttendRegister_Sheet1.Cells(Row, Column).BackColor = Color.FromArgb(249, 101, 94)
        ElseIf Status = "PL" Then
            sprPFAttendRegister_Sheet1.Cells(Row, Column).BackColor = Color.FromArgb(248, 186, 243)
        ElseIf Status = "WH" Then
            sprPFAttendRegister_Sheet1.Cells(Row, Column).BackColor = Color.FromArgb(164, 164, 213)
        ElseIf Status = "A" Then
            sprPFAttendRegister_Sheet1.Cells(Row, Column).BackColor = Color.Gainsboro
        ElseIf Status = "AP" Then
            sprPFAttendRegister_Sheet1.Cells(Row, Column).BackColor = Color.FromArgb(128, 255, 255)
        ElseIf Status = "HO" Then
            sprPFAttendRegister_Sheet1.Cells(Row, Column).BackColor = Color.FromArgb(193, 237, 186)
        ElseIf Status = "UL" Then
            sprPFAttendRegister_Sheet1.Cells(Row, Column).BackColor = Color.FromArgb(192, 192, 255)
        End If
L0:
        ' Resume L0 also lands here after an error, so the cursor is reset on both exits.
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmAttendanceRegister - SelectColor", True)
        Resume L0
    End Sub

    Private Sub btnFillFromComputaion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromComputaion.Click
        ' Only refills the grid from computed details; nothing is stored until Save is pressed.
        LoadEmpDetails()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        On Error GoTo L1
        Dim sqlCmd As New SqlCommand
        ' Cancel leaves the saved records untouched; only OK goes on to the delete.
        If MsgBox("This will delete all the saved data for selected criteria:" _
                  , MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub

        StrSql = ""
        ' The condition names the same seven criteria btnSave_Click passes through
        ' AddRegisterKeyParameters. A delete therefore removes exactly the records a save under
        ' the same selections wrote.
        StrSql = "Delete from [EmpPFAttendanceDetails] where " _
                 & "DeductorAssesseNo = @DeductorAssesseNo AND " _
                 & "Month = @Month AND " _
                 & " [Branch] = @Branch AND " _
                 & "[Group] = @Group AND " _
                 & " [Department] = @Department AND " _
                 & "[WorkingAt] = @WorkingAt AND " _
                 & " [FinancialYear] = @FinancialYear"

        sqlCmd = New SqlCommand(StrSql, cnTpForms)
        sqlCmd.Parameters.AddWithValue("@DeductorAssesseNo", intDeductorAssesseeNo)
        sqlCmd.Parameters.AddWithValue("@Month", cboMonth.Text)
        sqlCmd.Parameters.AddWithValue("@Branch", cboBranch.Text)
        sqlCmd.Parameters.AddWithValue("@Group", cboClass.Text)
        sqlCmd.Parameters.AddWithValue("@Department", cboDepartment.Text)
        sqlCmd.Parameters.AddWithValue("@WorkingAt", cboWorkingAT.Text)
        ' Only the first four characters of the financial year text are matched. Any selection
        ' whose text starts with the same four characters reaches the same records.
        sqlCmd.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sqlCmd.ExecuteNonQuery()
        ' Reads the saved register again so the grid shows the state after the delete.
        LoadPFAttendReg()
        MsgBox("Saved date deleted succesfully!")
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmAttendanceRegister - btnDelete_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Shared, so any form can pass a grid control. Under On Error Resume Next a failing statement
    ''' is skipped and the next one runs, so a failure ends with no error raised.
    ''' </summary>
    Public Shared Sub ExportoExcell(ByVal sprActiveCintrol As Control)
        Dim sprActive As FpSpread
        On Error Resume Next

        Dim actView As New SheetView
        Dim view As New SheetView

        If MsgBox("The report will be exported in Excel Format only." & vbCrLf & _
            "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        sprActive = sprActiveCintrol

        ' If the control is not an FpSpread, the assignment above fails and is skipped. sprActive
        ' then stays Nothing and the method stops here.
        If sprActive Is Nothing Then Exit Sub

        Dim FileSpreadStruct = New SaveFileDialog
        FileSpreadStruct.Filter = "Microsoft Excel Files (*.xls)|*.xls"
        FileSpreadStruct.FilterIndex = 1

        Dim FileName As String

        If FileSpreadStruct.ShowDialog = DialogResult.Cancel Then Exit Sub

        FileName = FileSpreadStruct.FileName

        ' The chosen name is cut at its first dot. For example, "Register.May.xls" becomes
        ' "Register", and the file is written as that name plus ".xls" in the chosen folder.
        If Trim(FileName) <> "" Then
            FileName = My.Computer.FileSystem.GetName(FileName)
            Dim fName() As String = Split(FileName, ".")
            FileName = fName(0)
        End If

        sprActive.Sheets(0).Protect = False
        sprActive.SaveExcel(My.Computer.FileSystem.GetParentPath(FileSpreadStruct.FileName) & "\" & FileName & ".xls", CType(6, FarPoint.Excel.ExcelSaveFlags))

        Dim filexls As New Microsoft.Office.Interop.Excel.Application
        Dim filewb As New Microsoft.Office.Interop.Excel.Workbook
        Dim filewbb As Microsoft.Office.Interop.Excel.Workbooks
        Dim fileWs As New Microsoft.Office.Interop.Excel.Worksheet
        filewbb = filexls.Workbooks
        ' Excel is opened through interop on the path without an extension, and its first
        ' worksheet is unprotected with an empty password.
        filewb = filewbb.Open(My.Computer.FileSystem.GetParentPath(FileSpreadStruct.FileName) & "\" & FileName)
        fileWs = filewb.Worksheets(1)
        fileWs.Unprotect("")
        ' Renames a file of the same base name with an .html extension to the .xls name in the
        ' same folder.
        Rename(My.Computer.FileSystem.GetParentPath(FileSpreadStruct.FileName) & "\" & FileName & ".html", My.Computer.FileSystem.GetParentPath(FileSpreadStruct.FileName) & "\" & FileName & ".xls")
        FileSpreadStruct.Dispose()
        MsgBox("Sheet Successfully exported on " & FileName & ".xls", MsgBoxStyle.Information)

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged, cboClass.SelectedIndexChanged, cboDepartment.SelectedIndexChanged, cboWorkingAT.SelectedIndexChanged
        ' Each filter narrows the saved register, which is read again. LoadPFAttendReg does
        ' nothing while the form loads.
        If CType(sender, ComboBox).SelectedIndex = -1 Then Exit Sub
        LoadPFAttendReg()
    End Sub

    Private Sub mskDateTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskDateTo.KeyDown
        ' Enter after typing the end date shows the register for the period typed.
        If e.KeyCode = Keys.Enter Then
            LoadPFAttendReg()
        End If
    End Sub

    Private Sub PrintStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintStripMenuItem.Click
        Try
            ' The title joins the selected month and financial year. The printed date is today's
            ' date in dd/MM/yyyy form.
            PrintSpreadSheet(sprPFAttendRegister, "PF Attendance Register - " & cboMonth.Text & " " & cboFinancialYear.Text, Format(Today, "dd/MM/yyyy"))
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmPFAttendRegister - PrintStripMenuItem_Click", True)
        End Try
    End Sub

    Private Sub ExptoExlStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExptoExlStripMenuItem.Click
        Try
            ExportoExcell(sprPFAttendRegister)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmPFAttendRegister - ExptoExlStripMenuItem_Click", True)
        End Try
    End Sub

    Private Sub HideRowStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HideRowStripMenuItem.Click
        ' -1 means no row is active. A hidden row is still within NonEmptyRowCount, so
        ' btnSave_Click still saves it.
        If sprPFAttendRegister_Sheet1.ActiveRowIndex = -1 Then Exit Sub
        sprPFAttendRegister_Sheet1.Rows(sprPFAttendRegister_Sheet1.ActiveRowIndex).Visible = False
    End Sub

    Private Sub HidecolumnStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HidecolumnStripMenuItem.Click
        ' Hiding a column only affects the display; btnSave_Click reads cells by column index
        ' whether or not the column is visible.
        If sprPFAttendRegister_Sheet1.ActiveColumnIndex = -1 Then Exit Sub
        sprPFAttendRegister_Sheet1.Columns(sprPFAttendRegister_Sheet1.ActiveColumnIndex).Visible = False
    End Sub

    ''' <summary>
    ''' Saves the register shown for the selected criteria in place of the one saved before: one
    ''' row per employee, from the columns LoadPFAttendReg fills. Rows with no employee id are
    ''' left out.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        ' Grid column of each saved field; Day1 to Day31 are columns 8 to 38. Text fields first,
        ' then the amounts, which are stored as numbers.
        Dim strTextFields() As String = {"EmployeeName", "EmpAgeSex", "EmpFrmToWorkingHrs", "EmpNatureOfDesig", "EmpIntervalforMeal", "EmpDateOfPayWages"}
        ' Each field name pairs with the column at the same index, so the two arrays must keep the
        ' same length and order.
        Dim intTextCols() As Integer = {2, 3, 4, 6, 7, 57}
        Dim strNumFields() As String = {"EmployeeID", "EmpTotalDaysWorked", "EmpMinRateOfWages", "EmpActualRateOfWages", "EmptotProdIncaseofRate", "EmpNormalEarning", "EmpGrossWagesPay", "EmpPT", "EmpAdvance", "EmpPF", "EmptotDeduc", "EmpNetWages"}
        ' Column 0 supplies EmployeeID and is also the column the skip test below reads.
        Dim intNumCols() As Integer = {0, 39, 40, 41, 42, 44, 46, 47, 48, 50, 53, 54}
        Dim strKey As String = "DeductorAssesseNo = @DeductorAssesseNo AND Month = @Month AND [Branch] = @Branch AND [Group] = @Group AND [Department] = @Department AND [WorkingAt] = @WorkingAt AND [FinancialYear] = @FinancialYear"
        Dim strColumns As String = "DeductorAssesseNo,Month,[Branch],[Group],[Department],[WorkingAt],[FinancialYear]"
        Dim strValues As String = "@DeductorAssesseNo,@Month,@Branch,@Group,@Department,@WorkingAt,@FinancialYear"
        Dim i As Integer
        ' Columns and parameter names are appended in the same order: 7 key fields, 6 text fields,
        ' 12 amounts and 31 days, for 56 in all.
        For i = 0 To strTextFields.Length - 1
            strColumns = strColumns & ",[" & strTextFields(i) & "]" : strValues = strValues & ",@" & strTextFields(i)
        Next
        For i = 0 To strNumFields.Length - 1
            strColumns = strColumns & ",[" & strNumFields(i) & "]" : strValues = strValues & ",@" & strNumFields(i)
        Next
        For i = 1 To 31
            strColumns = strColumns & ",[Day" & i & "]" : strValues = strValues & ",@Day" & i
        Next

        ' The register saved before for these criteria is replaced.
        Dim sqlCmd As New SqlClient.SqlCommand("Delete From [EmpPFAttendanceDetails] Where " & strKey, cnTpForms)
        ' The delete removes the records previously saved for these criteria; each grid row is
        ' then written once.
        AddRegisterKeyParameters(sqlCmd)
        sqlCmd.ExecuteNonQuery()
        For intRow As Integer = 0 To sprPFAttendRegister_Sheet1.NonEmptyRowCount - 1
            ' Val gives 0 for a blank or non-numeric id, for example "" or "abc", so such rows are
            ' skipped.
            If Val(sprPFAttendRegister_Sheet1.Cells(intRow, 0).Text) = 0 Then Continue For
            ' A new command is built for each row, because adding the same parameter names again
            ' to one command would duplicate them.
            sqlCmd = New SqlClient.SqlCommand("Insert Into [EmpPFAttendanceDetails] (" & strColumns & ") Values (" & strValues & ")", cnTpForms)
            AddRegisterKeyParameters(sqlCmd)
            For i = 0 To strTextFields.Length - 1
                sqlCmd.Parameters.AddWithValue("@" & strTextFields(i), sprPFAttendRegister_Sheet1.Cells(intRow, intTextCols(i)).Text)
            Next
            For i = 0 To strNumFields.Length - 1
                ' Val reads the leading number of the cell text. For example, "12.50" gives 12.5
                ' and a blank cell gives 0.
                sqlCmd.Parameters.AddWithValue("@" & strNumFields(i), Val(sprPFAttendRegister_Sheet1.Cells(intRow, intNumCols(i)).Text))
            Next
            For i = 1 To 31
                ' Day values are stored as the cell text as shown, unlike the amounts, which go
                ' through Val.
                sqlCmd.Parameters.AddWithValue("@Day" & i, sprPFAttendRegister_Sheet1.Cells(intRow, 7 + i).Text)
            Next
            sqlCmd.ExecuteNonQuery()
        Next
        ' Reading the saved register back shows what was stored, with its serial numbers.
        LoadPFAttendReg()
        MsgBox("Data saved succesfully!")
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
' An error at any step jumps here. Statements already run, such as the delete and any earlier
' inserts, stay in effect, while the reload and the success message are skipped.
L1:
        Errors.LogError(Err.Description, "frmPFAttendRegister - btnSave_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Must be called on a command with no parameters yet. The seven names match those in the key
    ''' condition and in the insert column list.
    ''' </summary>
    Private Sub AddRegisterKeyParameters(ByVal sqlCmd As SqlClient.SqlCommand)
        ' The criteria a saved register is kept under, as btnDelete_Click and LoadPFAttendReg
        ' match them.
        sqlCmd.Parameters.AddWithValue("@DeductorAssesseNo", intDeductorAssesseeNo)
        sqlCmd.Parameters.AddWithValue("@Month", cboMonth.Text)
        sqlCmd.Parameters.AddWithValue("@Branch", cboBranch.Text)
        sqlCmd.Parameters.AddWithValue("@Group", cboClass.Text)
        sqlCmd.Parameters.AddWithValue("@Department", cboDepartment.Text)
        sqlCmd.Parameters.AddWithValue("@WorkingAt", cboWorkingAT.Text)
        ' The same four-character financial year rule as in btnDelete_Click, so saved and deleted
        ' records line up.
        sqlCmd.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
    End Sub
End Class
