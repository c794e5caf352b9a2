Imports System.Data.SqlClient

''' <summary>
''' Monthly targets of the organisation's employees for a financial year ([Employee Target
''' Sheet]: one row per FY, month and employee with the target, its unit and a remark).
''' </summary>
Public Class frmTargetSheet

    ''' <summary>
    ''' While this is True, LoadTargets returns at once. Setting the lists' SelectedIndex during
    ''' Load raises SelectedIndexChanged, which would otherwise query before the employee rows and
    ''' alEmployeeID exist.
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
    ''' Load selects the year and month, builds one row per employee, clears the flag, and only then
    ''' loads the targets once. Finally clears the flag again if loading fails.
    ''' </summary>
    Private Sub frmTargetSheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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
            lblHeading.Text = "Employee Target Sheet - " & Replace(Trim(strDeductorName), "&", "&&")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboMonth.Items.Clear()
            ' The months are in financial-year order, starting in April. The text shown is what
            ' TargetMonth stores and matches on.
            cboMonth.Items.AddRange(New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
            ' The index is copied from the organisation list, which holds the same
            ' FinancialYearRange, so both lists show the same year.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            cboMonth.SelectedIndex = 0
            LoadEmployees()
            blnFormLoadInProgress = False
            LoadTargets()
        Catch ex As Exception
            LogError(ex.Message, "frmTargetSheet - Load", True)
        Finally
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' One sheet row per employee of the organisation, by employee code.
    ''' </summary>
    Private Sub LoadEmployees()
        ' There is no Try here, so a failure goes to the Catch in Load. Ordering by LEN(EmpID)
        ' first puts a code such as E2 before E10.
        Dim adEmployee As SqlDataAdapter
        Dim dsEmployee As New DataSet
        CheckDatabaseConnection()
        StrSql = "Select EmployeeID,EmpID,FirstName + ' ' + IsNull(MiddleName,'') + ' ' + IsNull(LastName,'') As EmpName From [EmployeeInfo] Where DeductorId=@DeductorId Order By LEN(EmpID),EmpID"
        adEmployee = New SqlDataAdapter(StrSql, cnTpForms)
        adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adEmployee.SelectCommand.CommandTimeout = 0
        adEmployee.Fill(dsEmployee, "Employee")
        alEmployeeID.Clear()
        ' Setting RowCount to 0 first drops the cells of an earlier load before the sheet is sized
        ' to the employee count.
        sprTargetSheet_Sheet1.RowCount = 0
        sprTargetSheet_Sheet1.RowCount = dsEmployee.Tables(0).Rows.Count
        For intRow As Integer = 0 To dsEmployee.Tables(0).Rows.Count - 1
            ' Item i of alEmployeeID belongs to sheet row i. LoadTargets and SaveTargets match
            ' employees only by this position.
            alEmployeeID.Add(dsEmployee.Tables(0).Rows(intRow).Item("EmployeeID"))
            sprTargetSheet_Sheet1.Cells(intRow, 0).Text = dsEmployee.Tables(0).Rows(intRow).Item("EmpID").ToString
            ' Trim removes the spaces left at the ends by a missing middle or last name. A missing
            ' middle name still leaves two spaces inside, and a NULL FirstName makes the whole
            ' name NULL, shown as empty.
            sprTargetSheet_Sheet1.Cells(intRow, 1).Text = Trim(dsEmployee.Tables(0).Rows(intRow).Item("EmpName").ToString)
        Next
        StrSql = Nothing
    End Sub

    ''' <summary>
    ''' The FY key is the first four characters of the year shown, as the other per-year tables
    ''' store it.
    ''' </summary>
    Private Function FYKey() As String
        Return Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
    End Function

    ''' <summary>
    ''' LoadTargets reads the selected month's rows for this organisation and matches each sheet row
    ''' to one of them by EmployeeID. Only the first match is used, and a NULL Target leaves its
    ''' cell blank.
    ''' </summary>
    Private Sub LoadTargets()
        Dim adTarget As SqlDataAdapter
        Dim dsTarget As New DataSet
        Dim drTarget() As DataRow
        ' Besides the flag, the guard skips the query until both a year and a month are selected.
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            StrSql = "Select EmployeeID,Target,TargetUnit,Remark From [Employee Target Sheet] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And TargetMonth=@TargetMonth"
            adTarget = New SqlDataAdapter(StrSql, cnTpForms)
            adTarget.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adTarget.SelectCommand.Parameters.AddWithValue("@FY", FYKey())
            adTarget.SelectCommand.Parameters.AddWithValue("@TargetMonth", cboMonth.Text)
            adTarget.SelectCommand.CommandTimeout = 0
            adTarget.Fill(dsTarget, "Target")
            For intRow As Integer = 0 To sprTargetSheet_Sheet1.RowCount - 1
                ' Columns 2 to 4 are cleared first, so values from the previous month do not
                ' remain on employees with no row this month.
                sprTargetSheet_Sheet1.Cells(intRow, 2, intRow, 4).Text = ""
                ' The ID goes into the filter as a bare number, e.g. "EmployeeID=57".
                drTarget = dsTarget.Tables(0).Select("EmployeeID=" & alEmployeeID(intRow).ToString)
                If drTarget.Length > 0 Then
                    If Not IsDBNull(drTarget(0).Item("Target")) Then sprTargetSheet_Sheet1.Cells(intRow, 2).Value = drTarget(0).Item("Target")
                    sprTargetSheet_Sheet1.Cells(intRow, 3).Text = drTarget(0).Item("TargetUnit").ToString
                    sprTargetSheet_Sheet1.Cells(intRow, 4).Text = drTarget(0).Item("Remark").ToString
                End If
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmTargetSheet - LoadTargets", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the month's targets with the sheet. Rows with no target, unit or remark are not
    ''' stored.
    ''' </summary>
    Private Sub SaveTargets()
        ' Every stored row of the month is deleted, then one row is inserted per sheet row that
        ' has anything entered. Clearing a row's three cells therefore removes its target. The
        ' commands run one by one, so after a failure the rows already inserted stay and the
        ' remaining rows are not written.
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Delete From [Employee Target Sheet] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And TargetMonth=@TargetMonth", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", FYKey())
            sqlCmdTPForms.Parameters.AddWithValue("@TargetMonth", cboMonth.Text)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            For intRow As Integer = 0 To sprTargetSheet_Sheet1.RowCount - 1
                ' A row is skipped only when target, unit and remark are all blank after trimming.
                If Trim(sprTargetSheet_Sheet1.Cells(intRow, 2).Text) = "" And Trim(sprTargetSheet_Sheet1.Cells(intRow, 3).Text) = "" And Trim(sprTargetSheet_Sheet1.Cells(intRow, 4).Text) = "" Then Continue For
                sqlCmdTPForms = New SqlCommand("Insert Into [Employee Target Sheet] (DeductorAssesseeNo,FY,TargetMonth,EmployeeID,Target,TargetUnit,Remark) Values (@DeductorAssesseeNo,@FY,@TargetMonth,@EmployeeID,@Target,@TargetUnit,@Remark)", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", FYKey())
                sqlCmdTPForms.Parameters.AddWithValue("@TargetMonth", cboMonth.Text)
                sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = alEmployeeID(intRow)
                ' Val reads the leading number, so "12kg" stores 12, while a non-numeric text or a
                ' blank target with a unit stores 0.
                sqlCmdTPForms.Parameters.Add("@Target", SqlDbType.Float).Value = Val(sprTargetSheet_Sheet1.Cells(intRow, 2).Text)
                ' The unit is cut to its first 20 characters.
                sqlCmdTPForms.Parameters.Add("@TargetUnit", SqlDbType.NVarChar).Value = Microsoft.VisualBasic.Left(Trim(sprTargetSheet_Sheet1.Cells(intRow, 3).Text), 20)
                sqlCmdTPForms.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = Trim(sprTargetSheet_Sheet1.Cells(intRow, 4).Text)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            Next
            ' The message appears only after every insert succeeded; an exception is logged
            ' instead.
            MsgBox("Targets for " & cboMonth.Text & " saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "frmTargetSheet - SaveTargets", True)
        Finally
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Changing the year or month reloads the sheet, and unsaved entries are replaced without a
    ''' prompt.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged, cboMonth.SelectedIndexChanged
        LoadTargets()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A read-only user without admin level gets no message; nothing is saved.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        SaveTargets()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new
        ' line.
        strHeader = "/fz""11""/c/fb1Employee Target Sheet for " & cboMonth.Text & " of F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & "/fz""11""/n/c/fb0"
        ' The header names the month, the year and the organisation, and the footer carries the
        ' print time.
        PrintSpreadSheet(sprTargetSheet, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportoExcel(sprTargetSheet)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
