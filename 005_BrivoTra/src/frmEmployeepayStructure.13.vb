Imports System.Data.SqlClient
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

#Region "Increment letter setting, letters and CTC annexure"
    ' The letter layout is the sheet of the increment letter panel; the organisation's own layout
    ' is kept in [IncrementLetterSetting] (SpreadFile, with the print margins), as the payslip
    ' design is kept in [PayslipSetting]. Rows 4 and 5 take the employee, the date and the w.e.f.,
    ' row 7 the name, and the particulars start at row 10 (one row in the layout, one per pay head
    ' in a letter).

    ''' <summary>
    ''' The layout the panel is designed with, taken before a saved setting replaces it.
    ''' </summary>
    Dim bytDefaultLetter() As Byte
    ''' <summary>
    ''' Set on first use, so the saved layout is read at most once per form instance and the
    ''' designed layout is captured before it.
    ''' </summary>
    Dim blnLetterSettingLoaded As Boolean
    ''' <summary>
    ''' Counts the particulars rows now in the letter; the layout itself has one.
    ''' </summary>
    Dim intLetterPayRows As Integer = 1
    ''' <summary>
    ''' Holds the heading in cell (6,1), so it can be put back after the CTC annexure has replaced
    ''' it.
    ''' </summary>
    Dim strLetterHeading As String

    Private Const intLetterFirstPayRow As Integer = 10

    ''' <summary>
    ''' Serialises the sheet as XML by saving it to a file in the startup folder and reading the
    ''' bytes back. These bytes are what SpreadFile stores and what OpenIncrementLetter reads.
    ''' </summary>
    Private Function IncrementLetterBytes() As Byte()
        Dim strFileName As String = Application.StartupPath & "\IncrementLetter.xml"
        sprIncrementLetter.Save(strFileName, False)
        Return File.ReadAllBytes(strFileName)
    End Function

    ''' <summary>
    ''' Opens the layout bytes in a temporary spread and moves its active sheet into the panel in
    ''' place of every existing sheet. The sheet variable is re-pointed because the old sheet is
    ''' gone. The row count returns to 1 because a stored layout is saved with a single particulars
    ''' row.
    ''' </summary>
    Private Sub OpenIncrementLetter(ByVal bytLetter() As Byte)
        Dim spdOpen As New FarPoint.Win.Spread.FpSpread
        FarPoint.Win.Spread.Model.SpreadSerializer.OpenXml(spdOpen, New MemoryStream(bytLetter))
        sprIncrementLetter.Sheets.Clear()
        sprIncrementLetter.Sheets.Add(spdOpen.ActiveSheet)
        sprIncrementLetter_Sheet1 = sprIncrementLetter.ActiveSheet
        intLetterPayRows = 1
        ' Takes the heading from the new layout.
        strLetterHeading = sprIncrementLetter_Sheet1.Cells(6, 1).Text
    End Sub

    ''' <summary>
    ''' Puts the organisation's saved letter layout (and margins) in the panel, the first time
    ''' the panel is opened.
    ''' </summary>
    Private Sub LoadIncrementLetterSetting()
        If blnLetterSettingLoaded Then Exit Sub
        blnLetterSettingLoaded = True
        ' The heading and the default bytes are taken from the designed layout before any saved
        ' layout replaces it.
        strLetterHeading = sprIncrementLetter_Sheet1.Cells(6, 1).Text
        bytDefaultLetter = IncrementLetterBytes()
        Dim dtSetting As New DataTable
        Dim adSetting As New SqlDataAdapter("Select MarginLeft,MarginTop,SpreadFile From [IncrementLetterSetting] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
        adSetting.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adSetting.Fill(dtSetting)
        ' With no saved row, or a null file, the designed layout stays in place.
        If dtSetting.Rows.Count = 0 OrElse IsDBNull(dtSetting.Rows(0)("SpreadFile")) Then Exit Sub
        OpenIncrementLetter(CType(dtSetting.Rows(0)("SpreadFile"), Byte()))
        ' Val turns a null margin into 0.
        sprIncrementLetter_Sheet1.PrintInfo.Margin.Left = Val(dtSetting.Rows(0)("MarginLeft").ToString)
        sprIncrementLetter_Sheet1.PrintInfo.Margin.Top = Val(dtSetting.Rows(0)("MarginTop").ToString)
    End Sub

    Private Sub ShowIncrementLetter()
        ' The saved layout is loaded before anything is filled, so filling goes into the
        ' organisation's layout and is not overwritten by it later.
        LoadIncrementLetterSetting()
        grpIncrementLetter.Visible = True
        grpIncrementLetter.BringToFront()
    End Sub

    ''' <summary>
    ''' Brings the particulars back to the single row of the layout.
    ''' </summary>
    Private Sub ResetLetterParticulars()
        ' For example, with 5 rows, 4 rows are removed starting at row 11, which leaves only row
        ' 10.
        If intLetterPayRows > 1 Then sprIncrementLetter_Sheet1.RemoveRows(intLetterFirstPayRow + 1, intLetterPayRows - 1)
        intLetterPayRows = 1
        sprIncrementLetter_Sheet1.Cells(intLetterFirstPayRow, 1).Text = ""
        sprIncrementLetter_Sheet1.Cells(intLetterFirstPayRow, 4).Text = ""
        sprIncrementLetter_Sheet1.Cells(6, 1).Text = strLetterHeading
    End Sub

    ''' <summary>
    ''' Compares the column label exactly.
    ''' </summary>
    Private Function IsEmployerContributionColumn(ByVal intPayCol As Integer) As Boolean
        Return sprPaymentStructure_Sheet1.Columns(intPayCol).Label = "Employer PF Contribution" Or sprPaymentStructure_Sheet1.Columns(intPayCol).Label = "Employer ESIC Contribution"
    End Function

    ''' <summary>
    ''' Fills the letter for the employee of a pay structure row: the pay heads with an amount and
    ''' the total salary; for the CTC annexure also the employer's contributions and the cost to
    ''' the company a month and a year.
    ''' </summary>
    Private Sub FillIncrementLetter(ByVal intPayRow As Integer, ByVal blnCTCAnnexure As Boolean)
        ResetLetterParticulars()
        ' Column 2 of the pay grid holds the name, and column 1 (used below) holds the employee
        ' code.
        Dim strName As String = sprPaymentStructure_Sheet1.Cells(intPayRow, 2).Text
        With sprIncrementLetter_Sheet1
            .Cells(4, 2).Text = strName
            .Cells(4, 5).Text = Today.ToString("dd/MM/yyyy")
            .Cells(5, 2).Text = sprPaymentStructure_Sheet1.Cells(intPayRow, 1).Text
            ' The w.e.f. is column 5 when it is not blank; otherwise it is column 3.
            .Cells(5, 5).Text = IIf(Trim(sprPaymentStructure_Sheet1.Cells(intPayRow, 5).Text) <> "", sprPaymentStructure_Sheet1.Cells(intPayRow, 5).Text, sprPaymentStructure_Sheet1.Cells(intPayRow, 3).Text)
            .Cells(7, 2).Text = strName
            ' The CTC heading stays until the next ResetLetterParticulars restores the saved
            ' heading.
            If blnCTCAnnexure Then .Cells(6, 1).Text = "CTC ANNEXURE"
        End With
        Dim lstParticulars As New List(Of String)
        Dim lstAmounts As New List(Of Double)
        Dim dblCTC As Double = 0
        ' The pay heads run from column 6 to the column before the salary total.
        For intPayCol As Integer = 6 To intSalaryColumn - 1
            Dim dblAmount As Double = Val(sprPaymentStructure_Sheet1.Cells(intPayRow, intPayCol).Text)
            ' Only non-zero amounts are listed, and the employer contributions appear only in the
            ' CTC annexure.
            If dblAmount <> 0 And (blnCTCAnnexure Or Not IsEmployerContributionColumn(intPayCol)) Then
                ' Asterisks are removed from the label before it is shown in the letter.
                lstParticulars.Add(Replace(sprPaymentStructure_Sheet1.Columns(intPayCol).Label, "*", ""))
                lstAmounts.Add(dblAmount)
                ' dblCTC is the sum of the listed amounts; it is used only for the annexure.
                dblCTC = dblCTC + dblAmount
            End If
        Next
        If blnCTCAnnexure Then
            lstParticulars.Add("Cost to Company (Monthly)")
            lstAmounts.Add(dblCTC)
            lstParticulars.Add("Cost to Company (Annual)")
            ' For example, heads of 10000 and 4000 plus an employer PF of 1200 give 15200 a month
            ' and 182400 a year.
            lstAmounts.Add(dblCTC * 12)
        Else
            ' A plain letter ends with the salary total column's label and value.
            lstParticulars.Add(sprPaymentStructure_Sheet1.Columns(intSalaryColumn).Label)
            lstAmounts.Add(Val(sprPaymentStructure_Sheet1.Cells(intPayRow, intSalaryColumn).Text))
        End If
        ' Rows are inserted below the first particulars row, so the layout row stays at row 10 and
        ' the text under it moves down. For example, 4 items add 3 rows and fill rows 10 to 13.
        If lstParticulars.Count > 1 Then sprIncrementLetter_Sheet1.AddRows(intLetterFirstPayRow + 1, lstParticulars.Count - 1)
        intLetterPayRows = lstParticulars.Count
        For intItem As Integer = 0 To lstParticulars.Count - 1
            With sprIncrementLetter_Sheet1
                .Cells(intLetterFirstPayRow + intItem, 1).ColumnSpan = 3
                .Cells(intLetterFirstPayRow + intItem, 1).Text = lstParticulars(intItem)
                .Cells(intLetterFirstPayRow + intItem, 4).ColumnSpan = 2
                ' Amounts are shown with two decimals, such as 15200.00.
                .Cells(intLetterFirstPayRow + intItem, 4).Text = Format(lstAmounts(intItem), "0.00")
            End With
        Next
    End Sub

    Private Function SelectedPayStructureRow() As Integer
        Dim intPayRow As Integer = sprPaymentStructure_Sheet1.ActiveRowIndex
        ' Rejects having no active row, and also a row whose ID column reads as 0 (blank or
        ' empty).
        If intPayRow = -1 OrElse Val(sprPaymentStructure_Sheet1.Cells(intPayRow, 0).Text) = 0 Then
            MsgBox("Please select the Employee.", MsgBoxStyle.Information)
            Return -1
        End If
        Return intPayRow
    End Function

    Private Sub GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem.Click
        Try
            Dim intPayRow As Integer = SelectedPayStructureRow()
            If intPayRow = -1 Then Exit Sub
            ' Same order as the other letter commands: show the panel, which loads the setting,
            ' then fill it.
            ShowIncrementLetter()
            FillIncrementLetter(intPayRow, False)
        Catch ex As Exception
            LogError(ex.Message, "GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the letter of every employee listed for the month, one after the other.
    ''' </summary>
    Private Sub GenerateIncrementLetterForAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateIncrementLetterForAllToolStripMenuItem.Click
        Try
            ' An empty grid prints nothing.
            If sprPaymentStructure_Sheet1.NonEmptyRowCount = 0 Then Exit Sub
            If MsgBox("Print the Increment Letter of all Employees listed for " & cboMonth.Text & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            ShowIncrementLetter()
            Me.Cursor = Cursors.WaitCursor
            ' Rows without an ID are skipped. Each employee refills the same sheet and prints it
            ' before the next one is filled.
            For intPayRow As Integer = 0 To sprPaymentStructure_Sheet1.NonEmptyRowCount - 1
                If Val(sprPaymentStructure_Sheet1.Cells(intPayRow, 0).Text) > 0 Then
                    FillIncrementLetter(intPayRow, False)
                    With sprIncrementLetter_Sheet1.PrintInfo
                        .ShowRowHeaders = False
                        .ShowColumnHeaders = False
                        .ShowGrid = False
                        .Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
                        ' With no preview and no dialog, each letter is printed without any
                        ' prompt.
                        .Preview = False
                        .ShowPrintDialog = False
                    End With
                    sprIncrementLetter.PrintSheet(sprIncrementLetter.ActiveSheetIndex)
                End If
            Next
        Catch ex As Exception
            LogError(ex.Message, "GenerateIncrementLetterForAllToolStripMenuItem_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub EmployeeCTCAnnexureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeCTCAnnexureToolStripMenuItem.Click
        Try
            Dim intPayRow As Integer = SelectedPayStructureRow()
            If intPayRow = -1 Then Exit Sub
            ShowIncrementLetter()
            FillIncrementLetter(intPayRow, True)
        Catch ex As Exception
            LogError(ex.Message, "EmployeeCTCAnnexureToolStripMenuItem_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the letter layout shown (without an employee's particulars) as the organisation's.
    ''' </summary>
    Private Sub btnSaveSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSetting.Click
        ' A read-only user who is not an admin cannot change the setting.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Try
            ' Loading first ensures bytDefaultLetter holds the designed layout, even if the panel
            ' has not been opened before.
            LoadIncrementLetterSetting()
            ' Removes the employee's particulars, so the stored layout has the single empty row
            ' that OpenIncrementLetter expects.
            ResetLetterParticulars()
            Dim bytLetter() As Byte = IncrementLetterBytes()
            ' Deleting and then inserting keeps at most one setting row per organisation.
            StrSql = "Delete From [IncrementLetterSetting] Where DeductorAssesseeNo=@DeductorAssesseeNo" & vbCrLf & _
                     "Insert Into [IncrementLetterSetting](DeductorAssesseeNo,MarginLeft,MarginTop,SpreadFile) Values (@DeductorAssesseeNo,@MarginLeft,@MarginTop,@SpreadFile)"
            Dim cmdSetting As New SqlCommand(StrSql, cnTpForms)
            cmdSetting.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
            cmdSetting.Parameters.Add("@MarginLeft", SqlDbType.Int).Value = sprIncrementLetter_Sheet1.PrintInfo.Margin.Left
            cmdSetting.Parameters.Add("@MarginTop", SqlDbType.Int).Value = sprIncrementLetter_Sheet1.PrintInfo.Margin.Top
            ' The margins and the layout bytes are stored together and read back together by
            ' LoadIncrementLetterSetting.
            cmdSetting.Parameters.Add("@SpreadFile", SqlDbType.VarBinary).Value = bytLetter
            cmdSetting.ExecuteNonQuery()
            MsgBox("Increment Letter Setting Saved Successfully", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Catch ex As Exception
            LogError(ex.Message, "btnSaveSetting_Click", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the organisation's letter layout; the panel goes back to the default one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Try
            If MsgBox("Delete the saved Increment Letter Setting?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            ' Loading first makes sure bytDefaultLetter has been captured before the panel is
            ' reset to it.
            LoadIncrementLetterSetting()
            Dim cmdSetting As New SqlCommand("Delete From [IncrementLetterSetting] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
            cmdSetting.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
            cmdSetting.ExecuteNonQuery()
            ' After the delete, the panel shows the designed layout again.
            OpenIncrementLetter(bytDefaultLetter)
        Catch ex As Exception
            LogError(ex.Message, "Button1_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the designed layout without deleting the saved one; saving after this replaces the
    ''' saved layout.
    ''' </summary>
    Private Sub mnuLoadDefaultPayslip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadDefaultPayslip.Click
        Try
            LoadIncrementLetterSetting()
            OpenIncrementLetter(bytDefaultLetter)
        Catch ex As Exception
            LogError(ex.Message, "mnuLoadDefaultPayslip_Click", True)
        End Try
    End Sub
#End Region

#Region "Import from the Excel template"
    ''' <summary>
    ''' Reads the template made by "Prepare Excel Template" (first row the column headings, then
    ''' one row per employee): the amounts under the pay head and deduction headings go to the
    ''' listed employee with that Emp. Code, kept as given (as "Remove Formula" keeps them), and
    ''' the rows are worked out and marked changed for the save.
    ''' </summary>
    Private Sub mnuImportFromExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportFromExcel.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' Index 0 is "All", so an actual month must be chosen, and the grid must already list
        ' employees.
        If cboMonth.SelectedIndex <= 0 Or sprPaymentStructure_Sheet1.NonEmptyRowCount = 0 Then
            MsgBox("Please select the Month.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim dlgTemplate As New OpenFileDialog
        dlgTemplate.Filter = "Microsoft Excel Files (*.xls;*.xlsx)|*.xls;*.xlsx"
        If dlgTemplate.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim apps As Excel.Application = Nothing
        Dim bks As Excel.Workbook = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            apps = New Excel.Application
            bks = apps.Workbooks.Open(dlgTemplate.FileName)
            Dim sht As Excel.Worksheet = bks.Worksheets.Item(1)
            Dim intCodeCol As Integer = 0
            Dim dicPayCols As New Dictionary(Of Integer, Integer)
            ' Scans the headings in row 1, one column further than the grid is wide.
            For intXlCol As Integer = 1 To sprPaymentStructure_Sheet1.ColumnCount + 1
                Dim strHeading As String = Trim(CStr(sht.Cells.Item(1, intXlCol).Text))
                If strHeading = "" Then Continue For
                ' The code column is found by matching the label of grid column 1.
                If strHeading = sprPaymentStructure_Sheet1.Columns(1).Label Then intCodeCol = intXlCol
                ' The headings are matched exactly to the columns from 6 up to the deduction
                ' total, skipping the salary total, which is worked out rather than imported.
                For intPayCol As Integer = 6 To intDeductionColumn - 1
                    If intPayCol <> intSalaryColumn AndAlso sprPaymentStructure_Sheet1.Columns(intPayCol).Label = strHeading Then
                        dicPayCols(intXlCol) = intPayCol
                        Exit For
                    End If
                Next
            Next
            ' Without a code column, or without any matching pay heading, the file is refused.
            If intCodeCol = 0 Or dicPayCols.Count = 0 Then
                MsgBox("The file is not the Excel Template of the Pay Structure.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim intImported As Integer = 0
            Dim intXlRow As Integer = 2
            ' Reads until the first row with a blank code.
            Do While Trim(CStr(sht.Cells.Item(intXlRow, intCodeCol).Text)) <> ""
                Dim strCode As String = Trim(CStr(sht.Cells.Item(intXlRow, intCodeCol).Text))
                For intPayRow As Integer = 0 To sprPaymentStructure_Sheet1.NonEmptyRowCount - 1
                    ' Only the first listed row with a positive ID and the same code takes the
                    ' values. A code that is not in the grid is skipped and not counted.
                    If Val(sprPaymentStructure_Sheet1.Cells(intPayRow, 0).Text) > 0 And Trim(sprPaymentStructure_Sheet1.Cells(intPayRow, 1).Text) = strCode Then
                        For Each kvCol As KeyValuePair(Of Integer, Integer) In dicPayCols
                            ' Val turns non-numeric text into 0.
                            sprPaymentStructure_Sheet1.Cells(intPayRow, kvCol.Value).Text = Val(CStr(sht.Cells.Item(intXlRow, kvCol.Key).Text)).ToString
                            ' Only the pay heads before the salary total are marked with Tag 1 and
                            ' shown in red; deductions are written unmarked.
                            If kvCol.Value < intSalaryColumn Then
                                sprPaymentStructure_Sheet1.Cells(intPayRow, kvCol.Value).Tag = 1
                                sprPaymentStructure_Sheet1.Cells(intPayRow, kvCol.Value).ForeColor = Color.Red
                            End If
                        Next
                        ' The allowances are worked out first, then the deduction total, and the
                        ' row is then marked for the save.
                        CaculateAllowance(intPayRow, 0, 0)
                        CalculateDeductions(intPayRow)
                        MarkPayStructureRowModified(intPayRow)
                        ' Counts matched file rows, so a code repeated in the file is counted each
                        ' time it appears.
                        intImported = intImported + 1
                        Exit For
                    End If
                Next
                intXlRow = intXlRow + 1
            Loop
            MsgBox("Pay Structure of " & intImported & " Employee(s) imported. Save to keep it.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "mnuImportFromExcel_Click", True)
        Finally
            ' Closes the workbook without saving and quits Excel. Finally also runs after the Exit
            ' Sub in the template check, so Excel is not left open.
            If bks IsNot Nothing Then bks.Close(False)
            If apps IsNot Nothing Then apps.Quit()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
