Imports System.Data.SqlClient

''' <summary>
''' Attendance register of one employee for a financial year: one row per month from the
''' monthly attendance saved by the payment details ([Employee Attaindence Register]), and a
''' total row. Printed or exported.
''' </summary>
Public Class frmEmployeeWiseAttendenceRegister

    ''' <summary>
    ''' Stays true while Load fills the combos, so the SelectedIndexChanged events they raise do not
    ''' run LoadRegister early; Load then calls LoadRegister once after clearing it.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ''' <summary>
    ''' Lists the months in financial-year order. Index i is sheet row i and the total goes in row
    ''' 12. The register's MonthName values must match these spellings exactly, or that month stays
    ''' blank.
    ''' </summary>
    Dim strMonths() As String = New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
    ' Register columns shown in sheet columns 1 to 9, in order.
    Dim strRegisterColumns() As String = New String() {"WorhinkDays", "PresentDays", "NoOfWeekDays", "PaidHolidays", "TotalLeaves", "Unpaidleaves", "LayOff", "ExtraWorkingDays", "OvertimrHrs"}

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmEmployeeWiseAttendenceRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            ' With the colour theme on, the images are borrowed from another form's controls.
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnExport.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' Doubling & makes the label show a literal ampersand instead of an access-key marker.
            lblHeading.Text = "Employee wise Attendance Register - " & Replace(Trim(strDeductorName), "&", "&&")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            ' The form opens on the same year as the one selected on the organisation index form.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            LoadEmployeeCombo()
            blnFormLoadInProgress = False
            LoadRegister()
        Catch ex As Exception
            LogError(ex.Message, "frmEmployeeWiseAttendenceRegister - Load", True)
        Finally
            ' Clears the flag even when Load fails part way, so later combo changes still load the
            ' register.
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Employees of the organisation as "code - name", valued by EmployeeID.
    ''' </summary>
    Private Sub LoadEmployeeCombo()
        Dim adEmployee As SqlDataAdapter
        Dim dsEmployee As New DataSet
        CheckDatabaseConnection()
        ' Sorting by code length and then by code puts "E2" before "E10".
        StrSql = "Select EmployeeID,IsNull(EmpID,'') + ' - ' + IsNull(FirstName,'') + ' ' + IsNull(MiddleName,'') + ' ' + IsNull(LastName,'') As EmpName From [EmployeeInfo] Where DeductorId=@DeductorId Order By LEN(EmpID),EmpID"
        adEmployee = New SqlDataAdapter(StrSql, cnTpForms)
        adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        ' A timeout of 0 means the command never times out.
        adEmployee.SelectCommand.CommandTimeout = 0
        adEmployee.Fill(dsEmployee, "Employee")
        cboEmployee.DataSource = dsEmployee.Tables(0)
        cboEmployee.DisplayMember = "EmpName"
        cboEmployee.ValueMember = "EmployeeID"
        StrSql = Nothing
    End Sub

    Private Sub LoadRegister()
        Dim adRegister As SqlDataAdapter
        Dim dsRegister As New DataSet
        Dim drMonth() As DataRow
        ' Keeps one running total per register column, in the same order as strRegisterColumns.
        Dim dblTotals(strRegisterColumns.Length - 1) As Double
        ' Does nothing during Load or when no year is chosen.
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Dropping to 0 rows and back to 13 clears the previous employee's figures.
            sprEmployeeAttendance_Sheet1.RowCount = 0
            sprEmployeeAttendance_Sheet1.RowCount = strMonths.Length + 1
            For intMonth As Integer = 0 To strMonths.Length - 1
                sprEmployeeAttendance_Sheet1.Cells(intMonth, 0).Text = strMonths(intMonth)
            Next
            sprEmployeeAttendance_Sheet1.Cells(strMonths.Length, 0).Text = "Total"
            ' With no employee, the sheet keeps only the month names and the Total label.
            If cboEmployee.SelectedIndex = -1 Then Exit Sub
            CheckDatabaseConnection()
            StrSql = "Select * From [Employee Attaindence Register] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeId=@EmployeeId And AY=@AY"
            adRegister = New SqlDataAdapter(StrSql, cnTpForms)
            adRegister.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adRegister.SelectCommand.Parameters.AddWithValue("@EmployeeId", cboEmployee.SelectedValue)
            ' AY is compared with the first four characters of the year shown in the combo.
            adRegister.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adRegister.SelectCommand.CommandTimeout = 0
            adRegister.Fill(dsRegister, "Register")
            For intMonth As Integer = 0 To strMonths.Length - 1
                ' Only the first row found for a month is used.
                drMonth = dsRegister.Tables(0).Select("MonthName='" & strMonths(intMonth) & "'")
                If drMonth.Length = 0 Then Continue For
                For intCol As Integer = 0 To strRegisterColumns.Length - 1
                    ' A column that the table lacks leaves its cells blank and its total at 0.
                    If dsRegister.Tables(0).Columns.Contains(strRegisterColumns(intCol)) Then
                        ' Val reads the leading number of the text, so a null cell becomes "" and
                        ' then 0.
                        sprEmployeeAttendance_Sheet1.Cells(intMonth, intCol + 1).Value = Val(drMonth(0).Item(strRegisterColumns(intCol)).ToString)
                        dblTotals(intCol) = dblTotals(intCol) + Val(drMonth(0).Item(strRegisterColumns(intCol)).ToString)
                    End If
                Next
            Next
            For intCol As Integer = 0 To strRegisterColumns.Length - 1
                ' For example, 26 present days in April and 25 in May, with no other months saved,
                ' give 51 in the Total row.
                sprEmployeeAttendance_Sheet1.Cells(strMonths.Length, intCol + 1).Value = dblTotals(intCol)
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmEmployeeWiseAttendenceRegister - LoadRegister", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A change of either the year or the employee reloads the register.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged, cboEmployee.SelectedIndexChanged
        LoadRegister()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new
        ' line.
        strHeader = "/fz""11""/c/fb1Attendance Register of " & cboEmployee.Text & " for F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & "/fz""11""/n/c/fb0"
        ' The footer carries the time of printing.
        PrintSpreadSheet(sprEmployeeAttendance, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportoExcel(sprEmployeeAttendance)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
