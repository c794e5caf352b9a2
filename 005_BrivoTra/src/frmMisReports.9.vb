#Region "Imports"
Imports System
Imports System.Data.SqlClient
#End Region

Partial Public Class frmMISReports
    Inherits System.Windows.Forms.Form

    Private Sub cboEmployeeList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmployeeList.SelectedIndexChanged
        ' Any runtime error in the rebuild jumps to Err_Handler, which logs it and resumes at
        ' Exit_Sub, so the error never escapes the event to the form.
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
        ' Err.Description carries the runtime error's text, and Resume Exit_Sub clears the error
        ' state so the form keeps running after the log entry.
        LogError(Err.Description, "frmMISReport - cboEmployeeList_ClickEvent", True)
        Resume Exit_Sub
    End Sub

    Private Sub cboPurchaserList_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Handles KeyPress of the lower joining-date box. The report is rebuilt only on Enter, so
    ''' typing a date character by character does not start a rebuild on each key.
    ''' </summary>
    Private Sub mskFromJoiningDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFromJoiningDate.KeyPress
        On Error GoTo Err_Handler

        ' Only Enter refreshes the report, and other keys reach the masked box unchanged.
        If Not Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then Exit Sub

        ' TreeView1_AfterSelect reads only TreeView1.SelectedNode and never its event args, so
        ' passing Nothing is enough to rebuild the report of the node already selected.
        TreeView1_AfterSelect(TreeView1, Nothing)

Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - mskFromJoiningDate_KeyPress", True)
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' Mirrors the from-date handler for the upper joining-date box, with the same Enter-only rule
    ''' and the same rebuild path.
    ''' </summary>
    Private Sub mskToJoiningDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskToJoiningDate.KeyPress
        On Error GoTo Err_Handler

        ' Asc of the typed character is 13 for Enter, which equals the numeric value of
        ' Keys.Enter, so only that key gets past this test.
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
        ' Logs under this button's own label and returns through Exit_Sub, so an error here does
        ' not leave the handler half-way.
        LogError(Err.Description, "frmMISReport - Button1_Click", True)
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' Changing the salary month rebuilds the current report. The month text also feeds the
    ''' payment-details and attendance-register headings built in
    ''' sprSalaryIncrementDetails_AutoFilteredColumn.
    ''' </summary>
    Private Sub cboSalaryMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSalaryMonth.SelectedIndexChanged
        On Error GoTo Err_Handler
        ' Index -1 means the selection was cleared, so no report is rebuilt.
        If cboSalaryMonth.SelectedIndex = -1 Then Exit Sub

        ' Uses the tree's AfterSelect handler as the single rebuild path, so the report routine
        ' chosen for the selected node runs again.
        TreeView1_AfterSelect(TreeView1, Nothing)

Exit_Sub:
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmMISReport - SetFontToolStripMenuItem_Click", True)
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' Runs after the user picks a value in a column's auto-filter on the shared grid. It first
    ''' rewrites lblReportHeading to name the filter, then renumbers the row header so the shown
    ''' rows read 1, 2, 3 with no gaps. strFilterStrings and intRowFilterSalaryIncrement are
    ''' form-level fields that this handler leaves set when it ends.
    ''' </summary>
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
            ' Every branch starts again from a base heading, so only the filter just changed is
            ' named, even when several columns are filtered at once.
            strFilterStrings = "List of Transferred Employees"
            ' The three built-in filter choices reset the heading to its base text and return
            ' before renumbering, so row-header serials and Tags stay as the last filter left
            ' them.
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                Me.lblReportHeading.Text = strFilterStrings
                ' Only this report clears intRowFilterSalaryIncrement before leaving on a reset
                ' choice. The other reports' reset branches keep the rows stored by the previous
                ' filter.
                intRowFilterSalaryIncrement = Nothing
                Exit Sub
            Else
                ' Columns not listed here leave the heading at its base text, while the rows are
                ' still renumbered below.
                If e.Column = 2 Then
                    ' Each column number maps to one caption. For example, value X in column 2
                    ' gives "List of Transferred Employees  From Branch : X", with two spaces
                    ' because Space(1) adds one before the caption's own leading space.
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
            ' Here the column numbers sit one place to the right of the transfer report from
            ' column 3 on, because column 2 holds the former employer.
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
            ' The base heading joins this form's salary month with the financial year chosen on
            ' frmOrganisationIndex. Both are read at the moment the filter changes.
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
                ' This report appends the filter value after " for " whatever column was filtered,
                ' because there is no column test here.
                strFilterStrings = strFilterStrings & " for " & e.FilterString
                Me.lblReportHeading.Text = strFilterStrings
            End If
        ElseIf TreeView1.SelectedNode.Text = "Employeewise TDS Report" Then
            ' The TDS heading carries the financial year, and a filter value in any column is read
            ' as an employee name.
            strFilterStrings = "TDS Summary Report for F.Y." & frmOrganisationIndex.cboFinancialYear.Text
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                Me.lblReportHeading.Text = strFilterStrings
                Exit Sub
            Else
                strFilterStrings = strFilterStrings & " of Employee " & e.FilterString
                Me.lblReportHeading.Text = strFilterStrings
            End If
        ElseIf TreeView1.SelectedNode.Index = 38 Then
            strFilterStrings = "Employeewise Y-to-D Salary Summary of F.Y." & frmOrganisationIndex.cboFinancialYear.Text
            If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
                Me.lblReportHeading.Text = strFilterStrings
                Exit Sub
            Else
                ' The filtered heading is built afresh and puts the filter value where the base
                ' heading has the word Employeewise.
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
                ' The filter value goes between "of" and the month. The four-character year suffix
                ' is read from the heading before this handler replaces it on the next line.
                strFilterStrings = "Attendance Register of " & e.FilterString & " for " & cboSalaryMonth.Text & Space(1) & Microsoft.VisualBasic.Right(Me.lblReportHeading.Text, 4)
                Me.lblReportHeading.Text = strFilterStrings
            End If
        End If
        ' lngSrNo is the next serial to show, so the first filtered-in row always shows 1.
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
                    ' Tag marks each row as passing the filter ("1") or not ("0"), so code that
                    ' reads the row header can tell shown rows from filtered-out ones without
                    ' running the filter again.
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

    ''' <summary>
    ''' Follows the same heading and renumbering steps as the salary grid handler, for the deductee
    ''' and purchaser lists that share sprDeductee. The caption of the parent node picks the base
    ''' word of the heading.
    ''' </summary>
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
            ' Four columns name their filter. For example, "Resident" in column 4 gives "Deductee
            ' List  for Residential Status : Resident". Any other column keeps the base heading
            ' while its rows are still renumbered.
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

        ' The stored rows are cleared and then replaced by the current intersection of all active
        ' filters, so after a real filter value the field matches what the grid shows.
        intRowFilterDeductee = Nothing
        lngCnt = 0
        lngSrNo = 1
        intRows = e.Sheet.RowFilter.GetIntersectedFilteredInRows()
        intRowFilterDeductee = e.Sheet.RowFilter.GetIntersectedFilteredInRows()
        ' Only rows below NonEmptyRowCount are visited, so trailing blank rows keep whatever
        ' header text they had.
        With sprDeductee_Sheet1
            ' With filtered-in rows {1, 2} out of four, rows 1 and 2 show 1 and 2 and get Tag "1",
            ' while rows 0 and 3 get Tag "0" and keep their old serials.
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

    ''' <summary>
    ''' Handles filter changes on the client list grid. Columns 2, 9, 10 and 11 name Status, City,
    ''' District or State in the heading. Other columns keep the base "List of Client " text, but
    ''' their rows are still renumbered.
    ''' </summary>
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
            ' A reset choice drops the stored filtered-in rows for this grid before returning, so
            ' the row header is left untouched.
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
        ' The intersection is fetched twice, once for the local loop and once for the form field,
        ' and both hold the same row indices.
        intRows = e.Sheet.RowFilter.GetIntersectedFilteredInRows()
        intRowFilterOtherClient = e.Sheet.RowFilter.GetIntersectedFilteredInRows()
        ' The inner scan stops at the first match. A row with no match is marked "0", and its
        ' visible serial text is not changed.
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

    ''' <summary>
    ''' Exports the grid on screen to a file ending in .xls. The grid is chosen by visibility,
    ''' written through SaveHtml, then renamed. butExportII_Click reuses this handler.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport1.Click
        On Error GoTo Err_Handler

        Dim objTransactionDetails As New FarPoint.Win.Spread.SheetView
        Dim objDeductee As New FarPoint.Win.Spread.SheetView
        Dim objSpread As FarPoint.Win.Spread.FpSpread

        ' Answering No leaves before the cursor is changed or any grid is touched.
        If MsgBox("The report will be exported in Excel Format only." & vbCrLf & _
            "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' The wait cursor is set only after the user confirms. Every later path, including errors
        ' through Resume, passes Exit_Sub, which restores the default cursor.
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
        ' Cancel jumps to Exit_Sub rather than using Exit Sub, so the wait cursor set above is
        ' reset.
        If objFile.ShowDialog = Windows.Forms.DialogResult.Cancel Then GoTo Exit_Sub
        Dim strFileName As String
        strFileName = objFile.FileName
        If Trim(strFileName) <> "" Then
            ' GetName drops the folder and leaves just the file name. The folder is taken again
            ' from objFile.FileName each time a path is built below.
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
        ' Rename raises an error if the target already exists, so an existing .xls of that name
        ' is deleted first. Any failure here goes to Err_Handler, which logs it and returns
        ' through Exit_Sub so the cursor is restored.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.GetParentPath(objFile.FileName) & "\" & strFileName & ".xls") Then
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.GetParentPath(objFile.FileName) & "\" & strFileName & ".xls")
        End If
        Rename(My.Computer.FileSystem.GetParentPath(objFile.FileName) & "\" & strFileName & ".html", My.Computer.FileSystem.GetParentPath(objFile.FileName) & "\" & strFileName & ".xls")
        ' The message shows the final .xls path, which may differ from the name typed in the
        ' dialog.
        MsgBox("Report Successfully exported on " & My.Computer.FileSystem.GetParentPath(objFile.FileName) & "\" & strFileName & ".xls", MsgBoxStyle.Information)


Exit_Sub:
        ' This label is reached from every path after the wait cursor is set, so the cursor is
        ' always put back here.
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
        ' With nothing selected SelectedNode is Nothing, and a top-level group node has no parent.
        ' Both checks are needed so that only child nodes run a report.
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Parent Is Nothing Then Exit Sub
        ' Captions are upper-cased so the Contains tests below match whatever the case of the node
        ' text.
        Dim strNode As String = UCase(TreeView1.SelectedNode.Text)
        Dim strGroup As String = UCase(TreeView1.SelectedNode.Parent.Text)
        ' A node whose caption mentions transfer goes to LoadTransferLogs only when its group's
        ' caption lacks EMPLOYEE. Under an employee group it falls through to the later tests. The
        ' transfer and projection tests run before the group tests, so they win over them.
        If strNode.Contains("TRANSFER") And Not strGroup.Contains("EMPLOYEE") Then
            LoadTransferLogs()
        ElseIf strNode.Contains("PROJECTION") Then
            SalaryProjectionReport()
        ElseIf strGroup.Contains("DEDUCTEE") Or strGroup.Contains("PAYEE") Then
            FilterDeductee()
        ElseIf strGroup.Contains("PURCHASER") Or strGroup.Contains("CLIENT") Then
            FilterPurchaser()
        Else
            ' When no caption test matches, the parent's position decides: the first group builds
            ' employees, the second deductees, the third purchasers, and any later group
            ' employees.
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
        ' Filter controls can change during form load or while a group node is selected, and this
        ' guard skips the rebuild then. Every filter handler below shares this path.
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
        ' The flag is flipped and the menu tick is set from it, so the two stay in step however
        ' many times the item is clicked.
        blnExcludeFraction = Not blnExcludeFraction
        ExcludeFractionInAllCoToolStripMenuItem.Checked = blnExcludeFraction
        RefreshCurrentReport()
    End Sub

    Private Sub butExportII_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExportII.Click
        ' Gives a second button the same export flow, with its confirmation, grid choice and file
        ' handling.
        btnExport_Click(sender, e)
    End Sub

    Private Sub txtBorderWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBorderWidth.KeyPress
        ' Only digits and control keys such as Backspace reach the box. Any other key is marked
        ' handled and dropped, which keeps the text readable by Val in ApplyCellFormat.
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub sprResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprResult.KeyDown
        ' Ctrl+F passes Keys.F to TPFormMain.SearchInSpreadSheet for this grid.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprResult, Keys.F)
        End If
        ' The N test ignores modifiers, so N alone as well as with Ctrl or Shift sends Keys.N.
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprResult, Keys.N)
        End If
    End Sub

    ''' <summary>
    ''' Same key scheme as sprResult_KeyDown, here for the grid shared by deductee and purchaser
    ''' lists.
    ''' </summary>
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
        ' The hover effect comes from frmAttaindenceRegForm and applies only while the colour
        ' theme flag is on. Otherwise the button keeps its standard look.
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(Button2)
        End If
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        ' Undoes the hover effect through the matching routine on the same form, again only while
        ' the theme flag is on.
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

#Region "Event handlers of the print settings"
    ''' <summary>The paper sizes of the chosen printer, each as "name | width | height" (hundredths of an inch).</summary>
    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        ' The paper list is cleared first, so a cleared printer selection or a printer whose sizes
        ' cannot be read leaves no sizes from the previous printer.
        cboPaperSize1.Items.Clear()
        If cboPrinter.SelectedIndex = -1 Then Exit Sub
        Try
            ' Setting PrinterName on a fresh PrinterSettings makes PaperSizes list that printer's
            ' sizes. Any failure while reading them is caught and logged.
            Dim objPrinter As New System.Drawing.Printing.PrinterSettings
            objPrinter.PrinterName = cboPrinter.Text
            For Each objSize As System.Drawing.Printing.PaperSize In objPrinter.PaperSizes
                cboPaperSize1.Items.Add(objSize.PaperName & " | " & objSize.Width.ToString & " | " & objSize.Height.ToString)
            Next
        Catch ex As Exception
            LogError(ex.Message, "cboPrinter_SelectedIndexChanged", True)
        End Try
    End Sub

    Private Sub cboPaperSize1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaperSize1.SelectedIndexChanged
        ' For example, "A4 | 827 | 1169" splits into three parts, giving width 827 and height 1169
        ' after Trim. Text with fewer than three parts, such as the empty text after the list is
        ' cleared, changes nothing.
        Dim strSize() As String = Split(cboPaperSize1.Text, "|")
        If strSize.Length >= 3 Then
            txtPaperWidth.Text = Trim(strSize(1))
            txtPaperHeight.Text = Trim(strSize(2))
        End If
    End Sub

    Private Sub optAllPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllPages.CheckedChanged
        ' The page boxes can be edited only when a page range is chosen.
        txtPageFrom.Enabled = Not optAllPages.Checked
        txtPageTo.Enabled = Not optAllPages.Checked
    End Sub

    ''' <summary>Prints the report with the settings chosen.</summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' A range is rejected when its start is zero or less or its end is before its start, so 3
        ' to 2 fails and 2 to 2 passes. With All pages chosen the boxes are not checked.
        If optPageRange.Checked And (Val(txtPageFrom.Text) <= 0 Or Val(txtPageTo.Text) < Val(txtPageFrom.Text)) Then
            MsgBox("Enter a valid page range.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The panel is hidden before printing starts, so it is out of the way while btnPrint_Click
        ' runs.
        grpPrintSetting.Visible = False
        btnPrint_Click(sender, e)
    End Sub

    Private Sub btnPrintCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintCancel.Click
        grpPrintSetting.Visible = False
    End Sub

    ''' <summary>Offers the installed printers and shows the print settings.</summary>
    Private Sub butPrintSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintSetting.Click
        ' The printer list is rebuilt each time the panel opens, so the choice reflects the
        ' printers installed now.
        cboPrinter.Items.Clear()
        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(strPrinter)
        Next
        ' Selecting the first printer raises cboPrinter_SelectedIndexChanged, which fills the
        ' paper sizes for it.
        If cboPrinter.Items.Count > 0 Then cboPrinter.SelectedIndex = 0
        ' Called directly because CheckedChanged fires only on a change, and without this call the
        ' page boxes could keep an outdated enabled state.
        optAllPages_CheckedChanged(sender, e)
        grpPrintSetting.Visible = True
        grpPrintSetting.BringToFront()
    End Sub
#End Region

#Region "Event handlers of the report structure and grouping settings"
    ''' <summary>The grid that shows the report on screen.</summary>
    Private Function VisibleReportGrid() As FarPoint.Win.Spread.FpSpread
        ' The first visible grid in this order wins. If none of the four is visible, sprResult is
        ' returned even when hidden, so a grid is returned in every case.
        For Each sprGrid As FarPoint.Win.Spread.FpSpread In New FarPoint.Win.Spread.FpSpread() {sprDeductee, sprSalaryIncrementDetails, sprTransactionDetails, sprOtherClient}
            If sprGrid.Visible Then Return sprGrid
        Next
        Return sprResult
    End Function

    ''' <summary>
    ''' Lists the columns of the report on screen (name, shown, width) to be set, with the row
    ''' height and font size saved for the report.
    ''' </summary>
    Private Sub mnuCustomizeReportStructure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCustomizeReportStructure.Click, btnCustomizeReportStructure.Click
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Parent Is Nothing Then
            MsgBox("Select the report first.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim shtReport As FarPoint.Win.Spread.SheetView = VisibleReportGrid.ActiveSheet
        ' Setting RowCount to 0 first empties the list, so no values from an earlier report remain
        ' when one row is made per report column.
        sprColumnList_Sheet1.RowCount = 0
        sprColumnList_Sheet1.RowCount = shtReport.ColumnCount
        For intCol As Integer = 0 To shtReport.ColumnCount - 1
            ' Row i of the list describes column i of the report, and sprColumnList_EditChange
            ' relies on this matching.
            sprColumnList_Sheet1.Cells(intCol, 0).Text = shtReport.Columns(intCol).Label
            sprColumnList_Sheet1.Cells(intCol, 1).Value = shtReport.Columns(intCol).Visible
            sprColumnList_Sheet1.Cells(intCol, 2).Text = CInt(shtReport.Columns(intCol).Width).ToString
        Next
        ' Saved settings are keyed by the parent's index and the node's index, the same pair that
        ' btbApplyReportSettings_Click writes.
        Dim drSaved() As DataRow = dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString)
        ' The boxes are blanked first, so a report with nothing saved shows empty boxes rather
        ' than the last report's values.
        txtRowHeight.Text = ""
        cboReportFont.Text = ""
        ' Only the first matching row is read, since btbApplyReportSettings_Click copies the same
        ' row height and font into every saved row of a report.
        If drSaved.Length > 0 AndAlso dsReportStructure.Tables(0).Columns.Contains("ReportRowHeight") Then
            If Not IsDBNull(drSaved(0)("ReportRowHeight")) Then txtRowHeight.Text = drSaved(0)("ReportRowHeight").ToString
            If Not IsDBNull(drSaved(0)("ReportFont")) Then cboReportFont.Text = drSaved(0)("ReportFont").ToString
        End If
        grpReportSettings.Visible = True
        grpReportSettings.BringToFront()
    End Sub

    ''' <summary>A column ticked or unticked, or given a width, shows so at once in the report.</summary>
    Private Sub sprColumnList_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprColumnList.EditChange, sprColumnList.ButtonClicked
        Dim shtReport As FarPoint.Win.Spread.SheetView = VisibleReportGrid.ActiveSheet
        ' The list can hold more rows than the grid has columns if another grid became visible
        ' after the list was filled, and such rows are ignored.
        If e.Row < 0 Or e.Row >= shtReport.ColumnCount Then Exit Sub
        ' The tick cell's value is compared with True, so an empty cell counts as hidden.
        shtReport.Columns(e.Row).Visible = (sprColumnList_Sheet1.Cells(e.Row, 1).Value = True)
        ' A width of 0, or text that Val reads as 0, leaves the column's width unchanged.
        If Val(sprColumnList_Sheet1.Cells(e.Row, 2).Text) > 0 Then shtReport.Columns(e.Row).Width = Val(sprColumnList_Sheet1.Cells(e.Row, 2).Text)
    End Sub

    Private Sub txtRowHeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRowHeight.TextChanged
        ' Val reads the leading number, so "18" and "18 px" both give 18, while blank or zero text
        ' does nothing.
        If Val(txtRowHeight.Text) <= 0 Then Exit Sub
        Dim shtReport As FarPoint.Win.Spread.SheetView = VisibleReportGrid.ActiveSheet
        ' Only rows up to NonEmptyRowCount get the new height.
        For intRow As Integer = 0 To shtReport.NonEmptyRowCount - 1
            shtReport.Rows(intRow).Height = Val(txtRowHeight.Text)
        Next
    End Sub

    Private Sub cboReportFont_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReportFont.TextChanged
        If Val(cboReportFont.Text) <= 0 Then Exit Sub
        Dim sprReportGrid As FarPoint.Win.Spread.FpSpread = VisibleReportGrid()
        ' Only the size changes. The grid's font name and style are kept, and the size is in
        ' points, so "10.5" gives 10.5 pt.
        sprReportGrid.Font = New Font(sprReportGrid.Font.Name, CSng(Val(cboReportFont.Text)), sprReportGrid.Font.Style, GraphicsUnit.Point, 0)
    End Sub

    ''' <summary>
    ''' Saves the column settings of the report as its [Report Structure Settings] rows (in place of
    ''' the saved ones), which the report applies each time it is built.
    ''' </summary>
    Private Sub btbApplyReportSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btbApplyReportSettings.Click
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Parent Is Nothing Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The delete runs first so the inserts below replace, rather than add to, this
            ' report's saved rows for the current intDeductorAssesseeNo.
            Dim cmdSettings As New SqlCommand("Delete From [Report Structure Settings] Where DeductorAssesseeNo=@DeductorAssesseeNo And ReportParentID=@ReportParentID And ReportID=@ReportID", cnTpForms)
            cmdSettings.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            cmdSettings.Parameters.AddWithValue("@ReportParentID", TreeView1.SelectedNode.Parent.Index)
            cmdSettings.Parameters.AddWithValue("@ReportID", TreeView1.SelectedNode.Index)
            cmdSettings.ExecuteNonQuery()
            ' StrSql is a form-level field. It holds the insert text for the loop and is set to
            ' Nothing in Finally.
            StrSql = "Insert Into [Report Structure Settings] (DeductorAssesseeNo,ReportParentID,ReportID,ColumnName,ColumnVisibleValue,ColumnWidth,ReportRowHeight,ReportFont)" & _
                     " Values (@DeductorAssesseeNo,@ReportParentID,@ReportID,@ColumnName,@ColumnVisibleValue,@ColumnWidth,@ReportRowHeight,@ReportFont)"
            For intRow As Integer = 0 To sprColumnList_Sheet1.RowCount - 1
                ' Rows with a blank name are skipped. Every other row gets its own command with
                ' the same report key, and the row height and font are copied into each of them.
                If Trim(sprColumnList_Sheet1.Cells(intRow, 0).Text) <> "" Then
                    cmdSettings = New SqlCommand(StrSql, cnTpForms)
                    cmdSettings.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                    cmdSettings.Parameters.AddWithValue("@ReportParentID", TreeView1.SelectedNode.Parent.Index)
                    cmdSettings.Parameters.AddWithValue("@ReportID", TreeView1.SelectedNode.Index)
                    cmdSettings.Parameters.AddWithValue("@ColumnName", sprColumnList_Sheet1.Cells(intRow, 0).Text)
                    cmdSettings.Parameters.AddWithValue("@ColumnVisibleValue", sprColumnList_Sheet1.Cells(intRow, 1).Value = True)
                    ' CInt(Val(...)) turns blank text into 0, and that 0 is stored as it is.
                    cmdSettings.Parameters.AddWithValue("@ColumnWidth", CInt(Val(sprColumnList_Sheet1.Cells(intRow, 2).Text)))
                    cmdSettings.Parameters.AddWithValue("@ReportRowHeight", CInt(Val(txtRowHeight.Text)))
                    cmdSettings.Parameters.AddWithValue("@ReportFont", CInt(Val(cboReportFont.Text)))
                    cmdSettings.ExecuteNonQuery()
                End If
            Next
            ' The cached settings are reloaded so that mnuCustomizeReportStructure_Click reads the
            ' values just written.
            dsReportStructure.Clear()
            adReportStructure.Fill(dsReportStructure, "ReportStructureSettings")
            ' The panel closes only when every statement succeeded. On an error it stays open
            ' after the error is logged.
            grpReportSettings.Visible = False
        Catch ex As Exception
            LogError(ex.Message, "btbApplyReportSettings_Click", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnExitReportSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitReportSettings.Click
        grpReportSettings.Visible = False
    End Sub

    ''' <summary>The grouping boxes and their ReportGrouping values; one box is ticked at a time.</summary>
    Private Function GroupingBoxes() As CheckBox()
        ' A box's position here plus one is its stored grouping value, so chkDepartment is 1 and
        ' chkGroup is 6. Both mnuCustomizeReportGrouping_Click and btnSaveG_Click rely on this
        ' order.
        Return New CheckBox() {chkDepartment, chkDesignation, chkClass, chkEmployementType, chkWorkingAT, chkGroup}
    End Function

    ''' <summary>
    ''' Unticks every box except the one clicked, so the boxes act like option buttons.
    ''' chkPaymentMode takes part in this but is not in GroupingBoxes, so btnSaveG_Click never
    ''' stores it.
    ''' </summary>
    Private Sub GroupingBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDepartment.Click, chkDesignation.Click, chkClass.Click, chkEmployementType.Click, chkWorkingAT.Click, chkGroup.Click, chkPaymentMode.Click
        For Each chkBox As CheckBox In GroupingBoxes()
            If Not chkBox Is sender Then chkBox.Checked = False
        Next
        If Not chkPaymentMode Is sender Then chkPaymentMode.Checked = False
    End Sub

    ''' <summary>Shows the grouping of the selected report, as saved (department-wise when none is saved).</summary>
    Private Sub mnuCustomizeReportGrouping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCustomizeReportGrouping.Click
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Parent Is Nothing Then
            MsgBox("Select the report first.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This default applies when nothing is saved for the report or the saved value is null.
        Dim intOrder As Integer = ReportGrouping.DeprtmentWise
        Dim drSaved() As DataRow = dsReportGrouping.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString)
        If drSaved.Length > 0 AndAlso Not IsDBNull(drSaved(0)("intGroupingOrder")) Then intOrder = drSaved(0)("intGroupingOrder")
        Dim chkBoxes() As CheckBox = GroupingBoxes()
        For intBox As Integer = 0 To chkBoxes.Length - 1
            ' Only the box whose position plus one equals the saved value is ticked. A value
            ' outside 1 to 6 ticks none.
            chkBoxes(intBox).Checked = (intBox + 1 = intOrder)
        Next
        chkPaymentMode.Checked = False
        grpReportGroupingCriteria.Visible = True
        grpReportGroupingCriteria.BringToFront()
    End Sub

    ''' <summary>Saves the ticked grouping for the selected report and builds the report again.</summary>
    Private Sub btnSaveG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveG.Click
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Parent Is Nothing Then Exit Sub
        Dim intOrder As Integer = 0
        Dim chkBoxes() As CheckBox = GroupingBoxes()
        For intBox As Integer = 0 To chkBoxes.Length - 1
            ' If several boxes were ticked, the last one wins, though clicking normally leaves
            ' only one ticked.
            If chkBoxes(intBox).Checked Then intOrder = intBox + 1
        Next
        If intOrder = 0 Then
            MsgBox("Select the grouping for the report.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            ' The delete and the insert run as one batch in a single command, replacing the
            ' report's saved grouping.
            StrSql = "Delete From [Report Grouping Conditions] Where DeductorAssesseeNo=@DeductorAssesseeNo And ReportParentID=@ReportParentID And ReportID=@ReportID" & vbCrLf & _
                     "Insert Into [Report Grouping Conditions] (DeductorAssesseeNo,ReportParentID,ReportID,intGroupingOrder) Values (@DeductorAssesseeNo,@ReportParentID,@ReportID,@intGroupingOrder)"
            Dim cmdGrouping As New SqlCommand(StrSql, cnTpForms)
            cmdGrouping.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            cmdGrouping.Parameters.AddWithValue("@ReportParentID", TreeView1.SelectedNode.Parent.Index)
            cmdGrouping.Parameters.AddWithValue("@ReportID", TreeView1.SelectedNode.Index)
            cmdGrouping.Parameters.AddWithValue("@intGroupingOrder", intOrder)
            cmdGrouping.ExecuteNonQuery()
            dsReportGrouping.Clear()
            adReportGrouping.Fill(dsReportGrouping, "ReportGrouping")
        Catch ex As Exception
            LogError(ex.Message, "btnSaveG_Click", True)
            ' On failure the handler returns after logging. Finally still clears StrSql, and the
            ' panel stays open with no rebuild.
            Exit Sub
        Finally
            StrSql = Nothing
        End Try
        grpReportGroupingCriteria.Visible = False
        ' The report is rebuilt so the newly saved grouping takes effect at once.
        RefreshCurrentReport()
    End Sub

    Private Sub btnCLoseGruping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLoseGruping.Click
        grpReportGroupingCriteria.Visible = False
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' A report counts as selected only when the node has a parent. The three items that need
        ' one are disabled otherwise, matching the guards in their handlers.
        Dim blnReport As Boolean = Not (TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Parent Is Nothing)
        mnuCustomizeReportStructure.Enabled = blnReport
        mnuCustomizeReportGrouping.Enabled = blnReport
        RefreshReportToolStripMenuItem.Enabled = blnReport
    End Sub
#End Region

#Region "Event handlers of the cell format settings"
    ''' <summary>
    ''' Formats the selected cells of the report: font family, size and style, alignment, text
    ''' colour (the cell colour button), fill colour and a border of the chosen sides, width and
    ''' colour. Values not chosen are left as they are.
    ''' </summary>
    Private Sub ApplyCellFormat()
        Dim shtReport As FarPoint.Win.Spread.SheetView = VisibleReportGrid().ActiveSheet
        ' Each selected range is formatted on its own, so several separate selections all take the
        ' same settings.
        For Each crSelected As FarPoint.Win.Spread.CellRange In shtReport.GetSelections()
            Dim intRow As Integer = Math.Max(crSelected.Row, 0)
            Dim intCol As Integer = Math.Max(crSelected.Column, 0)
            ' A negative Row means whole columns are selected. For example, selecting all of
            ' column 3 gives Row -1 and Column 3, which becomes rows 0 to RowCount-1 of column 3.
            Dim intRows As Integer = IIf(crSelected.Row < 0, shtReport.RowCount, Math.Max(1, crSelected.RowCount))
            Dim intCols As Integer = IIf(crSelected.Column < 0, shtReport.ColumnCount, Math.Max(1, crSelected.ColumnCount))
            ' A sheet with no rows or columns gives an empty range, which is skipped.
            If intRows <= 0 Or intCols <= 0 Then Continue For
            Dim objCells As FarPoint.Win.Spread.Cell = shtReport.Cells(intRow, intCol, intRow + intRows - 1, intCol + intCols - 1)
            Dim fntCell As Font = objCells.Font
            ' A blank font name or a size that is not positive falls back to the range's current
            ' font, so only the values chosen change.
            Dim strFamily As String = IIf(Trim(cboCellFont.Text) = "", fntCell.FontFamily.Name, Trim(cboCellFont.Text))
            Dim sngSize As Single = IIf(Val(cboCellFontSize.Text) > 0, CSng(Val(cboCellFontSize.Text)), fntCell.Size)
            Dim styCell As FontStyle = fntCell.Style
            ' A style text replaces the style wholly. "Bold Italic" gives Bold and Italic and
            ' drops any underline the cells had.
            If Trim(cboCellStyle.Text) <> "" Then
                styCell = FontStyle.Regular
                If UCase(cboCellStyle.Text).Contains("BOLD") Then styCell = styCell Or FontStyle.Bold
                If UCase(cboCellStyle.Text).Contains("ITALIC") Then styCell = styCell Or FontStyle.Italic
                If UCase(cboCellStyle.Text).Contains("UNDERLINE") Then styCell = styCell Or FontStyle.Underline
            End If
            objCells.Font = New Font(strFamily, sngSize, styCell)
            ' Blank or unknown alignment text leaves the alignment as it is. Both spellings of
            ' centre are accepted.
            Select Case UCase(Trim(cboCellHorizontalAlighment.Text))
                Case "LEFT" : objCells.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                Case "CENTER", "CENTRE" : objCells.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                Case "RIGHT" : objCells.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            End Select
            Select Case UCase(Trim(cboCellVerticalAlignment.Text))
                Case "TOP" : objCells.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                Case "CENTER", "CENTRE" : objCells.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                Case "BOTTOM" : objCells.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            End Select
            ' A Tag of Nothing means no colour has been picked on that button, so that colour is
            ' left alone.
            If btnCellColor.Tag IsNot Nothing Then objCells.ForeColor = CType(btnCellColor.Tag, Color)
            If btnFillColor.Tag IsNot Nothing Then objCells.BackColor = CType(btnFillColor.Tag, Color)
            ' "None" removes the border and blank text leaves it. Any other text draws a line
            ' border on the ticked sides, at least 1 wide, and black unless a border colour was
            ' picked.
            If UCase(Trim(cboCellBorderStyle.Text)) = "NONE" Then
                objCells.Border = Nothing
            ElseIf Trim(cboCellBorderStyle.Text) <> "" Then
                Dim clrBorder As Color = IIf(btnBorderColor.Tag Is Nothing, Color.Black, btnBorderColor.Tag)
                objCells.Border = New FarPoint.Win.LineBorder(clrBorder, Math.Max(1, CInt(Val(txtBorderWidth.Text))), chkLeft.Checked, chkTop.Checked, chkRight.Checked, chkBottom.Checked)
            End If
        Next
    End Sub

    ''' <summary>Asks for a colour, shows it on the button and keeps it in the button's Tag.</summary>
    Private Sub PickFormatColor(ByVal btnColor As Button)
        Dim dlgColor As New ColorDialog
        ' Cancel leaves the button's colour and Tag as they were.
        If dlgColor.ShowDialog() <> DialogResult.OK Then Exit Sub
        btnColor.BackColor = dlgColor.Color
        btnColor.Tag = dlgColor.Color
        ' The new colour is applied at once to the current selection.
        ApplyCellFormat()
    End Sub

    Private Sub btnCellColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCellColor.Click
        PickFormatColor(btnCellColor)
    End Sub

    Private Sub btnFillColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillColor.Click
        PickFormatColor(btnFillColor)
    End Sub

    Private Sub btnBorderColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorderColor.Click
        PickFormatColor(btnBorderColor)
    End Sub

    ''' <summary>
    ''' Every format control shares this handler, so each change reformats the selected cells
    ''' immediately.
    ''' </summary>
    Private Sub CellFormat_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCellFont.SelectedIndexChanged, cboCellStyle.SelectedIndexChanged, cboCellHorizontalAlighment.SelectedIndexChanged, cboCellVerticalAlignment.SelectedIndexChanged, cboCellBorderStyle.SelectedIndexChanged, txtBorderWidth.TextChanged, cboCellFontSize.TextChanged
        ApplyCellFormat()
    End Sub
#End Region

    ''' <summary>Shows the format settings for the selected cells of the report, with the installed fonts.</summary>
    Private Sub FormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatToolStripMenuItem.Click, btnFormat.Click
        ' The installed font families are listed only the first time the panel opens.
        If cboCellFont.Items.Count = 0 Then
            For Each ffFamily As FontFamily In FontFamily.Families
                cboCellFont.Items.Add(ffFamily.Name)
            Next
        End If
        grpFormatCells.Visible = True
        grpFormatCells.BringToFront()
    End Sub

    ''' <summary>The format is applied as each setting changes, so either button only closes the settings.</summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button3.Click
        grpFormatCells.Visible = False
    End Sub
End Class
