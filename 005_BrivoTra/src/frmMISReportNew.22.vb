' These handlers drive the salary reports on a shared spreadsheet. Each one records ParentTag and
' ChildTag from the clicked menu item, calls FormDisplaySetting and sets up the filter controls
' before filling the sheet. The yearly summary builds a two-row header of month column pairs plus
' a grand total. It fills one sheet row per branch from a grouped salary query, then applies
' column visibility and width rules from dsReportStructure. The two monthly handlers only show and
' position the branch and month filters, clear both selections and hand over to
' SalaryAndPaymentDetails.
Imports System.Data.SqlClient

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Private Sub YearlySalarySummaryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YearlySalarySummaryToolStripMenuItem1.Click
        Dim intRowCtr As Integer
        Dim intColumnCtr As Integer
        Dim strColumnName As String

        ' Any error jumps to L0, which closes the reader, restores the cursor and shows the error
        ' message. The sheet is left partly filled.
        On Error GoTo L0

        ' Both tags are later combined into the dsReportStructure filters, so they must be set
        ' before the column visibility step runs.
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = YearlySalarySummaryToolStripMenuItem1.Tag

        Call FormDisplaySetting()

        chkIncludeLeftEmployee.Visible = False

        Me.Cursor = Cursors.WaitCursor

        ' strMonth is reused further down as the previous branch name, not as a month.
        strMonth = ""
        sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

        Call ReportHeaderPanelSetting("Salary Summary For F.Y." & frmOrganisationIndex.cboFinancialYear.Text)

        ' Dropping the count to zero first discards the previous report's columns before 50 fresh
        ' ones are created; rows are reset the same way.
        sprReport_Sheet1.ColumnCount = 0
        sprReport_Sheet1.ColumnCount = 50

        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 50

        sprReport_Sheet1.RowHeader.Visible = False
        sprReport_Sheet1.ColumnHeader.Visible = True

        sprReport_Sheet1.ColumnHeader.RowCount = 2

        sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Institution / Branch"
        sprReport_Sheet1.Columns(0).AllowAutoFilter = True

        sprReport_Sheet1.ColumnHeader.Rows(0).Height = 20
        sprReport_Sheet1.ColumnHeader.Rows(1).Height = 25

        Call LoadMonthCombo(False)

        ' Column 0 holds the branch, and each month takes a pair starting at 1: staff count, then
        ' salary. With 12 months, the pairs start at 1, 3 and so on up to 23, and the grand total
        ' lands on 25 and 26.
        intColumnCtr = 1
        For intRowCtr = 0 To cboMonth.Items.Count - 1
            ' This widens the sheet by two only when a pair would reach the last column, so the 50
            ' starting columns cover 24 months before growth is needed.
            If intColumnCtr >= sprReport_Sheet1.ColumnCount - 1 Then
                sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
            End If

            sprReport_Sheet1.ColumnHeader.Cells(0, intColumnCtr).ColumnSpan = 2
            sprReport_Sheet1.ColumnHeader.Cells(0, intColumnCtr).Text = cboMonth.Items(intRowCtr)
            sprReport_Sheet1.ColumnHeader.Cells(1, intColumnCtr).Text = "No.of Staff"
            sprReport_Sheet1.ColumnHeader.Cells(1, intColumnCtr + 1).Text = "Salary Paid"

            sprReport_Sheet1.Columns(intColumnCtr).Width = sprReport_Sheet1.Columns(intColumnCtr).GetPreferredWidth
            sprReport_Sheet1.Columns(intColumnCtr + 1).Width = sprReport_Sheet1.Columns(intColumnCtr + 1).GetPreferredWidth

            intColumnCtr = intColumnCtr + 2
        Next
        If intColumnCtr >= sprReport_Sheet1.ColumnCount - 1 Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
        End If

        sprReport_Sheet1.ColumnHeader.Cells(0, intColumnCtr).ColumnSpan = 2
        sprReport_Sheet1.ColumnHeader.Cells(0, intColumnCtr).Text = "Grand Total"
        sprReport_Sheet1.ColumnHeader.Cells(1, intColumnCtr).Text = "No.of Staff"
        sprReport_Sheet1.ColumnHeader.Cells(1, intColumnCtr + 1).Text = "Amount Paid"

        sprReport_Sheet1.Columns(intColumnCtr).Width = sprReport_Sheet1.Columns(intColumnCtr).GetPreferredWidth
        sprReport_Sheet1.Columns(intColumnCtr + 1).Width = sprReport_Sheet1.Columns(intColumnCtr + 1).GetPreferredWidth

        ' Trimming here makes the last two columns exactly the grand total pair, which the fill
        ' loop addresses as ColumnCount - 2 and ColumnCount - 1.
        sprReport_Sheet1.ColumnCount = intColumnCtr + 2

        ' The "-1" marker cannot equal a real branch, so the first record always opens a row, and
        ' the increment from -1 makes that row 0.
        strMonth = "-1"
        intRowCtr = -1

        ' The query counts employees and sums gross salary per branch and month, joining salary
        ' rows to this deductor's employees.
        StrSql = "Select Count(EmployeeID),Sum(GrossSalary),A.Branch,SalMonth " & _
                 "From [Monthly Salary Details] Join (Select EmployeeId AS MasterID,Branch From " & _
                 " [EmployeeInfo] Where DeductorId=@DeductorId"
        ' Only the two listed RUSDA modes narrow the employee set; any other value leaves ERUA
        ' unfiltered.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"

            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql = StrSql & " And ERUA=0"
        End Select

        If Not sqlReaderTPForms Is Nothing Then
            sqlReaderTPForms.Close()
        End If

        StrSql = StrSql & ") A On EmployeeID=A.MasterID Where DeductorAssesseeNo=@DeductorAssesseeNo  And SalMonth Is Not Null And SalMonth <> ''" & _
                          " And FY =@FY " & _
                          " Group By A.Branch,SalMonth Order By A.Branch,SalMonth"

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        ' FY is matched against only the first four characters of strFinancialYear.
        sqlCmdTPForms.Parameters.AddWithValue("@FY", strFinancialYear.Substring(0, 4))
        ' A timeout of zero lets the query run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0

        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        If sqlReaderTPForms.HasRows = True Then
            Do While sqlReaderTPForms.Read
                ' Rows arrive ordered by branch, so a new sheet row starts only when the branch
                ' changes. A null branch is treated as an empty name.
                If strMonth <> IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch")) Then
                    intRowCtr = intRowCtr + 1
                    ' One row is added whenever the counter reaches the last row, so a spare row
                    ' always remains at the bottom.
                    If intRowCtr >= sprReport_Sheet1.RowCount - 1 Then
                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                    End If

                    sprReport_Sheet1.Cells(intRowCtr, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch"))
                End If
                strMonth = IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch"))

                ' ColumnCount - 4 is the first column of the last month pair, which is 23 in the
                ' 27-column example. Month names are compared trimmed and upper-cased, and a
                ' record whose month matches no header is dropped.
                For intColumnCtr = 1 To sprReport_Sheet1.ColumnCount - 4 Step 2
                    If Trim(UCase(sprReport_Sheet1.ColumnHeader.Cells(0, intColumnCtr).Text)) = Trim(UCase(sqlReaderTPForms("SalMonth"))) Then
                        sprReport_Sheet1.Cells(intRowCtr, intColumnCtr).Text = IIf(IsDBNull(sqlReaderTPForms(0)), 0, sqlReaderTPForms(0))
                        sprReport_Sheet1.Cells(intRowCtr, intColumnCtr + 1).Text = IIf(IsDBNull(sqlReaderTPForms(1)), 0, sqlReaderTPForms(1))

                        ' Val turns an empty total cell into 0, so the first month added to a
                        ' branch simply starts the running grand total.
                        sprReport_Sheet1.Cells(intRowCtr, sprReport_Sheet1.ColumnCount - 2).Text = Val(sprReport_Sheet1.Cells(intRowCtr, sprReport_Sheet1.ColumnCount - 2).Text) + Val(sprReport_Sheet1.Cells(intRowCtr, intColumnCtr).Text)
                        sprReport_Sheet1.Cells(intRowCtr, sprReport_Sheet1.ColumnCount - 1).Text = Val(sprReport_Sheet1.Cells(intRowCtr, sprReport_Sheet1.ColumnCount - 1).Text) + Val(sprReport_Sheet1.Cells(intRowCtr, intColumnCtr + 1).Text)

                        Exit For
                    End If
                Next
            Loop
        End If
        sqlReaderTPForms.Close()

        sprReport_Sheet1.Columns(0).Width = sprReport_Sheet1.Columns(0).GetPreferredWidth

        'Column Visibility
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
            ' Each column's lookup name comes from its header. A single-header column uses the top
            ' text, as with "Institution / Branch". The first column of a pair becomes "Month -
            ' No.of Staff". The second, whose top cell is empty under the span, borrows the month
            ' from the column to its left as "Month-Salary Paid", with no spaces around the dash.
            For intColumnCtr = 0 To sprReport_Sheet1.ColumnCount - 1
                If sprReport_Sheet1.ColumnHeader.Cells(1, intColumnCtr).Text = "" Then
                    strColumnName = sprReport_Sheet1.ColumnHeader.Cells(0, intColumnCtr).Text
                ElseIf sprReport_Sheet1.ColumnHeader.Cells(0, intColumnCtr).Text <> "" Then
                    strColumnName = sprReport_Sheet1.ColumnHeader.Cells(0, intColumnCtr).Text & " - " & sprReport_Sheet1.ColumnHeader.Cells(1, intColumnCtr).Text
                Else
                    strColumnName = sprReport_Sheet1.ColumnHeader.Cells(0, intColumnCtr - 1).Text & "-" & sprReport_Sheet1.ColumnHeader.Cells(1, intColumnCtr).Text
                End If

                ' Only columns with a matching structure row are changed; all others keep their
                ' preferred width. A null visibility value hides the column, and a null width sets
                ' it to zero.
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'").Length > 0 Then
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0).Item("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(intColumnCtr).Visible = True
                        sprReport_Sheet1.Columns(intColumnCtr).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0).Item("ColumnWidth"))
                    Else
                        sprReport_Sheet1.Columns(intColumnCtr).Visible = False
                    End If
                End If
            Next
        End If

' Control reaches this label on success too. In that case Err.Number is zero and no message
' appears, but the reader and cursor are still reset.
L0:
        If Not sqlReaderTPForms Is Nothing Then
            sqlReaderTPForms.Close()
        End If

        Me.Cursor = Cursors.Default

        If Err.Number <> 0 Then
            MsgBox("The yearly salary summary could not be completed. " & Err.Description, MsgBoxStyle.Exclamation)
        End If

    End Sub


    ''' <summary>
    ''' This handler shows the branch and month filters at fixed positions and clears both
    ''' selections, so SalaryAndPaymentDetails starts with nothing chosen.
    ''' </summary>
    Private Sub MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem.Click
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem.Tag

        Me.Cursor = Cursors.WaitCursor

        Call FormDisplaySetting()

        'Panel Visibility
        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True
        lblBranch.Visible = True
        cboBranch.Visible = True

        lblBranch.Location = New Point(20, 5)
        cboBranch.Location = New Point(140, 3)
        lblMonth.Location = New Point(380, 5)
        cboMonth.Location = New Point(480, 3)

        chkIncludeLeftEmployee.Visible = False

        Call LoadBranch()
        Call LoadMonthCombo(False)
        cboBranch.SelectedIndex = -1
        cboMonth.SelectedIndex = -1

        'Call Report Generation Procedure
        Call SalaryAndPaymentDetails()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This handler matches the previous one, except that both combos are loaded before
    ''' FormDisplaySetting runs rather than after it.
    ''' </summary>
    Private Sub MonthlySalaryControlStatementToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlySalaryControlStatementToolStripMenuItem1.Click
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = MonthlySalaryControlStatementToolStripMenuItem1.Tag

        Me.Cursor = Cursors.WaitCursor

        Call LoadMonthCombo(False)
        Call LoadBranch()

        Call FormDisplaySetting()

        chkIncludeLeftEmployee.Visible = False

        'Panel Visibility
        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True
        lblBranch.Visible = True
        cboBranch.Visible = True

        lblBranch.Location = New Point(20, 5)
        cboBranch.Location = New Point(140, 3)
        lblMonth.Location = New Point(380, 5)
        cboMonth.Location = New Point(480, 3)


        cboBranch.SelectedIndex = -1
        cboMonth.SelectedIndex = -1

        'Call Report Generation Procedure
        Call SalaryAndPaymentDetails()
        Me.Cursor = Cursors.Default
    End Sub
End Class
