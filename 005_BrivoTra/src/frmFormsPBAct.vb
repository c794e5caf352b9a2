Imports System.Data.SqlClient

''' <summary>
''' The registers of the Payment of Bonus Act for a financial year, one tab each: Form A (allocable
''' surplus, [FormNoA_PBAct]), Form B (set-on and set-off, [FormNoB_PBAct], all accounting years of
''' the organisation), Form C (bonus paid to each employee, [FormNoC_PBAct]) and Form D (annual
''' return, [FormNoD_PBAct]). Rows are keyed by the organisation's AssesseeNo and, except Form B,
''' the FY. With no Form C saved, the employees' days and salary are taken from
''' [Monthly Salary Details]. The forms have no report of their own: the tab shown is printed from
''' its grid.
''' </summary>
Public Class frmFormsPBAct
    ' Form A rows: particulars and the column each is stored in.
    ReadOnly strFormAItems()() As String = {
        New String() {"Accounting year ending on", "YearEnding"},
        New String() {"Gross profit for the accounting year", "GrossProfit"},
        New String() {"Depreciation admissible under section 6(a)", "DescriptionUnderSec6a"},
        New String() {"Development rebate / allowance under section 6(b)", "DevAllowanceSec6b"},
        New String() {"Direct taxes payable under section 6(c)", "DirectTaxSec6c"},
        New String() {"Further sums under section 6(d)", "FurtherSums"},
        New String() {"Total sums deducted", "TotalSums"},
        New String() {"Available surplus", "Surplus"},
        New String() {"Allocable surplus", "AllocableSurplusAmt"}}
    ' Form D rows: particulars and the column each is stored in.
    ReadOnly strFormDItems()() As String = {
        New String() {"Nature of industry", "IndustryNature"},
        New String() {"Total number of employees", "EmpNo"},
        New String() {"Number of employees benefited by bonus payments", "BonusEmpNo"},
        New String() {"Percentage of bonus declared", "BonusPercentage"},
        New String() {"Total amount of bonus payable", "TotalBonusActual"},
        New String() {"Total amount of bonus actually paid", "TotalBonusPaid"},
        New String() {"Settlement, if any", "Settlement"},
        New String() {"Date on which payment was made", "PaymentDt"},
        New String() {"Whether bonus has been paid to all employees; if not, reasons", "NonPaymentReason"},
        New String() {"Remarks", "Remarks"}}
    ' Form C columns in grid order.
    ReadOnly strFormCColumns() As String = {"EmpName", "FatherName", "YrAgeComplete", "Designation", "DaysWorked", "TotalSalary", "BonusPayableAmt", "PujaBonus", "InterimBonus",
                                            "IncomeTaxAmt", "LossAmtDeduction", "TotalSumDeducted", "NetAmtPayable", "AmtPaidActual", "AmtPaidDt", "WorkingDays"}
    ''' <summary>
    ''' True while LoadForms writes into the grids, so the Change handlers do not recalculate from
    ''' half-loaded values.
    ''' </summary>
    Dim blnLoading As Boolean

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmFormsPBAct_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        ' Forms A and D get one row per item, but the calculations address rows by fixed index
        ' (Form A rows 1 to 8, Form D row 3 for the bonus percentage), so reordering either item
        ' list means changing those indexes too.
        SprFormA_Sheet1.RowCount = strFormAItems.Length
        For i As Integer = 0 To strFormAItems.Length - 1
            SprFormA_Sheet1.Cells(i, 0).Text = strFormAItems(i)(0)
        Next
        SprFormD_Sheet1.RowCount = strFormDItems.Length
        For i As Integer = 0 To strFormDItems.Length - 1
            SprFormD_Sheet1.Cells(i, 0).Text = strFormDItems(i)(0)
        Next
        cboFY.Items.Clear()
        ' The FY list holds only the financial year selected in frmOrganisationIndex.
        cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
        ' Selecting the FY loads the forms.
        cboFY.SelectedIndex = 0
    End Sub

    Private Sub cboFY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        If cboFY.SelectedIndex = -1 Then Exit Sub
        LoadForms()
    End Sub

    Private Function FY() As String
        ' FY is the first four characters of the combo text, and every query, save and delete uses
        ' that rather than the full text.
        Return Strings.Left(cboFY.Text, 4)
    End Function

    Private Function FillTable(ByVal strSelect As String) As DataTable
        Dim dt As New DataTable
        Dim sqlDA As New SqlDataAdapter(strSelect, cnTpForms)
        sqlDA.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        sqlDA.SelectCommand.Parameters.AddWithValue("@FY", FY)
        sqlDA.Fill(dt)
        Return dt
    End Function

    Private Sub LoadForms()
        Try
            Me.Cursor = Cursors.WaitCursor
            blnLoading = True
            ' Hidden first; only a saved Form A row turns it back on.
            lblFiilFromSave.Visible = False
            Dim dt As DataTable = FillTable("SELECT * FROM dbo.[FormNoA_PBAct] WHERE AssesseeNo=@AssesseeNo And FY=@FY")
            For i As Integer = 0 To strFormAItems.Length - 1
                ' With no saved row every value cell is emptied, so values from another load do
                ' not remain.
                SprFormA_Sheet1.Cells(i, 1).Text = If(dt.Rows.Count > 0, dt.Rows(0)(strFormAItems(i)(1)).ToString, "")
            Next
            If dt.Rows.Count > 0 Then lblFiilFromSave.Visible = True

            ' Form B is read for all years of the organisation, oldest first, and the columns are
            ' copied by their position in this select list.
            dt = FillTable("SELECT AccountingYear,BonusAmt,PayableAmt,SetOffAmt,TotalSetOn FROM dbo.[FormNoB_PBAct] WHERE AssesseeNo=@AssesseeNo Order By AccountingYear")
            ' At least five rows and always one blank row after the data: 2 saved years give 5
            ' rows, 6 give 7.
            SprFormB_Sheet1.RowCount = Math.Max(dt.Rows.Count + 1, 5)
            ' The whole sheet is cleared before filling, so rows from a previous load do not
            ' linger below the new data.
            SprFormB_Sheet1.ClearRange(0, 0, SprFormB_Sheet1.RowCount, SprFormB_Sheet1.ColumnCount, True)
            For i As Integer = 0 To dt.Rows.Count - 1
                For c As Integer = 0 To 4
                    SprFormB_Sheet1.Cells(i, c).Text = dt.Rows(i)(c).ToString
                Next
            Next

            ' Form D is loaded before Form C because CalculateFormCRow reads the bonus percentage
            ' from Form D row 3.
            dt = FillTable("SELECT * FROM dbo.[FormNoD_PBAct] WHERE AssesseeNo=@AssesseeNo And FY=@FY")
            For i As Integer = 0 To strFormDItems.Length - 1
                SprFormD_Sheet1.Cells(i, 1).Text = If(dt.Rows.Count > 0, dt.Rows(0)(strFormDItems(i)(1)).ToString, "")
            Next

            dt = FillTable("SELECT * FROM dbo.[FormNoC_PBAct] WHERE AssesseeNo=@AssesseeNo And FY=@FY Order By EmpName")
            ' With no saved Form C for the FY the rows come from the salaries instead, and they
            ' stay unsaved until Save is pressed.
            If dt.Rows.Count = 0 Then dt = ComputeFormC()
            ' One blank row follows the data for entering another employee.
            SprFormC_Sheet1.RowCount = dt.Rows.Count + 1
            SprFormC_Sheet1.ClearRange(0, 0, SprFormC_Sheet1.RowCount, SprFormC_Sheet1.ColumnCount, True)
            For i As Integer = 0 To dt.Rows.Count - 1
                For c As Integer = 0 To strFormCColumns.Length - 1
                    If c = 2 Then
                        ' Column 2 holds a Boolean: a saved bit reads back as True or False, and
                        ' the computed rows' Cast(0 As bit) gives False.
                        SprFormC_Sheet1.Cells(i, c).Value = (dt.Rows(i)(strFormCColumns(c)).ToString = "True")
                    Else
                        SprFormC_Sheet1.Cells(i, c).Text = dt.Rows(i)(strFormCColumns(c)).ToString
                    End If
                Next
                ' Recalculated as each row is filled: bonus payable is overwritten when Form D has
                ' a percentage, and total deducted and net are always recomputed from the row's
                ' cells.
                CalculateFormCRow(i)
            Next
            ' Form A's derived rows are recomputed from its inputs as well, so what is shown
            ' follows the deductions even if the stored values differ.
            CalculateFormA()
        Catch ex As Exception
            LogError(ex.Message, "LoadForms", True)
        Finally
            ' Reset in Finally so a failed load does not leave the grids' Change handlers switched
            ' off.
            blnLoading = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The FY's paid employees with their paid days, working days and gross salary summed from the
    ''' salaries; bonus columns are left empty.
    ''' </summary>
    Private Function ComputeFormC() As DataTable
        ' Only employees with salary rows in the FY appear, one row per EmployeeID; days and
        ' salary are sums over the FY's rows, and the blank text columns make the table match
        ' strFormCColumns so LoadForms reads both sources the same way.
        Return FillTable("Select E.FirstName+' '+IsNull(E.MiddleName,'')+' '+IsNull(E.LastName,'') As EmpName,IsNull(E.FatherName,'') As FatherName,Cast(0 As bit) As YrAgeComplete," & _
            "IsNull(E.Designation,'') As Designation,Sum(IsNull(S.ActualWorkingDays,0)) As DaysWorked,Sum(IsNull(S.GrossSalary,0)) As TotalSalary," & _
            "'' As BonusPayableAmt,'' As PujaBonus,'' As InterimBonus,'' As IncomeTaxAmt,'' As LossAmtDeduction,'' As TotalSumDeducted,'' As NetAmtPayable,'' As AmtPaidActual,'' As AmtPaidDt," & _
            "Sum(IsNull(S.WorkingDays,0)) As WorkingDays From [Monthly Salary Details] S Inner Join [EmployeeInfo] E On E.EmployeeID=S.EmployeeID " & _
            "Where S.DeductorAssesseeNo=@AssesseeNo And S.FY=@FY Group By E.EmployeeID,E.FirstName,E.MiddleName,E.LastName,E.FatherName,E.Designation Order By EmpName")
    End Function

    ''' <summary>
    ''' Form A: total sums deducted = 6(a) + 6(b) + 6(c) + 6(d); available surplus = gross profit -
    ''' total sums deducted; allocable surplus = 60 per cent of the available surplus (section 2(4)(b)).
    ''' </summary>
    Private Sub CalculateFormA()
        ' Rows 2 to 5 are the four section 6 deductions and row 1 the gross profit; Val reads a
        ' blank cell as 0. Example: gross 100000 with deductions 10000, 5000, 3000 and 2000 gives
        ' total 20000, available surplus 80000 and allocable surplus 48000.
        Dim dblTotal As Double = Val(SprFormA_Sheet1.Cells(2, 1).Text) + Val(SprFormA_Sheet1.Cells(3, 1).Text) + Val(SprFormA_Sheet1.Cells(4, 1).Text) + Val(SprFormA_Sheet1.Cells(5, 1).Text)
        SprFormA_Sheet1.Cells(6, 1).Text = dblTotal
        SprFormA_Sheet1.Cells(7, 1).Text = Val(SprFormA_Sheet1.Cells(1, 1).Text) - dblTotal
        SprFormA_Sheet1.Cells(8, 1).Text = Math.Round((Val(SprFormA_Sheet1.Cells(1, 1).Text) - dblTotal) * 60 / 100, 2)
    End Sub

    ''' <summary>
    ''' Form C row: bonus payable = total salary x the Form D percentage (rounded, when a percentage
    ''' is given); total deductions = puja + interim + income-tax + loss; net = bonus - deductions.
    ''' </summary>
    Private Sub CalculateFormCRow(ByVal iRow As Integer)
        ' Rows without a name, such as the trailing blank row, are skipped.
        If Trim(SprFormC_Sheet1.Cells(iRow, 0).Text) = "" Then Exit Sub
        Dim dblPercent As Double = Val(SprFormD_Sheet1.Cells(3, 1).Text)
        ' Without a percentage the bonus already in column 6 is kept. Example: salary 24000 at
        ' 8.33 per cent gives 1999.2, rounded to 1999.
        If dblPercent > 0 Then SprFormC_Sheet1.Cells(iRow, 6).Text = Math.Round(Val(SprFormC_Sheet1.Cells(iRow, 5).Text) * dblPercent / 100)
        Dim dblDeducted As Double = Val(SprFormC_Sheet1.Cells(iRow, 7).Text) + Val(SprFormC_Sheet1.Cells(iRow, 8).Text) + Val(SprFormC_Sheet1.Cells(iRow, 9).Text) + Val(SprFormC_Sheet1.Cells(iRow, 10).Text)
        SprFormC_Sheet1.Cells(iRow, 11).Text = dblDeducted
        ' Column 11 takes the sum of columns 7 to 10 and column 12 the bonus less that sum: a
        ' bonus of 1999 with 500 puja bonus and nothing else gives 500 and 1499.
        SprFormC_Sheet1.Cells(iRow, 12).Text = Val(SprFormC_Sheet1.Cells(iRow, 6).Text) - dblDeducted
    End Sub

    Private Sub SprFormA_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles SprFormA.Change
        ' Any Form A edit, a derived row included, recomputes rows 6 to 8, so values typed there
        ' are overwritten.
        If Not blnLoading Then CalculateFormA()
    End Sub

    Private Sub SprFormC_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles SprFormC.Change
        ' Only columns 5 to 10, total salary through loss deduction, feed the row calculation;
        ' edits elsewhere leave the row as it is.
        If Not blnLoading And e.Column >= 5 And e.Column <= 10 Then CalculateFormCRow(e.Row)
    End Sub

    Private Sub SprFormD_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles SprFormD.Change
        ' Only row 3, the bonus percentage, affects Form C, and a change there recomputes every
        ' Form C row.
        If blnLoading Or e.Row <> 3 Then Exit Sub
        For i As Integer = 0 To SprFormC_Sheet1.RowCount - 1
            CalculateFormCRow(i)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the four forms' rows in one batch. Numeric columns take the cell's value (0 when
    ''' blank); Form B and C rows without a first cell are skipped.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Recalculated first so the derived Form A rows that get saved follow from the inputs
            ' as they stand.
            CalculateFormA()
            ' All deletes and inserts go into one command whose parameters are added while the
            ' text is built, so every parameter name must be unique: @A3, @B2_4, @C5_15 and so on.
            sqlCmdTPForms = New SqlCommand
            With sqlCmdTPForms.Parameters
                .AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                ' Form D's key is passed as text in its own parameter, while the other tables get
                ' the number.
                .AddWithValue("@AssesseeNoD", intDeductorAssesseeNo.ToString)
                .AddWithValue("@FY", FY)
            End With
            ' Form B's rows are deleted for all years, as LoadForms reads them without FY, and are
            ' inserted again from the grid below.
            StrSql = "Delete From [FormNoA_PBAct] Where AssesseeNo=@AssesseeNo And FY=@FY" & vbCrLf & _
                     "Delete From [FormNoB_PBAct] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormNoC_PBAct] Where AssesseeNo=@AssesseeNo And FY=@FY" & vbCrLf & _
                     "Delete From [FormNoD_PBAct] Where AssesseeNo=@AssesseeNoD And FY=@FY"

            Dim strNames As String = "AssesseeNo,FY", strValues As String = "@AssesseeNo,@FY"
            For i As Integer = 0 To strFormAItems.Length - 1
                strNames = strNames & "," & strFormAItems(i)(1) : strValues = strValues & ",@A" & i
                ' Row 0 (year ending) and row 2 are stored as text; the other Form A rows go
                ' through Val, so a blank cell is saved as 0.
                If i = 0 Or i = 2 Then
                    sqlCmdTPForms.Parameters.AddWithValue("@A" & i, If(SprFormA_Sheet1.Cells(i, 1).Text, ""))
                Else
                    sqlCmdTPForms.Parameters.AddWithValue("@A" & i, Val(SprFormA_Sheet1.Cells(i, 1).Text))
                End If
            Next
            StrSql = StrSql & vbCrLf & "Insert Into [FormNoA_PBAct] (" & strNames & ") Values (" & strValues & ")"

            For i As Integer = 0 To SprFormB_Sheet1.RowCount - 1
                ' Rows with an empty accounting year, such as the trailing blank row, are not
                ' saved.
                If Trim(SprFormB_Sheet1.Cells(i, 0).Text) <> "" Then
                    StrSql = StrSql & vbCrLf & "Insert Into [FormNoB_PBAct] (AssesseeNo,AccountingYear,BonusAmt,PayableAmt,SetOffAmt,TotalSetOn) Values (@AssesseeNo,@B" & i & "_0,@B" & i & "_1,@B" & i & "_2,@B" & i & "_3,@B" & i & "_4)"
                    sqlCmdTPForms.Parameters.AddWithValue("@B" & i & "_0", SprFormB_Sheet1.Cells(i, 0).Text)
                    For c As Integer = 1 To 4
                        sqlCmdTPForms.Parameters.AddWithValue("@B" & i & "_" & c, Val(SprFormB_Sheet1.Cells(i, c).Text))
                    Next
                End If
            Next

            For i As Integer = 0 To SprFormC_Sheet1.RowCount - 1
                If Trim(SprFormC_Sheet1.Cells(i, 0).Text) <> "" Then
                    ' Each Form C row also stores Form A's year-ending text through @A0.
                    strNames = "AssesseeNo,FY,YearEnding" : strValues = "@AssesseeNo,@FY,@A0"
                    For c As Integer = 0 To strFormCColumns.Length - 1
                        Dim strParam As String = "@C" & i & "_" & c
                        strNames = strNames & "," & strFormCColumns(c) : strValues = strValues & "," & strParam
                        Select Case c
                            ' Name, father's name, designation and payment date go as text; If
                            ' turns a cell whose Text is Nothing into an empty string.
                            Case 0, 1, 3, 14
                                sqlCmdTPForms.Parameters.AddWithValue(strParam, If(SprFormC_Sheet1.Cells(i, c).Text, ""))
                            Case 2
                                ' A column 2 cell that was never set has no value and is saved as
                                ' False.
                                sqlCmdTPForms.Parameters.AddWithValue(strParam, CBool(IIf(SprFormC_Sheet1.Cells(i, c).Value Is Nothing, False, SprFormC_Sheet1.Cells(i, c).Value)))
                            Case 4, 15
                                ' Days worked and working days are saved as integers; CInt rounds
                                ' half to even, so 20.5 becomes 20.
                                sqlCmdTPForms.Parameters.AddWithValue(strParam, CInt(Val(SprFormC_Sheet1.Cells(i, c).Text)))
                            Case Else
                                ' The amount columns are saved as Double, 0 when blank.
                                sqlCmdTPForms.Parameters.AddWithValue(strParam, Val(SprFormC_Sheet1.Cells(i, c).Text))
                        End Select
                    Next
                    StrSql = StrSql & vbCrLf & "Insert Into [FormNoC_PBAct] (" & strNames & ") Values (" & strValues & ")"
                End If
            Next

            ' Form D uses @AssesseeNoD, the text form of the key, as its delete above does.
            strNames = "AssesseeNo,FY" : strValues = "@AssesseeNoD,@FY"
            For i As Integer = 0 To strFormDItems.Length - 1
                strNames = strNames & "," & strFormDItems(i)(1) : strValues = strValues & ",@D" & i
                Select Case strFormDItems(i)(1)
                    ' Employee counts are saved as integers, the percentage and amounts as Double,
                    ' and the rest, payment date included, as text.
                    Case "EmpNo", "BonusEmpNo"
                        sqlCmdTPForms.Parameters.AddWithValue("@D" & i, CInt(Val(SprFormD_Sheet1.Cells(i, 1).Text)))
                    Case "BonusPercentage", "TotalBonusActual", "TotalBonusPaid"
                        sqlCmdTPForms.Parameters.AddWithValue("@D" & i, Val(SprFormD_Sheet1.Cells(i, 1).Text))
                    Case Else
                        sqlCmdTPForms.Parameters.AddWithValue("@D" & i, If(SprFormD_Sheet1.Cells(i, 1).Text, ""))
                End Select
            Next
            StrSql = StrSql & vbCrLf & "Insert Into [FormNoD_PBAct] (" & strNames & ") Values (" & strValues & ")"

            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            ' A timeout of 0 lets the batch run as long as it needs, and its length grows with the
            ' number of Form B and C rows.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            ' Shown only after the whole batch ran without an exception.
            lblFiilFromSave.Visible = True
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            ' StrSql and sqlCmdTPForms are shared fields, reset here so the batch and its
            ' parameters are not reused.
            StrSql = Nothing : sqlCmdTPForms = Nothing : Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the FY's Forms A, C and D; the Form B rows (all years) stay.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            StrSql = "Delete From [FormNoA_PBAct] Where AssesseeNo=@AssesseeNo And FY=@FY" & vbCrLf & _
                     "Delete From [FormNoC_PBAct] Where AssesseeNo=@AssesseeNo And FY=@FY" & vbCrLf & _
                     "Delete From [FormNoD_PBAct] Where AssesseeNo=@AssesseeNoD And FY=@FY"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ' The Form D key goes as text, as in btnSave_Click.
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNoD", intDeductorAssesseeNo.ToString)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", FY)
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
        ' Reloads even after a failed delete; when the delete succeeded, Form C is rebuilt from
        ' the salaries and the Form A and D inputs come back empty.
        LoadForms()
    End Sub

    ''' <summary>
    ''' Prints the grid of the tab shown through PrintSpreadSheet, which refuses an expired demo.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The array order must follow the tab order, since the selected tab's index picks the
        ' grid.
        Dim sprForm() As FarPoint.Win.Spread.FpSpread = {SprFormA, SprFormB, SprFormC, SprFormD}
        ' The print title joins the tab caption, the organisation's name from frmOrganisationIndex
        ' and the FY text.
        PrintSpreadSheet(sprForm(tabForms.SelectedIndex), tabForms.SelectedTab.Text & " - " & frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text & " - F.Y. " & cboFY.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
