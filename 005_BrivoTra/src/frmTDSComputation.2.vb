Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    Private blnBifurcate As Boolean = False
    Dim blnTDSComputaedproperly As Boolean = False

    Dim btnCellType As New ButtonCellType
    ''' <summary>
    ''' -1 lies outside the zero-based sheet row range, so it can never be mistaken for a real row.
    ''' </summary>
    Dim intUpdatedRow As Integer = -1

    ''' <summary>
    ''' This is an untyped ArrayList, so items must be cast when they are read back.
    ''' </summary>
    Private EmpForThoseTaxComputedFromPayScale As ArrayList = New ArrayList()

    Dim adTDSDeducted As New SqlClient.SqlDataAdapter
    Dim adPAYScale As New SqlClient.SqlDataAdapter
    Dim adSalaryStructure As New SqlClient.SqlDataAdapter
    Dim adSalaryCalculated As New SqlClient.SqlDataAdapter
    Dim adFormula As New SqlClient.SqlDataAdapter

    Dim dsTDSDeducted As New DataSet
    Dim dsPAYScale As New DataSet
    Dim dsSalaryStructure As New DataSet
    Dim dsSalaryCalculated As New DataSet
    Dim dsFormula As New DataSet
    Dim dsOtherDeduction As New DataSet
    Dim dsEmployeeDeclaration As New DataSet

    ''' <summary>
    ''' The builder starts with no DataAdapter, so it generates no insert, update or delete commands
    ''' until one is assigned. Even then, it needs a single-table select that returns a primary key.
    ''' </summary>
    Dim sqlQBuilder As New SqlClient.SqlCommandBuilder

    ''' <summary>
    ''' Every instance opens as a child window of the main form, so this form can never be shown on
    ''' its own as a top-level window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' This runs after InitializeComponent and before any Show call, because the MDI parent
        ' must be set before the form is displayed. The target form must have IsMdiContainer set
        ' to True, or this assignment throws an ArgumentException.
        MdiParent = frmTaxProMainForm
        ' The old-regime rates of each assessment year, shipped beside the program; frmTDSEntryForPayrollOnly reads them here too.
        sprTaxRate_Sheet1.LoadTextFile(IO.Path.Combine(IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), "TaxRates.txt"), True, Model.IncludeHeaders.None, ControlChars.Lf, ",", "")

    End Sub

#Region "Event handlers of the form, filters, TDS adjustment panel and grids"
    ''' <summary>Lists (ALL first) for the filters; selecting the year loads the TDS sheet.</summary>
    Private Sub frmTDSComputation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag stays True while the filter lists are filled, so the Department and WorkingAT
        ' handlers exit when FillFilterList sets their index to 0. It is cleared before the
        ' financial year is selected, so that selection is not suppressed. The Finally block
        ' clears it again if anything throws first.
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadinProgress = True
            ' Trim removes spaces only at the two ends. An empty middle name still leaves two
            ' spaces inside, so "A", "" and "B" give "A  B".
            lblDeductorName.Text = Trim(frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text)
            ' This read-only test, read-only and not admin, is the same one that stops the
            ' adjustment OK button and the auto-calculate button from writing.
            If blnReadOnly = True And blnAdminLevel = False Then lblReadOnly.Visible = True
            FillFilterList(cboBranch, "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And BranchName Is Not Null And BranchName <> '' Order By BranchName")
            FillFilterList(cboClass, "Select Distinct ClassName From [Employee Class Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And ClassName Is Not Null And ClassName <> '' Order By ClassName")
            FillFilterList(cboDepartment, "Select Distinct Departmentname From [Employee Department Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And Departmentname Is Not Null And Departmentname <> '' Order By Departmentname")
            ' This query uses @DeductorId while the others use @DeductorAssesseeNo. FillFilterList
            ' adds both parameters to every query, so each query references one and carries the
            ' other unused.
            FillFilterList(cboWorkingAT, "Select Distinct WorkingAT From [EmployeeInfo] Where DeductorId=@DeductorId And WorkingAT Is Not Null And WorkingAT <> '' Order By WorkingAT")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            blnFormLoadinProgress = False
            ' The index is copied from the organisation form's year combo, so both combos must
            ' list FinancialYearRange in the same order. An index of -1 there leaves no year
            ' selected here.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
        Catch ex As Exception
            LogError(ex.Message, "frmTDSComputation_Load", True)
        Finally
            StrSql = Nothing
            blnFormLoadinProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FillFilterList(ByVal cboList As ComboBox, ByVal strQuery As String)
        ' Fill opens the shared connection itself when it is closed and closes it again
        ' afterwards. If the connection is already open, it leaves it open.
        Dim adList As New SqlDataAdapter(strQuery, cnTpForms)
        adList.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adList.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        Dim dtList As New DataTable
        adList.Fill(dtList)
        cboList.Items.Clear()
        ' "ALL" is always at index 0, so the real values from the query start at index 1. The
        ' query already drops nulls and empty strings, so no blank entry appears after ALL.
        cboList.Items.Add("ALL")
        For Each drList As DataRow In dtList.Rows
            cboList.Items.Add(drList(0).ToString)
        Next
        ' Setting the index raises SelectedIndexChanged on the combo. During form load this is
        ' held back by blnFormLoadinProgress.
        cboList.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Keys pressed in child controls only reach this handler when the form's KeyPreview is on. F5
    ''' passes the KeyEventArgs on as plain EventArgs.
    ''' </summary>
    Private Sub frmTDSComputation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                btnSaveTDSDetails_Click(sender, e)
            Case Keys.Escape
                grpTDSDetails.Visible = False
                ' Cancelling the adjustment may still ask whether to save its changes before the
                ' panel closes.
                If grpTDSAdjustment.Visible Then btnTDSAdjustmentCancel_Click(sender, e)
        End Select
    End Sub

    Private Sub frmTDSComputation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A value other than -1 means an edited sheet row has not been saved. The prompt offers
        ' only Yes and No, so closing always goes ahead; answering No closes without saving.
        If intUpdatedRow <> -1 Then
            If MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                btnSaveTDSDetails_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>Saves the sheet rows from the first changed one on.</summary>
    Private Sub btnSaveTDSDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTDSDetails.Click
        ' With no pending edit nothing is written, so F5 and the closing prompt do nothing in that
        ' case.
        If intUpdatedRow = -1 Then Exit Sub
        SaveTDSDetails(sprEmployeeTDSSheet_Sheet1.NonEmptyRowCount)
    End Sub

    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        ' The handler exits during form load and when the selection is cleared (-1).
        If cboDepartment.SelectedIndex = -1 Or blnFormLoadinProgress = True Then Exit Sub
        If intUpdatedRow <> -1 Then
            ' Unsaved edits are offered for saving before LoadEmployeeAndTheirTDSDetails refills
            ' the sheet for the new filter.
            If MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then btnSaveTDSDetails_Click(sender, e)
        End If
        LoadEmployeeAndTheirTDSDetails()
    End Sub

    Private Sub cboWorkingAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWorkingAT.SelectedIndexChanged
        If cboWorkingAT.SelectedIndex = -1 Or blnFormLoadinProgress = True Then Exit Sub
        If intUpdatedRow <> -1 Then
            If MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then btnSaveTDSDetails_Click(sender, e)
        End If
        LoadEmployeeAndTheirTDSDetails()
    End Sub

    ''' <summary>With the box ticked the saved monthly TDS is split into tax, surcharge and cess.</summary>
    Private Sub chkBifurcateTDS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBifurcateTDS.CheckedChanged
        ' This field only changes here, so it stays False until the box's checked state changes.
        blnBifurcate = chkBifurcateTDS.Checked
    End Sub

    Private Sub OpenIncomeTaxCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenIncomeTaxCalculatorToolStripMenuItem.Click
        Try
            ' The command line is the year text, ENTERPRIZE, and then LIC_VERSION for the three
            ' licensed types or Demo otherwise. For example, a free licence with year 2019-2020
            ' gives "2019-2020 ENTERPRIZE LIC_VERSION". Shell returns at once and does not wait
            ' for the calculator to close.
            Shell(Application.StartupPath & "\TaxPro Calc.exe " & frmOrganisationIndex.cboFinancialYear.Text & " ENTERPRIZE " & IIf(LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_FREE, "LIC_VERSION", "Demo"), vbNormalFocus)
        Catch ex As Exception
            LogError(ex.Message, "OpenIncomeTaxCalculatorToolStripMenuItem_Click", True)
        End Try
    End Sub

    Private Sub mnuAddRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddRows.Click
        ' A row goes to the adjustment grid only while that grid has focus. In every other case
        ' the row is added to the main TDS sheet.
        If Me.ActiveControl Is sprTDSAdjustment Then
            sprTDSAdjustment_Sheet1.RowCount = sprTDSAdjustment_Sheet1.RowCount + 1
        Else
            sprEmployeeTDSSheet_Sheet1.RowCount = sprEmployeeTDSSheet_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>Adds up the adjustment columns (tax, surcharge, cess, monthly TDS) into the totals.</summary>
    Private Sub TotalTDSAdjustment()
        ' The totals are reset to 0 and rebuilt from every row on each call, so they never drift
        ' from the grid. Val turns blank or non-numeric text into 0.
        txtTotalTDS.Text = 0
        txtTotalSc.Text = 0
        txtTotalEC.Text = 0
        txtTotalMonthlyTDS.Text = 0
        For intAdjRow As Integer = 0 To sprTDSAdjustment_Sheet1.NonEmptyRowCount - 1
            txtTotalTDS.Text = Val(txtTotalTDS.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 1).Text)
            txtTotalSc.Text = Val(txtTotalSc.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 2).Text)
            txtTotalEC.Text = Val(txtTotalEC.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 3).Text)
            txtTotalMonthlyTDS.Text = Val(txtTotalMonthlyTDS.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 4).Text)
        Next
    End Sub

    ''' <summary>
    ''' An edited month gets its TDS as tax + surcharge + cess and is marked Customize (type 4).
    ''' </summary>
    Private Sub sprTDSAdjustment_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprTDSAdjustment.EditChange
        If e.Column >= 1 And e.Column <= 3 Then
            ' Column 4 is the rounded sum of columns 1 to 3. Math.Round rounds halves to even, so
            ' 1000.4 + 0 + 40.6 gives 1041, while a sum of 1040.5 gives 1040.
            sprTDSAdjustment_Sheet1.Cells(e.Row, 4).Text = Math.Round(Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 1).Text) + Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 2).Text) + Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 3).Text))
        End If
        ' An edit to any column, including column 4 itself, marks the month as Customize. Typing
        ' straight into column 4 leaves columns 1 to 3 as they were, so the total can then differ
        ' from their sum.
        sprTDSAdjustment_Sheet1.Cells(e.Row, 6).Text = 4
        sprTDSAdjustment_Sheet1.Cells(e.Row, 7).Text = "Customize"
        ' This flag is what makes OK write to the database and what makes Cancel ask whether to
        ' save.
        blnTDSAdjustmentChanged = True
        TotalTDSAdjustment()
    End Sub

    Private Sub sprTDSAdjustment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprTDSAdjustment.KeyDown
        Dim intAdjRow As Integer = sprTDSAdjustment_Sheet1.ActiveRowIndex
        Dim intAdjCol As Integer = sprTDSAdjustment_Sheet1.ActiveColumnIndex
        ' Only the amount columns 1 to 4 of an active row react to these keys. Locked rows, the
        ' months already paid, are skipped.
        If intAdjRow = -1 Or intAdjCol < 1 Or intAdjCol > 4 Then Exit Sub
        If sprTDSAdjustment_Sheet1.Rows(intAdjRow).Locked Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            sprTDSAdjustment_Sheet1.Cells(intAdjRow, intAdjCol).Text = 0
            ' The edit handler is called directly with a built event argument. This way Delete
            ' recomputes the total, sets the Customize mark and refreshes the totals just as
            ' typing would.
            sprTDSAdjustment_EditChange(sender, New FarPoint.Win.Spread.EditorNotifyEventArgs(intAdjRow, intAdjCol))
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves right and wraps around: 1 to 2 to 3 to 4, then back to 1 on the same
            ' row.
            sprTDSAdjustment_Sheet1.SetActiveCell(intAdjRow, IIf(intAdjCol = 4, 1, intAdjCol + 1))
        End If
    End Sub

    ''' <summary>
    ''' Saves the months changed in the adjustment panel to [Employee TDS Adjustment Details] of
    ''' the employee of the active sheet row; months already paid (locked) stay as they are.
    ''' </summary>
    Private Sub btnTDSAdjustmentOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTDSAdjustmentOK.Click
        ' A read-only user who is not admin gets no write, and the panel also stays open.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim intEmpRow As Integer = sprEmployeeTDSSheet_Sheet1.ActiveRowIndex
        ' With no change, or no active employee row, nothing is written and the panel is simply
        ' hidden.
        If blnTDSAdjustmentChanged And intEmpRow <> -1 Then
            Try
                StrSql = "Update [Employee TDS Adjustment Details] Set Tax=@Tax,Surcharge=@Surcharge,EC=@EC,TotalTDS=@TotalTDS,TDSTYPEFlag=@TDSTYPEFlag" & _
                         " Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And FY=@FY And MonthID=@MonthID"
                For intAdjRow As Integer = 0 To sprTDSAdjustment_Sheet1.NonEmptyRowCount - 1
                    ' Column 5 holds the month ID. The blank check is needed because Val("") is 0,
                    ' which would pass the >= 0 test and update a month 0.
                    If sprTDSAdjustment_Sheet1.Rows(intAdjRow).Locked = False And Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 5).Text) >= 0 And Trim(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 5).Text) <> "" Then
                        ' ExecuteNonQuery needs cnTpForms to be open already; unlike Fill, it does
                        ' not open the connection itself.
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@Tax", Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 1).Text))
                        sqlCmdTPForms.Parameters.AddWithValue("@Surcharge", Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 2).Text))
                        sqlCmdTPForms.Parameters.AddWithValue("@EC", Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 3).Text))
                        sqlCmdTPForms.Parameters.AddWithValue("@TotalTDS", Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 4).Text))
                        sqlCmdTPForms.Parameters.AddWithValue("@TDSTYPEFlag", Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 6).Text))
                        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(intEmpRow, 8).Text.ToString())
                        ' FY is the first four characters of the year text, so "2019-2020" is
                        ' stored as "2019".
                        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                        sqlCmdTPForms.Parameters.AddWithValue("@MonthID", Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 5).Text))
                        ' This is an update only, so a month that has no row in the table yet is
                        ' left unchanged. Each statement runs on its own, so rows written before a
                        ' failure stay written.
                        sqlCmdTPForms.ExecuteNonQuery()
                    End If
                Next
            Catch ex As Exception
                LogError(ex.Message, "btnTDSAdjustmentOK_Click", True)
                ' Leaving here skips clearing the flag and hiding the panel, so the user can
                ' retry. The Finally block still runs.
                Exit Sub
            Finally
                StrSql = Nothing
                sqlCmdTPForms = Nothing
            End Try
        End If
        blnTDSAdjustmentChanged = False
        grpTDSAdjustment.Visible = False
    End Sub

    Private Sub btnTDSAdjustmentCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTDSAdjustmentCancel.Click
        If blnTDSAdjustmentChanged Then
            If MsgBox("Do you want to save the changes made in the TDS adjustment?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' Yes saves through OK and returns, so OK alone decides whether the panel closes.
                ' For a read-only user who is not admin it stays open.
                btnTDSAdjustmentOK_Click(sender, e)
                Exit Sub
            End If
        End If
        ' Discarding only clears the flag and hides the panel; the typed figures stay in the grid
        ' cells.
        blnTDSAdjustmentChanged = False
        grpTDSAdjustment.Visible = False
    End Sub

    Private Sub sprEmployeeTDSSheet_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprEmployeeTDSSheet.TextTipFetch
        ' Tips are given only for real column indexes; header and outside positions (negative or
        ' too large) get none.
        If e.Column < 0 Or e.Column >= sprEmployeeTDSSheet_Sheet1.ColumnCount Then Exit Sub
        e.ShowTip = True
        Select Case e.Column
            Case 2 : e.TipText = "Tick to compute TDS on estimated basis from the pay scale."
            Case 5 : e.TipText = "Tick to compute actual TDS on year to date basis."
            Case 6 : e.TipText = "Tick to compute actual TDS on gross salary."
            Case 9 : e.TipText = "Click to view the TDS bifurcation."
            Case 11 : e.TipText = "Click to adjust the monthly TDS."
            Case Else : e.TipText = sprEmployeeTDSSheet_Sheet1.Columns(e.Column).Label
        End Select
    End Sub

    Private Sub sprTDSAdjustment_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprTDSAdjustment.TextTipFetch
        If e.Column < 0 Or e.Column >= sprTDSAdjustment_Sheet1.ColumnCount Then Exit Sub
        e.ShowTip = True
        If e.Column >= 1 And e.Column <= 3 Then
            e.TipText = "Months whose salary is already paid (green) can not be changed."
        Else
            e.TipText = sprTDSAdjustment_Sheet1.Columns(e.Column).Label
        End If
    End Sub

    Private Sub sprTDSBifurcations_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprTDSBifurcations.TextTipFetch
        If e.Column < 0 Or e.Column >= sprTDSBifurcations_Sheet1.ColumnCount Then Exit Sub
        e.ShowTip = True
        e.TipText = sprTDSBifurcations_Sheet1.Columns(e.Column).Label
    End Sub

    Private Sub btnAutocalculateTDSForAllEmployees_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutocalculateTDSForAllEmployees.MouseHover
        ' The hover and leave effects reuse the button helpers of frmAttaindenceRegForm and apply
        ' only while the colour theme is on. The other buttons below follow the same pattern.
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnAutocalculateTDSForAllEmployees)
        End If
    End Sub

    Private Sub btnAutocalculateTDSForAllEmployees_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutocalculateTDSForAllEmployees.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnAutocalculateTDSForAllEmployees)
        End If
    End Sub

    Private Sub btnTDSAdjustmentCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTDSAdjustmentCancel.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnTDSAdjustmentCancel)
        End If
    End Sub

    Private Sub btnTDSAdjustmentCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTDSAdjustmentCancel.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnTDSAdjustmentCancel)
        End If
    End Sub

    Private Sub btnTDSAdjustmentOK_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTDSAdjustmentOK.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnTDSAdjustmentOK)
        End If
    End Sub

    Private Sub btnTDSAdjustmentOK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTDSAdjustmentOK.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnTDSAdjustmentOK)
        End If
    End Sub


    ''' <summary>
    ''' Ticked, the amounts typed in the adjustment panel's tax column are taken as including the
    ''' education cess: each open month is split into tax and cess (4% from 2018-2019, 3% before)
    ''' and its TDS recomputed, as the payroll TDS entry does. Unticking changes nothing back.
    ''' </summary>
    Private Sub chkTDSContainingEC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTDSContainingEC.CheckedChanged
        If chkTDSContainingEC.Checked = False Then Exit Sub
        ' The year texts are compared as strings. This works because every year has the same
        ' yyyy-yyyy form, so "2019-2020" >= "2018-2019" is True and gives 4.
        Dim dblCessPercent As Double = IIf(cboFinancialYear.Text >= "2018-2019", 4, 3)
        For intAdjRow As Integer = 0 To sprTDSAdjustment_Sheet1.NonEmptyRowCount - 1
            ' The flag is set inside the loop, so an empty grid leaves it as it was.
            blnTDSAdjustmentChanged = True
            ' Months already paid are locked and keep their figures.
            If sprTDSAdjustment_Sheet1.Rows(intAdjRow).Locked = False Then
                Dim dblTotalTDS As Double = Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 1).Text)
                ' The typed amount is divided back out of tax plus cess. At 4%, 1040 gives 1040 ×
                ' 100 / 104 = 1000; at 3%, 1030 gives 1000.
                sprTDSAdjustment_Sheet1.Cells(intAdjRow, 1).Text = Math.Round(dblTotalTDS * 100 / (100 + dblCessPercent), 0)
                ' The cess is taken on tax plus surcharge. For example, 1000 typed at 4% gives tax
                ' 962 (from 961.54) and cess 38 (from 38.48), so the total comes back to 1000.
                sprTDSAdjustment_Sheet1.Cells(intAdjRow, 3).Text = Math.Round((Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 1).Text) + Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 2).Text)) * dblCessPercent / 100, 0)
                sprTDSAdjustment_Sheet1.Cells(intAdjRow, 4).Text = Math.Round(Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 1).Text) + Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 2).Text) + Val(sprTDSAdjustment_Sheet1.Cells(intAdjRow, 3).Text), 0)
            End If
        Next
        TotalTDSAdjustment()
    End Sub
#End Region

#Region "Actual TDS: linking the salary details for the income tax computation"
    ''' <summary>
    ''' Links the salary, exemption and deduction details of the employees on actual basis (or of
    ''' the active row when one employee is asked for) into the income tax computation tables of the
    ''' assessment year: year-to-date basis (column 5) through LinkInfoForTDSComputation, gross
    ''' salary basis (column 6) through LinkInfoForTDSComputationOnGrossSalary.
    ''' </summary>
    Private Sub btnAutocalculateTDSForAllEmployees_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutocalculateTDSForAllEmployees.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        If cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        ' When blnSingleEmployeeCalculation is set, only the active row is processed. With no
        ' active row (-1), the range becomes 0 to -1, so the loop does not run.
        Dim intFirstRow As Integer = 0
        Dim intLastRow As Integer = sprEmployeeTDSSheet_Sheet1.NonEmptyRowCount - 1
        Dim intLinked, intFailed As Integer
        If blnSingleEmployeeCalculation Then
            intFirstRow = sprEmployeeTDSSheet_Sheet1.ActiveRowIndex
            intLastRow = intFirstRow
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            For intTDSRow As Integer = Math.Max(intFirstRow, 0) To intLastRow
                ' Column 8 is the employee ID. Blank or non-numeric text gives 0, and that row is
                ' skipped without being counted.
                Dim lnEmployeeID As Long = Val(sprEmployeeTDSSheet_Sheet1.Cells(intTDSRow, 8).Text)
                If lnEmployeeID > 0 Then
                    Dim lnEmployeeAssesseeNo As Long = Val(sprEmployeeTDSSheet_Sheet1.Cells(intTDSRow, 26).Text)
                    ' Column 29 gives the handicapped flag from its value. Its Tag is passed to
                    ' the gross-salary link, where & "" turns Nothing into an empty string.
                    Dim blnHandicapped As Boolean = (sprEmployeeTDSSheet_Sheet1.Cells(intTDSRow, 29).Value = True)
                    ' Ticking column 1 passes slab 1; otherwise 0 is passed.
                    Dim intNewSlab As Integer = IIf(sprEmployeeTDSSheet_Sheet1.Cells(intTDSRow, 1).Value = True, 1, 0)
                    ' The flag is cleared before each employee. A link routine that leaves it
                    ' False is therefore counted as failed.
                    blnTDSComputaedproperly = False
                    ' The year-to-date basis in column 5 wins when columns 5 and 6 are both
                    ' ticked. A row with neither ticked is skipped and counts as neither linked
                    ' nor failed.
                    If sprEmployeeTDSSheet_Sheet1.Cells(intTDSRow, 5).Value = True Then
                        LinkInfoForTDSComputation(lnEmployeeID, lnEmployeeAssesseeNo, cboFinancialYear.Text, strAssessementYear, blnHandicapped, intNewSlab)
                    ElseIf sprEmployeeTDSSheet_Sheet1.Cells(intTDSRow, 6).Value = True Then
                        LinkInfoForTDSComputationOnGrossSalary(lnEmployeeID, lnEmployeeAssesseeNo, cboFinancialYear.Text, strAssessementYear, blnHandicapped, CStr(sprEmployeeTDSSheet_Sheet1.Cells(intTDSRow, 29).Tag & ""), intNewSlab)
                    Else
                        Continue For
                    End If
                    If blnTDSComputaedproperly Then intLinked = intLinked + 1 Else intFailed = intFailed + 1
                End If
            Next
            ' The failure line appears only when some link failed. For example, 3 linked and 1
            ' failed shows both counts on two lines.
            MsgBox("Salary details linked for income tax computation of " & intLinked.ToString & " employee(s)." & _
                   IIf(intFailed > 0, vbCrLf & intFailed.ToString & " employee(s) could not be linked.", ""), MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnAutocalculateTDSForAllEmployees_Click", True)
        Finally
            ' Because this runs in Finally, the single-employee mode is cleared even after an
            ' error. The next click therefore processes every row again.
            blnSingleEmployeeCalculation = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
End Class
