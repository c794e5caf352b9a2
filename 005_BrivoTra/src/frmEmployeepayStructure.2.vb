Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Collections
Imports System.IO.Directory

Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

    Dim sqlAdEmployeeList As New SqlDataAdapter
    Dim sqlDSEmployeeLIst As New DataSet

    Dim lstIncrement As New ListBox

    Dim ad As New SqlDataAdapter
    ''' <summary>
    ''' Each name gets its own DataSet, because a multi-name Dim with As New creates a separate
    ''' instance for every variable.
    ''' </summary>
    Dim PayScale, PayFormula, PaySlab As New DataSet
    Dim dt, dt1 As New DataTable

    Dim Allowances, Deductions As New ArrayList
    Dim InrementToGiveManually As New DataTable
    Dim IncrementFlag As New DataColumn


    Dim dsEmployeeList As New DataSet    'Retreives data from Employee Name Information
    Dim dsPayScaleTillDate As New DataSet

    Dim PFAllowances, ESICAllowances As New ArrayList
    Dim dtPFESICDetails As New DataTable

    ''' <summary>
    ''' MdiParent is set in the constructor so the screen opens inside the main application window,
    ''' whichever code creates it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm


    End Sub

#Region "Event handlers of the form, filters, pay scale panel and grid"
    ''' <summary>
    ''' Fills the filter lists (index 0 of each is ALL), the pay scale names and the year, whose
    ''' selection loads the structure of the year and its months.
    ''' </summary>
    Private Sub frmEmployeepayStructure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtList As DataTable
        Try
            ' The cursor shows that the lists are loading. The Finally block restores it whether
            ' or not a query fails.
            Me.Cursor = Cursors.WaitCursor
            ' While this flag is set, the filter handlers below skip LoadPayStructureNew. Binding
            ' a DataSource or setting SelectedIndex raises SelectedIndexChanged, so without the
            ' flag each list filled here would reload the grid.
            blnFormLoading = True
            ' Trim only removes spaces at the ends of the name. An empty middle name still leaves
            ' two spaces between the first and last names.
            lblDeductorName.Text = Trim(frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text)
            ' This read-only test (read-only and not admin) is the same one that blocks saving and
            ' editing in the handlers below.
            If blnReadOnly = True And blnAdminLevel = False Then lblDeductorName.Text = lblDeductorName.Text & " (Read Only)"

            ' FillList supplies @DeductorId and @DeductorAssesseeNo, so every list is limited to
            ' the current organisation.
            StrSql = "Select Distinct WorkingAT From [EmployeeInfo] Where DeductorId=@DeductorId And WorkingAT Is Not Null And WorkingAT <> '' Order By WorkingAT"
            ' Each FillList call returns a new table, so reusing dtList still gives every combo
            ' its own DataSource.
            dtList = FillList(StrSql)
            cboWorkingAt.DataSource = dtList
            cboWorkingAt.DisplayMember = dtList.Columns(0).ColumnName

            StrSql = "Select Distinct Departmentname From [Employee Department Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And Departmentname Is Not Null And Departmentname <> '' Order By Departmentname"
            dtList = FillList(StrSql)
            cboDepartment.DataSource = dtList
            cboDepartment.DisplayMember = dtList.Columns(0).ColumnName

            ' IsNull keeps a missing middle or last name from making the whole concatenated name
            ' NULL. Column 0 (EmpName) is displayed, and EmployeeID is the second column.
            StrSql = "Select (FirstName+' '+IsNull(MiddleName,'')+' '+IsNull(LastName,'')) As EmpName,EmployeeID From [EmployeeInfo] Where DeductorId=@DeductorId Order By FirstName,MiddleName,LastName"
            dtList = FillList(StrSql)
            cboEmpList.DataSource = dtList
            cboEmpList.DisplayMember = dtList.Columns(0).ColumnName

            StrSql = "Select Distinct PayScaleName From [Pay Scales List] Where DeductorAssesseeNo=@DeductorAssesseeNo And PayScaleName Is Not Null Order By PayScaleName"
            dtList = FillList(StrSql)
            cboPayScalSort.DataSource = dtList
            cboPayScalSort.DisplayMember = dtList.Columns(0).ColumnName
            cboPayScaleRange.Items.Clear()
            ' The loop starts at 1 to skip the ALL row that FillList puts at index 0. With three
            ' scale names the table has four rows, and rows 1 to 3 are added, so the range list
            ' never offers ALL.
            For intRow As Integer = 1 To dtList.Rows.Count - 1
                cboPayScaleRange.Items.Add(dtList.Rows(intRow)(0).ToString)
            Next

            ' The pay formulae tell which pay rows are worked out by formula; the increment update
            ' loads them only when an increment is due, and the pay structure reads them for every row.
            If PayFormula.Tables.Count = 0 Then
                ' The formulae are ordered by date, then branch, then allowance. The Tables.Count
                ' test above loads them only once for each instance of the form.
                Dim adFormula As New SqlDataAdapter("Select * From [Allowance Formulae List] Where DeductorAssesseeNo=@DeductorAssesseeNo And Allowance Is Not Null And Allowance <> '' Order BY FormulaDate,Branch,Allowance", cnTpForms)
                adFormula.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                adFormula.Fill(PayFormula, "FormulaList")
            End If
            ' cboStatus is set while the loading flag is still up, so this choice does not trigger
            ' a reload.
            cboStatus.SelectedIndex = 0
            cboFinancialYear.Items.Clear()
            ' The years come from the organisation screen's own range. That lets its SelectedIndex
            ' be copied across as the same year.
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            ' The flag is cleared before the year is selected, so the year's change handler runs
            ' as it would for a user's choice.
            blnFormLoading = False
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "frmEmployeepayStructure_Load", True)
        Finally
            ' The Finally block clears the shared query text and the loading flag even after an
            ' error. Otherwise later filter changes would never reload the grid.
            StrSql = Nothing
            blnFormLoading = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs the list query (its @DeductorId and @DeductorAssesseeNo are the organisation's) and puts
    ''' an ALL row first.
    ''' </summary>
    Private Function FillList(ByVal strQuery As String) As DataTable
        Dim dtList As New DataTable
        ' Both organisation parameters are always added, so a list query may use either or both of
        ' them.
        Dim adList As New SqlDataAdapter(strQuery, cnTpForms)
        adList.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adList.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adList.Fill(dtList)
        ' Only column 0 of the ALL row is set; other columns, such as EmployeeID in the employee
        ' list, stay DBNull. On an empty result, the table holds just this row.
        Dim drAll As DataRow = dtList.NewRow
        drAll(0) = "ALL"
        dtList.Rows.InsertAt(drAll, 0)
        Return dtList
    End Function

    Private Sub frmEmployeepayStructure_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 goes through cmdSave_Click, so it keeps the read-only and year/month checks. Escape
        ' hides all four floating panels at once.
        Select Case e.KeyCode
            Case Keys.F5
                cmdSave_Click(sender, e)
            Case Keys.Escape
                grpPayScale.Visible = False
                grpLogHistory.Visible = False
                grpIncrementLetter.Visible = False
                grpAddEmployees.Visible = False
        End Select
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Read-only users without admin rights cannot write, and nothing is saved until both a
        ' year and a month are chosen.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        If cboFinancialYear.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
        InsertPaymentRows()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The prompt appears only when some row was marked modified. Answering No closes the form
        ' and drops the grid changes.
        If blnPayStructureChanged = True Then
            If MsgBox("Do you want to save the changes made in Pay Structure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then cmdSave_Click(sender, e)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every filter combo reloads the grid when its choice changes, except while the form is still
    ''' filling the lists.
    ''' </summary>
    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        If blnFormLoading = False Then LoadPayStructureNew()
    End Sub

    Private Sub cboWorkingAt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWorkingAt.SelectedIndexChanged
        If blnFormLoading = False Then LoadPayStructureNew()
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        If blnFormLoading = False Then LoadPayStructureNew()
    End Sub

    Private Sub cboPayScalSort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayScalSort.SelectedIndexChanged
        If blnFormLoading = False Then LoadPayStructureNew()
    End Sub

    Private Sub cboEmpList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmpList.SelectedIndexChanged
        If blnFormLoading = False Then LoadPayStructureNew()
    End Sub

    Private Sub cboEmpList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboEmpList.KeyUp
        AutoCompleteCombo_KeyUp(cboEmpList, e)
    End Sub

    Private Sub cboEmpList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmpList.Leave
        AutoCompleteCombo_Leave(cboEmpList)
    End Sub

    Private Sub cboFontFamily_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFontFamily.Leave
        AutoCompleteCombo_Leave(cboFontFamily)
    End Sub

    ''' <summary>The letter font size is a number from 6 to 72; anything else goes back to 8.</summary>
    Private Sub txtFontSize_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFontSize.Leave
        If Not IsNumeric(txtFontSize.Text) OrElse Val(txtFontSize.Text) < 6 OrElse Val(txtFontSize.Text) > 72 Then txtFontSize.Text = "8"
    End Sub

    ''' <summary>Enter in the employee code box lists the structure of that code.</summary>
    Private Sub txtEmpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpCode.KeyPress
        ' Keys.Enter has the value 13, the carriage return that pressing Enter puts in KeyChar.
        If Asc(e.KeyChar) = Keys.Enter Then LoadPayStructureNew()
    End Sub

    ''' <summary>Marks a grid row as modified, as an edit does, so that the save writes it.</summary>
    Private Sub MarkPayStructureRowModified(ByVal intRow As Integer)
        If intRow < 0 Then Exit Sub
        ' A row is treated as an employee's when column 1 has text or column 0 holds a positive
        ' id. Blank rows are left unstamped.
        If sprPaymentStructure_Sheet1.Cells(intRow, 1).Text <> "" Or Val(sprPaymentStructure_Sheet1.Cells(intRow, 0).Text) > 0 Then
            ' The three columns starting at intSalaryModifiedByColumn hold the user, the time and
            ' the status text, and the Tag "1" flags the row. The time uses day/month/year with a
            ' 24-hour clock.
            sprPaymentStructure_Sheet1.Cells(intRow, intSalaryModifiedByColumn).Text = strLoginUserName
            sprPaymentStructure_Sheet1.Cells(intRow, intSalaryModifiedByColumn).Tag = "1"
            sprPaymentStructure_Sheet1.Cells(intRow, intSalaryModifiedByColumn + 1).Text = System.DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss")
            sprPaymentStructure_Sheet1.Cells(intRow, intSalaryModifiedByColumn + 2).Text = "Modified / Changed"
            ' This form-wide flag is what makes cmdClose_Click offer to save.
            blnPayStructureChanged = True
        End If
    End Sub

    Private Sub sprPaymentStructure_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprPaymentStructure.Change
        ' The stamp columns themselves are not edits of the structure.
        If e.Column >= intSalaryModifiedByColumn And e.Column <= intSalaryModifiedByColumn + 2 Then Exit Sub
        MarkPayStructureRowModified(e.Row)
    End Sub

    ''' <summary>
    ''' Button and combo cells change value without a typed edit, so these two handlers mark the row
    ''' the same way.
    ''' </summary>
    Private Sub sprPaymentStructure_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprPaymentStructure.ButtonClicked
        MarkPayStructureRowModified(e.Row)
    End Sub

    Private Sub sprPaymentStructure_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprPaymentStructure.ComboCloseUp
        MarkPayStructureRowModified(e.Row)
    End Sub

    ''' <summary>A click shows the employee's pay scale range (kept in the row header) in the status tip.</summary>
    Private Sub sprPaymentStructure_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprPaymentStructure.CellClick
        ' Clicks on headers give a row outside the sheet, which is ignored.
        If e.Row < 0 Or e.Row >= sprPaymentStructure_Sheet1.RowCount Then Exit Sub
        ' intRow and intCol record the last clicked cell so that other code of the form can use
        ' it.
        intRow = e.Row
        intCol = e.Column
        ' Appending "" turns a row header with no Tag into an empty text instead of Nothing.
        cboPayScaleRange.Text = CStr(sprPaymentStructure_Sheet1.RowHeader.Cells(e.Row, 1).Tag & "")
    End Sub

    Private Sub sprPaymentStructure_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprPaymentStructure.TextTipFetch
        ' Header areas give a column outside the sheet and get no tip. Other columns fall back to
        ' their column label.
        If e.Column < 0 Or e.Column >= sprPaymentStructure_Sheet1.ColumnCount Then Exit Sub
        e.ShowTip = True
        Select Case e.Column
            Case intSalaryIncrementColumn : e.TipText = "Increment period or month of the next increment."
            Case intSalaryModifiedByColumn : e.TipText = "User who last changed the pay structure of the employee."
            Case Else : e.TipText = sprPaymentStructure_Sheet1.Columns(e.Column).Label
        End Select
    End Sub

    ''' <summary>Opens the pay scale panel to apply a range to every listed employee.</summary>
    Private Sub AppyPayScaleToAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppyPayScaleToAllToolStripMenuItem.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' The range list was filled in the Load handler from the pay scale names, so an empty list
        ' means no scale is defined.
        If cboPayScaleRange.Items.Count <= 0 Then
            MsgBox("Pay Scale Ranges are not defined.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The flag makes btnScaleOK_Click cover every filled row instead of only the active one.
        blnApplyPayscaleRangetoAll = True
        ' Clearing the choice makes the user pick a range, because btnScaleOK_Click refuses an
        ' empty text.
        cboPayScaleRange.SelectedIndex = -1
        grpPayScale.Visible = True
        grpPayScale.BringToFront()
    End Sub

    ''' <summary>
    ''' Gives the chosen pay scale range to the active employee (or to all listed employees): the
    ''' row header keeps it, coloured as the scale, and the row is saved with it.
    ''' </summary>
    Private Sub btnScaleOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScaleOK.Click
        If cboPayScaleRange.Text = "" Then
            MsgBox("Please select the Pay Scale Range.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' ActiveRowIndex is -1 when no row is active; the check after the If block then leaves
        ' without changes.
        Dim intFirst As Integer = sprPaymentStructure_Sheet1.ActiveRowIndex
        Dim intLast As Integer = intFirst
        If blnApplyPayscaleRangetoAll Then
            intFirst = 0
            ' With ten filled rows this covers rows 0 to 9. With none, intLast is -1 and the loop
            ' does not run.
            intLast = sprPaymentStructure_Sheet1.NonEmptyRowCount - 1
        End If
        If intFirst < 0 Then Exit Sub
        For intScaleRow As Integer = intFirst To intLast
            ' Only rows with a positive employee id in column 0 take the range.
            If Val(sprPaymentStructure_Sheet1.Cells(intScaleRow, 0).Text) > 0 Then
                sprPaymentStructure_Sheet1.RowHeader.Cells(intScaleRow, 1).Tag = cboPayScaleRange.Text
                ' The text before the first colon is taken as the scale name: "A:B" gives "A", and
                ' a text without a colon is used whole.
                Dim strScale As String = Split(cboPayScaleRange.Text, ":")(0)
                ' Single quotes are doubled so that a name with an apostrophe stays a valid
                ' DataTable.Select literal.
                If PayScale.Tables.Count > 0 AndAlso PayScale.Tables(0).Select("PayScaleName='" & Replace(strScale, "'", "''") & "'").Length > 0 Then
                    Dim objColor As Object = PayScale.Tables(0).Select("PayScaleName='" & Replace(strScale, "'", "''") & "'")(0)("ScaleColor")
                    ' ScaleColor holds the colour as a number read as an ARGB value. A DBNull or
                    ' blank colour leaves the header as it was.
                    If Not IsDBNull(objColor) AndAlso Trim(objColor.ToString) <> "" Then sprPaymentStructure_Sheet1.RowHeader.Cells(intScaleRow, 1).BackColor = Color.FromArgb(Convert.ToInt64(objColor))
                End If
                MarkPayStructureRowModified(intScaleRow)
            End If
        Next
        grpPayScale.Visible = False
    End Sub

    Private Sub btnScaleClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScaleClose.Click
        grpPayScale.Visible = False
    End Sub

    Private Sub btnCloseHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseHistory.Click
        grpLogHistory.Visible = False
    End Sub

    Private Sub btnCloseLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseLetter.Click
        grpIncrementLetter.Visible = False
    End Sub

    ''' <summary>Lists the organisation's employees not yet in the grid, to add them to the structure.</summary>
    Private Sub mnuAddEmployees_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddEmployees.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Try
            Dim lstListed As New List(Of String)
            ' The ids in column 0 of the filled rows are collected so that employees already in
            ' the grid are left out of the list.
            For intListed As Integer = 0 To sprPaymentStructure_Sheet1.NonEmptyRowCount - 1
                lstListed.Add(Trim(sprPaymentStructure_Sheet1.Cells(intListed, 0).Text))
            Next
            StrSql = "Select EmployeeID,EmpID,(FirstName+' '+IsNull(MiddleName,'')+' '+IsNull(LastName,'')) As EmpName,Branch From [EmployeeInfo] Where DeductorId=@DeductorId Order By FirstName,MiddleName,LastName"
            Dim adEmployee As New SqlDataAdapter(StrSql, cnTpForms)
            adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            Dim dtEmployee As New DataTable
            adEmployee.Fill(dtEmployee)
            ' Setting RowCount to 0 first clears the previous list. The sheet is then sized for
            ' every employee, the largest possible number.
            sprAmployeeMasterList_Sheet1.RowCount = 0
            sprAmployeeMasterList_Sheet1.RowCount = dtEmployee.Rows.Count
            Dim intListRow As Integer = 0
            For Each drEmployee As DataRow In dtEmployee.Rows
                ' Matching is by text, so the grid's trimmed column 0 must hold EmployeeID in the
                ' same form. With 50 employees and 40 already listed, 10 rows are filled.
                If Not lstListed.Contains(drEmployee("EmployeeID").ToString) Then
                    sprAmployeeMasterList_Sheet1.Cells(intListRow, 0).Text = drEmployee("EmployeeID").ToString
                    sprAmployeeMasterList_Sheet1.Cells(intListRow, 1).Text = drEmployee("EmpID").ToString
                    sprAmployeeMasterList_Sheet1.Cells(intListRow, 2).Text = drEmployee("EmpName").ToString
                    sprAmployeeMasterList_Sheet1.Cells(intListRow, 3).Text = drEmployee("Branch").ToString
                    intListRow = intListRow + 1
                End If
            Next
            ' The sheet is cut down to the rows actually filled, so no blank rows remain after the
            ' skipped employees.
            sprAmployeeMasterList_Sheet1.RowCount = intListRow
            grpAddEmployees.Visible = True
            grpAddEmployees.BringToFront()
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "mnuAddEmployees_Click", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    Private Sub cnxtMnuSpread_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cnxtMnuSpread.Opening
        ' Adding employees also needs a month other than the first entry of the month list. The
        ' formula items check write rights in their own handlers.
        Dim blnWrite As Boolean = Not (blnReadOnly = True And blnAdminLevel = False)
        mnuAddEmployees.Enabled = blnWrite And cboMonth.SelectedIndex > 0
        AppyPayScaleToAllToolStripMenuItem.Enabled = blnWrite
        mnuImportFromExcel.Enabled = blnWrite
    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        ' The about box opens modally over the form.
        frmAbout.ShowDialog()
    End Sub
#End Region

#Region "Event handlers of the pay scale log and increment letter panels"
    ''' <summary>Shows the saved changes of the pay structure of the active employee in the year.</summary>
    Private Sub btnViewPayscaleLogHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewPayscaleLogHistory.Click
        Dim intLogRow As Integer = sprPaymentStructure_Sheet1.ActiveRowIndex
        ' The log needs an active row holding a positive employee id in column 0.
        If intLogRow = -1 OrElse Val(sprPaymentStructure_Sheet1.Cells(intLogRow, 0).Text) = 0 Then
            MsgBox("Please select the Employee.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            ' The log is filtered by organisation, the year text as shown in the combo, and the
            ' employee id from column 0.
            StrSql = "Select * From [PayscaleModifiedLog] Where DeductorId=@DeductorId And FY=@FY And EmpId=@EmployeeID"
            Dim adLog As New SqlDataAdapter(StrSql, cnTpForms)
            adLog.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            adLog.SelectCommand.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
            adLog.SelectCommand.Parameters.AddWithValue("@EmployeeID", Val(sprPaymentStructure_Sheet1.Cells(intLogRow, 0).Text))
            Dim dtLog As New DataTable
            adLog.Fill(dtLog)
            ' The whole log table is bound to the grid, so every column of PayscaleModifiedLog is
            ' shown.
            sprLog.DataSource = dtLog
            grpLogHistory.Visible = True
            grpLogHistory.BringToFront()
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "btnViewPayscaleLogHistory_Click", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    Private Sub OpenIncrementLetterSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenIncrementLetterSettingToolStripMenuItem.Click
        Try
            ' Any error while building the letter is logged here instead of escaping the menu
            ' click.
            ShowIncrementLetter()
        Catch ex As Exception
            LogError(ex.Message, "OpenIncrementLetterSettingToolStripMenuItem_Click", True)
        End Try
    End Sub

    Private Sub mnuHideRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHideRow.Click
        Dim intLetterRow As Integer = sprIncrementLetter_Sheet1.ActiveRowIndex
        ' Hidden rows stay in the sheet, and Show Hidden Rows below makes every row visible again.
        If intLetterRow <> -1 Then sprIncrementLetter_Sheet1.Rows(intLetterRow).Visible = False
    End Sub

    Private Sub mnuShowHiddenRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowHiddenRow.Click
        For intLetterRow As Integer = 0 To sprIncrementLetter_Sheet1.RowCount - 1
            sprIncrementLetter_Sheet1.Rows(intLetterRow).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' Puts a picture chosen by the user into the first cell of the increment letter as its logo,
    ''' as the payslip design does; cancelling leaves the letter as it is.
    ''' </summary>
    Private Sub mnuBrowseLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBrowseLogo.Click
        Try
            Dim ofdLogo As New OpenFileDialog
            ofdLogo.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            ofdLogo.Filter = "All Picture File (*.JPG)|*.JPG;*.JPEG;*.JPE;*.JFIF|All Files (*.*)|*.*"
            ' Cancelling the dialog leaves the letter unchanged.
            If ofdLogo.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            Dim imgCellType As New FarPoint.Win.Spread.CellType.ImageCellType()
            imgCellType.Style = FarPoint.Win.RenderStyle.Normal
            imgCellType.TransparencyColor = System.Drawing.Color.Empty
            imgCellType.TransparencyTolerance = 0
            ' Cell (0, 0) becomes an image cell so that it draws the picture instead of text.
            sprIncrementLetter_Sheet1.Cells(0, 0).CellType = imgCellType
            sprIncrementLetter_Sheet1.Cells(0, 0).Value = System.Drawing.Image.FromFile(ofdLogo.FileName)
        Catch ex As Exception
            LogError(ex.Message, "mnuBrowseLogo_Click", True)
        End Try
    End Sub

    ''' <summary>Prints the increment letter on screen, with a preview and the print dialog, without the grid.</summary>
    Private Sub btnPrintLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintLetter.Click
        ' An empty letter is not printed.
        If sprIncrementLetter_Sheet1.NonEmptyRowCount = 0 Then Exit Sub
        Try
            ' Headers and grid lines are turned off so that the printout looks like a letter. The
            ' preview and print dialog let the user check it and pick a printer.
            With sprIncrementLetter_Sheet1.PrintInfo
                .ShowRowHeaders = False
                .ShowColumnHeaders = False
                .ShowGrid = False
                .Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
                .Preview = True
                .ShowPrintDialog = True
            End With
            sprIncrementLetter.PrintSheet(sprIncrementLetter.ActiveSheetIndex)
        Catch ex As Exception
            LogError(ex.Message, "btnPrintLetter_Click", True)
        End Try
    End Sub
#End Region

#Region "Event handlers of the formula menu"
    ''' <summary>The selected allowance cells (columns 6 up to the salary column) of rows with an employee.</summary>
    Private Function SelectedAllowanceCells() As List(Of Point)
        Dim lstCells As New List(Of Point)
        For Each crSelected As FarPoint.Win.Spread.CellRange In sprPaymentStructure_Sheet1.GetSelections()
            Dim intFirstRow As Integer = Math.Max(crSelected.Row, 0)
            ' A selection of whole columns has Row -1 and covers rows 0 to NonEmptyRowCount - 1. A
            ' zero RowCount is treated as one row.
            Dim intLastRow As Integer = IIf(crSelected.Row < 0, sprPaymentStructure_Sheet1.NonEmptyRowCount, crSelected.Row + Math.Max(1, crSelected.RowCount)) - 1
            Dim intFirstCol As Integer = Math.Max(crSelected.Column, 6)
            ' Columns are clamped to 6 up to intSalaryColumn - 1, so the id, name and salary
            ' columns are never touched. With a selection starting at column 4, five columns wide,
            ' and intSalaryColumn 12, the columns are 6 to 8.
            Dim intLastCol As Integer = Math.Min(IIf(crSelected.Column < 0, intSalaryColumn, crSelected.Column + Math.Max(1, crSelected.ColumnCount)), intSalaryColumn) - 1
            For intSelRow As Integer = intFirstRow To intLastRow
                ' Rows without a positive employee id are skipped. Overlapping selections can
                ' return the same cell more than once.
                If Val(sprPaymentStructure_Sheet1.Cells(intSelRow, 0).Text) > 0 Then
                    For intSelCol As Integer = intFirstCol To intLastCol
                        ' In each Point, X is the column and Y is the row.
                        lstCells.Add(New Point(intSelCol, intSelRow))
                    Next
                End If
            Next
        Next
        Return lstCells
    End Function

    ''' <summary>
    ''' The selected allowances follow their formula again (a cell tagged 1 keeps the amount typed
    ''' in it), and their rows are worked out anew.
    ''' </summary>
    Private Sub ApplyFormulaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyFormulaToolStripMenuItem.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim lstRows As New List(Of Integer)
        For Each ptCell As Point In SelectedAllowanceCells()
            ' Clearing the Tag removes the manual-amount mark set by RemoveFormula, and black
            ' shows the cell follows its formula again.
            sprPaymentStructure_Sheet1.Cells(ptCell.Y, ptCell.X).Tag = Nothing
            sprPaymentStructure_Sheet1.Cells(ptCell.Y, ptCell.X).ForeColor = Color.Black
            ' Each row is listed once, so a row with several selected cells is worked out only
            ' once.
            If Not lstRows.Contains(ptCell.Y) Then lstRows.Add(ptCell.Y)
        Next
        For Each intFormulaRow As Integer In lstRows
            ' Each affected row is recalculated and then stamped as modified so that the save
            ' writes it.
            CaculateAllowance(intFormulaRow, 0, 0)
            MarkPayStructureRowModified(intFormulaRow)
        Next
    End Sub

    ''' <summary>The selected allowances keep the amounts in them instead of their formula (shown in red).</summary>
    Private Sub RemoveFormulaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFormulaToolStripMenuItem.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        For Each ptCell As Point In SelectedAllowanceCells()
            ' Tag 1 marks the amount as typed by hand. That is the mark ApplyFormula clears.
            sprPaymentStructure_Sheet1.Cells(ptCell.Y, ptCell.X).Tag = 1
            sprPaymentStructure_Sheet1.Cells(ptCell.Y, ptCell.X).ForeColor = Color.Red
            ' A row with several selected cells is stamped once for each cell, which only repeats
            ' the same user, time and status.
            MarkPayStructureRowModified(ptCell.Y)
        Next
    End Sub

    ''' <summary>Works out the allowances of every listed employee by the formulae defined.</summary>
    Private Sub mnuUpdatePayStructureAsperFormula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdatePayStructureAsperFormula.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' As with adding employees, the first entry of the month list does not allow this update.
        If cboMonth.SelectedIndex <= 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Only filled rows with a positive employee id are recalculated and stamped as modified.
        For intFormulaRow As Integer = 0 To sprPaymentStructure_Sheet1.NonEmptyRowCount - 1
            If Val(sprPaymentStructure_Sheet1.Cells(intFormulaRow, 0).Text) > 0 Then
                CaculateAllowance(intFormulaRow, 0, 0)
                MarkPayStructureRowModified(intFormulaRow)
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>The pay structure sheet, with its column headings, goes to Excel as the template to fill.</summary>
    Private Sub mnuPrepareExcelTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrepareExcelTemplate.Click
        ' The live grid is exported as it stands, with its headings and any rows already listed.
        ExportoExcel(sprPaymentStructure)
    End Sub
#End Region
End Class
