Imports System.Data.SqlClient
Imports NPOI.SS.UserModel
''' <summary>
''' Tools > Import Master Data From Excel Sheet: reads employees from the first sheet of an Excel
''' workbook (.xls or .xlsx; a heading row, then one employee a row, in the column order of
''' ExcelColumns, the same fields as the attendance-system import) and adds the ticked rows to
''' the selected organisation's employees, within the head count the licence allows.
''' </summary>
Public Class frmImportFromExcell

    Friend Shared ReadOnly ExcelColumns() As String = {"Employee Code", "First Name", "Middle Name", "Last Name", "Display Name", "Address 1", "Address 2", "Address 3", "City", "State", "PIN", "Gender", "Designation", "Date of Birth", "Date of Joining", "Leaving Date", "Mobile No"}

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmImportFromExcell_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblOrganisation.Text = strDeductorName
        dgvEmployees.Columns.Clear()
        ' Column 0 is the tick box, so the field at index i of ExcelColumns appears in grid column
        ' i + 1. Names such as colEmployeeCode come from dropping the spaces.
        dgvEmployees.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "colSelect", .HeaderText = "Select", .Width = 50})
        For Each strColumn As String In ExcelColumns
            dgvEmployees.Columns.Add("col" & Replace(strColumn, " ", ""), strColumn)
        Next
        ' Read-only users who are not administrators can still read a file but cannot import it;
        ' the click handler checks again.
        butImportSelectedRecord.Enabled = Not (blnReadOnly And Not blnAdminLevel)
    End Sub

    Private Sub lnkBrowse_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkBrowse.LinkClicked
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Excel Workbook (*.xls;*.xlsx)|*.xls;*.xlsx"
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then txtFilePath.Text = dlgOpen.FileName
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Try
            If Trim(txtFilePath.Text) = "" OrElse Not IO.File.Exists(txtFilePath.Text) Then
                MsgBox("Select the Excel file.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            dgvEmployees.Rows.Clear()
            For Each arrRow As String() In ReadWorkbook(txtFilePath.Text)
                ' A Visual Basic array bound is the last index, so ExcelColumns.Length gives 18
                ' slots: one for the tick and 17 for the fields.
                Dim arrCells(ExcelColumns.Length) As Object
                arrCells(0) = False
                ' ReadWorkbook returns arrays of exactly ExcelColumns.Length values, so the copy
                ' always has enough to read.
                Array.Copy(arrRow, 0, arrCells, 1, ExcelColumns.Length)
                dgvEmployees.Rows.Add(arrCells)
            Next
            lblCount.Text = dgvEmployees.Rows.Count.ToString & " employee(s) read."
        Catch ex As Exception
            MsgBox("The file could not be read: " & ex.Message, MsgBoxStyle.Information)
            Errors.LogError(ex.Message, "frmImportFromExcell - btnRead_Click", False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The cells of each row after the heading, as text; dates as dd/MM/yyyy, the way the
    ''' employee screens keep them. Rows without a first name are skipped.
    ''' </summary>
    Friend Shared Function ReadWorkbook(ByVal strPath As String) As List(Of String())
        ' Uses no form state; it only turns a workbook path into rows of text.
        Dim lstRows As New List(Of String())
        Dim fmtCell As New DataFormatter()
        Using stmFile As New IO.FileStream(strPath, IO.FileMode.Open, IO.FileAccess.Read)
            ' WorkbookFactory reads the file's content to tell the older .xls format from .xlsx,
            ' so both go through the same path.
            Dim wbkExcel As IWorkbook = WorkbookFactory.Create(stmFile)
            Dim shtEmployees As ISheet = wbkExcel.GetSheetAt(0)
            ' Reading starts one row after the first used row, which is taken as the heading. Rows
            ' absent from the sheet come back as Nothing and are skipped.
            For intRow As Integer = shtEmployees.FirstRowNum + 1 To shtEmployees.LastRowNum
                Dim rowExcel As IRow = shtEmployees.GetRow(intRow)
                If rowExcel Is Nothing Then Continue For
                Dim arrValues(ExcelColumns.Length - 1) As String
                For intCol As Integer = 0 To ExcelColumns.Length - 1
                    Dim celExcel As ICell = rowExcel.GetCell(intCol)
                    If celExcel Is Nothing Then
                        arrValues(intCol) = ""
                    ElseIf celExcel.CellType = CellType.Numeric AndAlso DateUtil.IsCellDateFormatted(celExcel) Then
                        arrValues(intCol) = Format(celExcel.DateCellValue, "dd/MM/yyyy")
                    Else
                        ' DataFormatter gives the text as the cell displays it, so a numeric PIN
                        ' such as 560001 comes out as those digits rather than as a raw
                        ' floating-point value.
                        arrValues(intCol) = Trim(fmtCell.FormatCellValue(celExcel))
                    End If
                Next
                ' Index 1 is First Name. A row without one, including a row where every cell is
                ' blank, is dropped.
                If arrValues(1) <> "" Then lstRows.Add(arrValues)
            Next
        End Using
        Return lstRows
    End Function

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSelectAll.CheckedChanged
        For Each dgvRow As DataGridViewRow In dgvEmployees.Rows
            ' Every grid row is ticked or unticked to match the box, even rows the user set one by
            ' one.
            dgvRow.Cells(0).Value = chkSelectAll.Checked
        Next
    End Sub

    Private Sub butImportSelectedRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butImportSelectedRecord.Click
        Try
            ' A number of 0 means no organisation is selected.
            If intDeductorAssesseeNo = 0 Then
                MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
                Exit Sub
            End If
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            ' Commits a tick that is still being edited; otherwise the box clicked last may still
            ' read its old value.
            dgvEmployees.EndEdit()
            Dim lstSelected As New List(Of String())
            For Each dgvRow As DataGridViewRow In dgvEmployees.Rows
                If dgvRow.Cells(0).Value = True Then
                    Dim arrValues(ExcelColumns.Length - 1) As String
                    For intCol As Integer = 0 To ExcelColumns.Length - 1
                        ' A grid cell that holds Nothing becomes an empty string, so each array
                        ' holds only text.
                        arrValues(intCol) = If(dgvRow.Cells(intCol + 1).Value, "").ToString
                    Next
                    lstSelected.Add(arrValues)
                End If
            Next
            If lstSelected.Count = 0 Then
                MsgBox("Select the employee(s) to import.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim intImported As Integer = ImportEmployees(lstSelected)
            MsgBox(intImported.ToString & " of " & lstSelected.Count.ToString & " employee(s) imported.", MsgBoxStyle.Information)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmImportFromExcell - butImportSelectedRecord_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' How many employees the licence allows in all: none for an expired demo, 500 in demo and free
    ''' use, the licensed strength plus 5% (truncated) otherwise; 0 or less licensed means no cap
    ''' (-1). As in the attendance-system import.
    ''' </summary>
    Friend Shared Function AllowedEmployees() As Long
        Select Case LicenseType
            Case TPFormMain.License_Type.DEMO_EXPIRED
                Return 0
            Case TPFormMain.License_Type.DEMO_ACTIVE, TPFormMain.License_Type.LIC_FREE
                Return MaxEmployeeAllowedInDemo
            Case TPFormMain.License_Type.LIC_VER, TPFormMain.License_Type.LIC_MULTICO_VER
                ' For example, 50 licensed gives 50 + Int(2.5) = 52, and 1 licensed gives 1 +
                ' Int(0.05) = 1.
                If EmployeeStrength > 0 Then Return EmployeeStrength + Int(EmployeeStrength * 0.05)
                Return -1
        End Select
        ' Any other licence type allows no employees.
        Return 0
    End Function

    ''' <summary>
    ''' Adds the rows one by one, each with the next EmployeeId and assessee number, and stops at the
    ''' head count limit. Returns how many were added.
    ''' </summary>
    Friend Function ImportEmployees(ByVal lstRows As List(Of String())) As Integer
        Dim intImported As Integer = 0
        Dim lngAllowed As Long = AllowedEmployees()
        CheckDatabaseConnection()
        ' The count covers every row of EmployeeInfo, not only the selected organisation's.
        sqlCmdTPForms = New SqlCommand("Select Count(*) From [EmployeeInfo]", cnTpForms)
        Dim lngEmpCount As Long = CLng(sqlCmdTPForms.ExecuteScalar)
        For Each arrValues As String() In lstRows
            ' -1 means no cap. With 52 allowed and 51 stored, one more row is imported; the next
            ' row stops the loop with the message.
            If lngAllowed >= 0 And lngEmpCount + 1 > lngAllowed Then
                MsgBox("The licence allows " & lngAllowed.ToString & " employee(s). The remaining rows are not imported.", MsgBoxStyle.Information)
                Exit For
            End If
            ' The next ids are read again for each row, so every insert sees the rows added before
            ' it in this loop.
            sqlCmdTPForms = New SqlCommand("Select IsNull(Max(EmployeeId),0)+1 From [EmployeeInfo]", cnTpForms)
            Dim lngEmpId As Long = CLng(sqlCmdTPForms.ExecuteScalar)
            sqlCmdTPForms = New SqlCommand("Select IsNull(Max(AssesseeNo),0)+1 From [AssesseeLinkTable] Where AssesseeNo Is Not Null", cnTpForms)
            Dim lngAssesseeNo As Long = CLng(sqlCmdTPForms.ExecuteScalar)
            ' Fields as the attendance-system import places them: the middle name also fills
            ' FatherName, the city also District, the mobile number CellNo, the code EmpID and
            ' the display name NameOnCheck.
            sqlCmdTPForms = New SqlCommand("Insert Into [AssesseeLinkTable] (AssesseeNo,DeductorId) Values (@AssesseeNo,@DeductorId)" & vbCrLf & _
                    "Insert Into [EmployeeInfo] (DeductorId,EmployeeId,AssesseeNo,PAN,EmpStatus,EmpResStatus,FatherName,Designation,FirstName,MiddleName,LastName," & _
                    "Address1,Address2,Address3,City,District,State,PINCode,CellNo,DOB,Sex,JoinDate,LeavingDate,EmpID,NameOnCheck,ShiftApplicable,EntryDate)" & _
                    " Values (@DeductorId,@EmployeeId,@AssesseeNo,'','Individual','Resident',@c3,@c13,@c2,@c3,@c4,@c6,@c7,@c8,@c9,@c9,@c10,@c11,@c17,@c14,@c12,@c15,@c16,@c1,@c5,0,@EntryDate)", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeId", lngEmpId)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", lngAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@EntryDate", Now)
            ' Adds @c1 to @c17 from indexes 0 to 16 of the row, in the order of ExcelColumns.
            For intCol As Integer = 1 To ExcelColumns.Length
                sqlCmdTPForms.Parameters.AddWithValue("@c" & intCol, If(arrValues(intCol - 1), ""))
            Next
            ' Both inserts, the link row and the employee, run as one batch in a single command.
            sqlCmdTPForms.ExecuteNonQuery()
            ' The count is kept in memory, so the cap check needs no new query for each row.
            lngEmpCount += 1
            intImported += 1
        Next
        sqlCmdTPForms = Nothing
        Return intImported
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
