#Region "Imports"
Imports System
Imports System.Data.SqlClient
#End Region

Partial Public Class frmMISReports
    Inherits System.Windows.Forms.Form

    Private Sub cboEmployeeList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmployeeList.SelectedIndexChanged
        On Error GoTo Err_Handler
        ' Clearing the selection raises this event with index -1, and skipping it avoids
        ' rebuilding the report with no employee chosen.
        If cboEmployeeList.SelectedIndex = -1 Then Exit Sub

        ' Calling AfterSelect with no event args rebuilds the report for the currently selected
        ' node.
        TreeView1_AfterSelect(TreeView1, Nothing)
Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - cboEmployeeList_ClickEvent", True)
        Resume Exit_Sub
    End Sub

    Private Sub cboPurchaserList_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mskFromJoiningDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFromJoiningDate.KeyPress
        On Error GoTo Err_Handler

        ' Only Enter refreshes the report, and other keys reach the masked box unchanged.
        If Not Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then Exit Sub

        TreeView1_AfterSelect(TreeView1, Nothing)

Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - mskFromJoiningDate_KeyPress", True)
        Resume Exit_Sub
    End Sub

    Private Sub mskToJoiningDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskToJoiningDate.KeyPress
        On Error GoTo Err_Handler

        If Not Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then Exit Sub

        TreeView1_AfterSelect(TreeView1, Nothing)

Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - mskToJoiningDate_KeyPress", True)
        Resume Exit_Sub
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Handler

        ' Delegates to btnPrint_Click with the same sender and event args.
        btnPrint_Click(sender, e)

Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - Button1_Click", True)
        Resume Exit_Sub
    End Sub

    Private Sub cboSalaryMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSalaryMonth.SelectedIndexChanged
        On Error GoTo Err_Handler
        ' Index -1 means the selection was cleared, so no report is rebuilt.
        If cboSalaryMonth.SelectedIndex = -1 Then Exit Sub

        TreeView1_AfterSelect(TreeView1, Nothing)

Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - SetFontToolStripMenuItem_Click", True)
        Resume Exit_Sub
    End Sub

    Private Sub sprSalaryIncrementDetails_AutoFilteredColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles sprSalaryIncrementDetails.AutoFilteredColumn
        On Error GoTo Err_Handler

        Dim lngRows As Long
        Dim lngSrNo As Long
        Dim lngCnt As Long
        Dim intRows() As Integer
        Dim blnIsRemove As Boolean

        ' One handler serves several reports on this grid. The selected node's text picks the
        ' heading and the meaning of each column, so node captions must match these strings
        ' exactly.
        If TreeView1.SelectedNode.Text = "Employees who got transfer to other Branch" Then
            strFilterStrings = "List of Transferred Employees"
            ' The three built-in filter choices reset the heading to its base text and return
            ' before renumbering, so row-header serials and Tags stay as the last filter left
            ' them.
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                Me.lblReportHeading.Text = strFilterStrings
                intRowFilterSalaryIncrement = Nothing
                Exit Sub
            Else
                ' Columns not listed here leave the heading at its base text, while the rows are
                ' still renumbered below.
                If e.Column = 2 Then
                    strFilterStrings = strFilterStrings & Space(1) & " From Branch : " & e.FilterString
                ElseIf e.Column = 4 Then
                    strFilterStrings = strFilterStrings & Space(1) & "To Branch : " & e.FilterString
                ElseIf e.Column = 5 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of Department : " & e.FilterString
                ElseIf e.Column = 6 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of designation : " & e.FilterString
                ElseIf e.Column = 7 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of Class : " & e.FilterString
                ElseIf e.Column = 12 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of City : " & e.FilterString
                ElseIf e.Column = 13 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of District : " & e.FilterString
                ElseIf e.Column = 14 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of State : " & e.FilterString
                End If
                Me.lblReportHeading.Text = strFilterStrings
            End If
        ElseIf TreeView1.SelectedNode.Text = "Employees Joined From Other Employer" Then
            strFilterStrings = "List of Transferred Employees"
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                Me.lblReportHeading.Text = strFilterStrings
                Exit Sub
            Else
                If e.Column = 2 Then
                    strFilterStrings = strFilterStrings & Space(1) & " from Employer : " & e.FilterString
                ElseIf e.Column = 3 Then
                    strFilterStrings = strFilterStrings & Space(1) & " from Branch : " & e.FilterString
                ElseIf e.Column = 5 Then
                    strFilterStrings = strFilterStrings & Space(1) & " to Branch : " & e.FilterString
                ElseIf e.Column = 6 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of Department : " & e.FilterString
                ElseIf e.Column = 7 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of Designation : " & e.FilterString
                ElseIf e.Column = 8 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of Class : " & e.FilterString
                ElseIf e.Column = 13 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of City : " & e.FilterString
                ElseIf e.Column = 14 Then
                    strFilterStrings = strFilterStrings & Space(1) & "of District : " & e.FilterString
                ElseIf e.Column = 15 Then
                    strFilterStrings = strFilterStrings & Space(1) & " of State : " & e.FilterString
                End If
                Me.lblReportHeading.Text = strFilterStrings
            End If
        ElseIf TreeView1.SelectedNode.Text = "Monthly Payment details of current F.Y." Then
            strFilterStrings = "Payment Details for " & cboSalaryMonth.Text & "-" & frmOrganisationIndex.cboFinancialYear.Text
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                Me.lblReportHeading.Text = strFilterStrings
                Exit Sub
            Else
                If e.Column = 2 Then
                    strFilterStrings = strFilterStrings & Space(1) & " for Group " & e.FilterString
                ElseIf e.Column = 3 Then
                    strFilterStrings = strFilterStrings & Space(1) & " for Branch " & e.FilterString
                ElseIf e.Column = 4 Then
                    strFilterStrings = strFilterStrings & Space(1) & " for Working AT " & e.FilterString
                ElseIf e.Column = 5 Then
                    strFilterStrings = strFilterStrings & Space(1) & " for Designation " & e.FilterString
                ElseIf e.Column = 6 Then
                    strFilterStrings = strFilterStrings & Space(1) & " for Department " & e.FilterString
                ElseIf e.Column = sprSalaryIncrementDetails_Sheet1.ColumnCount - 4 Then
                    strFilterStrings = strFilterStrings & Space(1) & " Payment Mode : " & e.FilterString
                End If
                Me.lblReportHeading.Text = strFilterStrings
            End If
        ElseIf TreeView1.SelectedNode.Text = "Yearly Salary Summary" Then
            strFilterStrings = "Yearly Salary Summary"
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                Me.lblReportHeading.Text = strFilterStrings
                Exit Sub
            Else
                strFilterStrings = strFilter & " for " & e.FilterString
            End If
        ElseIf TreeView1.SelectedNode.Text = "Employeewise TDS Report" Then
            strFilterStrings = "TDS Summary Report for F.Y." & frmOrganisationIndex.cboFinancialYear.Text
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                Me.lblReportHeading.Text = strFilterStrings
                Exit Sub
            Else
                strFilterStrings = strFilterStrings & " of Employee " & e.FilterString
            End If
        ElseIf TreeView1.SelectedNode.Index = 38 Then
            strFilterStrings = "Employeewise Y-to-D Salary Summary of F.Y." & frmOrganisationIndex.cboFinancialYear.Text
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                Me.lblReportHeading.Text = strFilterStrings
                Exit Sub
            Else
                strFilterStrings = "Y-to-D Salary Summary of " & e.FilterString & " for F.Y." & frmOrganisationIndex.cboFinancialYear.Text
                Me.lblReportHeading.Text = strFilterStrings
            End If
        ElseIf TreeView1.SelectedNode.Index = 39 Then
            ' The heading is built from the chosen month, so nothing is done until one is
            ' selected.
            If cboSalaryMonth.SelectedIndex = -1 Then Exit Sub
            strFilterStrings = lblReportHeading.Text
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                ' The year is taken from the last four characters of the current heading. Both
                ' rebuilt headings end with that same suffix, so it carries over through any
                ' number of filter changes.
                Me.lblReportHeading.Text = "Attendance Register for " & cboSalaryMonth.Text & Space(1) & Microsoft.VisualBasic.Right(Me.lblReportHeading.Text, 4)
                Exit Sub
            Else
                strFilterStrings = "Attendance Register of " & e.FilterString & " for " & cboSalaryMonth.Text & Space(1) & Microsoft.VisualBasic.Right(Me.lblReportHeading.Text, 4)
                Me.lblReportHeading.Text = strFilterStrings
            End If
        End If
        lngCnt = 0
        lngSrNo = 1

        intRowFilterSalaryIncrement = Nothing
        ' GetIntersectedFilteredInRows gives the rows passing every active column filter, not just
        ' the column changed now.
        intRows = e.Sheet.RowFilter.GetIntersectedFilteredInRows()

        ' The same filtered-in row indices are kept in the form field so other code on this form
        ' can use them after this handler returns.
        intRowFilterSalaryIncrement = e.Sheet.RowFilter.GetIntersectedFilteredInRows()
        ' With no filtered-in row array there is nothing to number, so the header keeps its
        ' previous serials.
        If intRows Is Nothing Then Exit Sub

        With sprSalaryIncrementDetails_Sheet1
            ' Renumbers the row header over the filtered-in rows only. With filtered-in rows {0,
            ' 3, 4} out of five, rows 0, 3 and 4 show 1, 2 and 3 and get Tag "1", while rows 1 and
            ' 2 get Tag "0" and keep their old text. The inner scan makes this cost rows times
            ' filtered-in rows.
            For lngRows = 0 To .NonEmptyRowCount - 1
                blnIsRemove = True
                For lngCnt = 0 To intRows.Length - 1
                    If lngRows = intRows(lngCnt) Then
                        blnIsRemove = False
                        Exit For
                    End If
                Next lngCnt
                If blnIsRemove = False Then
                    .RowHeader.Cells(lngRows, 0).Text = lngSrNo.ToString
                    .RowHeader.Cells(lngRows, 0).Tag = "1"
                    lngSrNo = lngSrNo + 1
                Else
                    .RowHeader.Cells(lngRows, 0).Tag = "0"
                End If
            Next lngRows
        End With


Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - sprSalaryIncrementDetails_AutoFilteredColumn", True)
        Resume Exit_Sub

    End Sub

    Private Sub sprDeductee_AutoFilteredColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles sprDeductee.AutoFilteredColumn
        On Error GoTo Err_Handler

        Dim lngRows As Long
        Dim lngSrNo As Long
        Dim lngCnt As Long
        Dim intRows() As Integer
        Dim blnIsRemove As Boolean

        ' The selected node must have a parent. On a root node Parent is Nothing, the access
        ' raises an error, and the handler logs it without renumbering.
        If TreeView1.SelectedNode.Parent.Text = "Deductee" Then
            strFilterStrings = "Deductee List "
        Else
            strFilterStrings = "Purchaser List "
        End If
        ' As in the other grids, these three choices return before the rows are renumbered.
        If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
            Me.lblReportHeading.Text = strFilterStrings
            intRowFilterDeductee = Nothing
            Exit Sub
        Else
            If e.Column = 2 Then
                strFilterStrings = strFilterStrings & Space(1) & " for Status : " & e.FilterString
            ElseIf e.Column = 4 Then
                strFilterStrings = strFilterStrings & Space(1) & "for Residential Status : " & e.FilterString
            ElseIf e.Column = 5 Then
                strFilterStrings = strFilterStrings & Space(1) & "for Group : " & e.FilterString
            ElseIf e.Column = 6 Then
                strFilterStrings = strFilterStrings & Space(1) & " for Ward : " & e.FilterString
            End If
            Me.lblReportHeading.Text = strFilterStrings
        End If

        intRowFilterDeductee = Nothing
        lngCnt = 0
        lngSrNo = 1
        intRows = e.Sheet.RowFilter.GetIntersectedFilteredInRows()
        intRowFilterDeductee = e.Sheet.RowFilter.GetIntersectedFilteredInRows()
        With sprDeductee_Sheet1
            For lngRows = 0 To .NonEmptyRowCount - 1
                blnIsRemove = True
                For lngCnt = 0 To intRows.Length - 1
                    If lngRows = intRows(lngCnt) Then
                        blnIsRemove = False
                        Exit For
                    End If
                Next lngCnt
                If blnIsRemove = False Then
                    .RowHeader.Cells(lngRows, 0).Text = lngSrNo.ToString
                    .RowHeader.Cells(lngRows, 0).Tag = "1"
                    lngSrNo = lngSrNo + 1
                Else
                    .RowHeader.Cells(lngRows, 0).Tag = "0"
                End If
            Next lngRows
        End With


Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport -sprDeductee_AutoFilteredColumn", True)
        Resume Exit_Sub

    End Sub

    Private Sub sprOtherClient_AutoFilteredColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles sprOtherClient.AutoFilteredColumn
        On Error GoTo Err_Handler

        Dim lngRows As Long
        Dim lngSrNo As Long
        Dim lngCnt As Long
        Dim intRows() As Integer
        Dim blnIsRemove As Boolean

        strFilterStrings = "List of Client "
        If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
            Me.lblReportHeading.Text = strFilterStrings
            intRowFilterOtherClient = Nothing
            Exit Sub
        Else
            If e.Column = 2 Then
                strFilterStrings = strFilterStrings & Space(1) & " of Status : " & e.FilterString
            ElseIf e.Column = 9 Then
                strFilterStrings = strFilterStrings & Space(1) & " of City : " & e.FilterString
            ElseIf e.Column = 10 Then
                strFilterStrings = strFilterStrings & Space(1) & " of District : " & e.FilterString
            ElseIf e.Column = 11 Then
                strFilterStrings = strFilterStrings & Space(1) & " of State : " & e.FilterString
            End If
            Me.lblReportHeading.Text = strFilterStrings
        End If

        lngCnt = 0
        lngSrNo = 1

        intRowFilterOtherClient = Nothing
        intRows = e.Sheet.RowFilter.GetIntersectedFilteredInRows()
        intRowFilterOtherClient = e.Sheet.RowFilter.GetIntersectedFilteredInRows()
        With sprOtherClient_Sheet1
            For lngRows = 0 To .NonEmptyRowCount - 1
                blnIsRemove = True
                For lngCnt = 0 To intRows.Length - 1
                    If lngRows = intRows(lngCnt) Then
                        blnIsRemove = False
                        Exit For
                    End If
                Next lngCnt
                If blnIsRemove = False Then
                    .RowHeader.Cells(lngRows, 0).Text = lngSrNo.ToString
                    .RowHeader.Cells(lngRows, 0).Tag = "1"
                    lngSrNo = lngSrNo + 1
                Else
                    .RowHeader.Cells(lngRows, 0).Tag = "0"
                End If
            Next lngRows
        End With

Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - sprOtherClient_AutoFilteredColumn", True)
        Resume Exit_Sub

    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport1.Click
        On Error GoTo Err_Handler

        Dim objTransactionDetails As New FarPoint.Win.Spread.SheetView
        Dim objDeductee As New FarPoint.Win.Spread.SheetView
        Dim objSpread As FarPoint.Win.Spread.FpSpread

        ' Answering No leaves before the cursor is changed or any grid is touched.
        If MsgBox("The report will be exported in Excel Format only." & vbCrLf & _
            "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ' Export takes the first visible grid in this order. When none is visible, nothing is
        ' written, but Exit_Sub still resets the wait cursor.
        If sprTransactionDetails.Visible Then
            objSpread = sprTransactionDetails
        ElseIf sprDeductee.Visible Then
            objSpread = sprDeductee
        ElseIf sprResult.Visible Then
            objSpread = sprResult
        ElseIf sprSalaryIncrementDetails.Visible Then
            objSpread = sprSalaryIncrementDetails
        ElseIf sprOtherClient.Visible Then
            objSpread = sprOtherClient
        Else
            GoTo Exit_Sub
        End If

        Dim objFile As New SaveFileDialog
        ' Only .xls is offered, and the chosen name is reworked below, so the file written may
        ' differ from the one typed.
        objFile.Filter = "Microsoft Excel Files (*.xls)|*.xls"
        objFile.FilterIndex = 1
        If objFile.ShowDialog = Windows.Forms.DialogResult.Cancel Then GoTo Exit_Sub
        Dim strFileName As String
        strFileName = objFile.FileName
        If Trim(strFileName) <> "" Then
            strFileName = My.Computer.FileSystem.GetName(strFileName)
            ' Keeps only the text before the first dot, so a chosen name "pay.tax.xls" becomes
            ' "pay" and is saved as "pay.xls" in the same folder.
            strFileName = Split(strFileName, ".")(0)
        End If
        ' The row header holds the serial numbers set by the filter handlers, and hiding it keeps
        ' them out of the exported table.
        objSpread.ActiveSheet.RowHeader.Visible = False
        ' Only the active sheet is written, and it is written as HTML. The next line renames it to
        ' .xls, so the file holds HTML table markup that Excel opens by its extension rather than
        ' a native workbook.
        objSpread.ActiveSheet.SaveHtml(My.Computer.FileSystem.GetParentPath(objFile.FileName) & "\" & strFileName & ".html")
        ' If a file with the target name already exists, the rename raises an error. Like any
        ' failure here, it goes to Err_Handler, which logs it and returns through Exit_Sub so the
        ' cursor is restored.
        Rename(My.Computer.FileSystem.GetParentPath(objFile.FileName) & "\" & strFileName & ".html", My.Computer.FileSystem.GetParentPath(objFile.FileName) & "\" & strFileName & ".xls")
        MsgBox("Report Successfully exported on " & My.Computer.FileSystem.GetParentPath(objFile.FileName) & "\" & strFileName & ".xls", MsgBoxStyle.Information)


Exit_Sub:
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - btnExport_Click", True)
        Resume Exit_Sub
    End Sub

#Region "Event handlers of the report tree, filters and grids"
    ''' <summary>
    ''' Runs the report of the selected node. The top-level group decides which report routine
    ''' builds it: employees, deductees (payees) or purchasers (other clients); the transfer and
    ''' salary projection nodes have their own routines.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Parent Is Nothing Then Exit Sub
        Dim strNode As String = UCase(TreeView1.SelectedNode.Text)
        Dim strGroup As String = UCase(TreeView1.SelectedNode.Parent.Text)
        If strNode.Contains("TRANSFER") And Not strGroup.Contains("EMPLOYEE") Then
            LoadTransferLogs()
        ElseIf strNode.Contains("PROJECTION") Then
            SalaryProjectionReport()
        ElseIf strGroup.Contains("DEDUCTEE") Or strGroup.Contains("PAYEE") Then
            FilterDeductee()
        ElseIf strGroup.Contains("PURCHASER") Or strGroup.Contains("CLIENT") Then
            FilterPurchaser()
        Else
            Select Case TreeView1.SelectedNode.Parent.Index
                Case 0 : FilterEmployee()
                Case 1 : FilterDeductee()
                Case 2 : FilterPurchaser()
                Case Else : FilterEmployee()
            End Select
        End If
    End Sub

    ''' <summary>The report on screen is built again for the changed filter.</summary>
    Private Sub RefreshCurrentReport()
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Parent Is Nothing Then Exit Sub
        TreeView1_AfterSelect(TreeView1, Nothing)
    End Sub

    Private Sub RefreshReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshReportToolStripMenuItem.Click
        RefreshCurrentReport()
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        RefreshCurrentReport()
    End Sub

    Private Sub cboFY_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFY.SelectedValueChanged
        RefreshCurrentReport()
    End Sub

    Private Sub cboFYMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFYMonth.SelectedIndexChanged
        RefreshCurrentReport()
    End Sub

    Private Sub chkIncludeLeftEmployee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeLeftEmployee.Click
        RefreshCurrentReport()
    End Sub

    ''' <summary>Amounts are shown with or without their fractions, and the report is built again.</summary>
    Private Sub ExcludeFractionInAllCoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeFractionInAllCoToolStripMenuItem.Click
        blnExcludeFraction = Not blnExcludeFraction
        ExcludeFractionInAllCoToolStripMenuItem.Checked = blnExcludeFraction
        RefreshCurrentReport()
    End Sub

    Private Sub butExportII_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExportII.Click
        btnExport_Click(sender, e)
    End Sub

    Private Sub txtBorderWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBorderWidth.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub sprResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprResult.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprResult, Keys.F)
        End If
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprResult, Keys.N)
        End If
    End Sub

    Private Sub sprDeductee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprDeductee.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprDeductee, Keys.F)
        End If
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprDeductee, Keys.N)
        End If
    End Sub

    Private Sub sprOtherClient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprOtherClient.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprOtherClient, Keys.F)
        End If
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprOtherClient, Keys.N)
        End If
    End Sub

    Private Sub sprSalaryIncrementDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprSalaryIncrementDetails.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprSalaryIncrementDetails, Keys.F)
        End If
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprSalaryIncrementDetails, Keys.N)
        End If
    End Sub

    Private Sub sprColumnList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprColumnList.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprColumnList, Keys.F)
        End If
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprColumnList, Keys.N)
        End If
    End Sub

    Private Sub Button2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(Button2)
        End If
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(Button2)
        End If
    End Sub

    Private Sub Button3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(Button3)
        End If
    End Sub

    Private Sub Button3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(Button3)
        End If
    End Sub

    Private Sub btbApplyReportSettings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btbApplyReportSettings.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btbApplyReportSettings)
        End If
    End Sub

    Private Sub btbApplyReportSettings_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btbApplyReportSettings.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btbApplyReportSettings)
        End If
    End Sub

    Private Sub btnExitReportSettings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExitReportSettings.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnExitReportSettings)
        End If
    End Sub

    Private Sub btnExitReportSettings_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExitReportSettings.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnExitReportSettings)
        End If
    End Sub

#End Region
End Class
