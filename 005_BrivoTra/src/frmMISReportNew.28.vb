' Builds a salary increment report in the spreadsheet grid for the employee chosen in the combo
' box. Columns are laid out first: Month, then one per distinct allowance name, then one per
' distinct deduction name. Saved report-structure rows for the current ParentTag/ChildTag pair set
' each column's visibility and width. Salary detail rows are then read by assessment year and
' month, with a full-width year band row placed before each year's month rows. Last, column labels
' are swapped for alternative names and the layout is applied again. Any runtime error goes to L1,
' which closes the reader, logs the error and resumes at the common exit L0.
Imports TaxProUpdate.Updater
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports TeamNet.Data.FileExport
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

#Region "Declare Variables Used"
#End Region

    Private Sub IncrementDetails()
        ' Any runtime error jumps to L1, which closes the reader, restores the cursor, logs the
        ' error and then resumes at L0.
        On Error GoTo L1
        ' Starts unset, so the first non-empty AY read opens a year band row.
        Dim strPreviousAY As String

        DesignOtherReport()
        LoadAllowancesAndDeductions()
        ' Without allowance or deduction rows no report columns can be formed, so the filter
        ' panels are hidden and the method ends.
        If dsAllowance.Tables(0).Rows.Count = 0 Then
            MsgBox("Please define the Salary Structure.", MsgBoxStyle.Information)
            filterPanel.Visible = False
            Panel6.Visible = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim intRow As Integer
        Dim intCol As Integer = 0

        'Month Coloumn

        sprReport_Sheet1.Columns(0).Label = "Month"
        ' A saved structure row matched on ParentTag, ChildTag and ColumnName takes priority. A
        ' null ColumnVisibleValue counts as hidden and a null ColumnWidth gives width 0. With no
        ' saved row the Month column gets a default width of 65.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='Month'").Length > 0 Then
            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='Month'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='Month'")(0).Item("ColumnVisibleValue")) = True Then
                sprReport_Sheet1.Columns(0).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='Month'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='Month'")(0).Item("ColumnWidth"))
                sprReport_Sheet1.Columns(0).Visible = True
            Else
                sprReport_Sheet1.Columns(0).Visible = False
            End If
        Else
            sprReport_Sheet1.Columns(0).Width = 65
        End If

        intCol = intCol + 1

        ' Keeps at least one spare column beyond intCol so the next label can be written; the
        ' surplus is trimmed after both loops.
        If intCol >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If

        'Allowance Coloumn

        Dim strColumnLabel As String
        Dim dtAllowance As New DataTable
        ' ToTable with distinct set to True yields each allowance name once, however many salary
        ' rows repeat it.
        dtAllowance = dsAllowance.Tables(0).DefaultView.ToTable(True, "SalaryDetails")
        For KK As Integer = 0 To dtAllowance.Rows.Count - 1
            ' Null or empty names are skipped without advancing intCol, so they leave no gap
            ' column.
            If IIf(IsDBNull(dtAllowance.Rows(KK).Item(0)), "", dtAllowance.Rows(KK).Item(0)) <> "" Then
                sprReport_Sheet1.Columns(intCol).Label = CType(dtAllowance.Rows(KK).Item(0), String)

                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'").Length > 0 Then
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(intCol).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnWidth"))
                        sprReport_Sheet1.Columns(intCol).Visible = True
                    Else
                        sprReport_Sheet1.Columns(intCol).Visible = False
                    End If
                Else
                    ' With no saved layout for this label, the column is sized to its content and
                    ' shown.
                    sprReport_Sheet1.Columns(intCol).Width = sprReport_Sheet1.Columns(intCol).GetPreferredWidth
                    sprReport_Sheet1.Columns(intCol).Visible = True
                End If
                intCol = intCol + 1
                If intCol >= (sprReport_Sheet1.ColumnCount - 1) Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If
            End If
        Next

        dtAllowance.Clear()

        'Deductions Coloumn

        dtAllowance = dsAllowance.Tables(0).DefaultView.ToTable(True, "DeductionDetails")
        For KK As Integer = 0 To dtAllowance.Rows.Count - 1
            If IIf(IsDBNull(dtAllowance.Rows(KK).Item(0)), "", dtAllowance.Rows(KK).Item(0)) <> "" Then
                sprReport_Sheet1.Columns(intCol).Label = CType(dtAllowance.Rows(KK).Item(0), String)

                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'").Length > 0 Then
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(intCol).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnWidth"))
                        sprReport_Sheet1.Columns(intCol).Visible = True
                    Else
                        sprReport_Sheet1.Columns(intCol).Visible = False
                    End If
                Else
                    sprReport_Sheet1.Columns(intCol).Width = sprReport_Sheet1.Columns(intCol).GetPreferredWidth
                    sprReport_Sheet1.Columns(intCol).Visible = True
                End If
                intCol = intCol + 1
                If intCol >= (sprReport_Sheet1.ColumnCount - 1) Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If
            End If
        Next

        ' Drops the spare column. For example, three allowance names and two deduction names leave
        ' intCol at 6, so the grid has Month plus five columns.
        sprReport_Sheet1.ColumnCount = intCol

        ' With no employee selected, only the column layout is built and no data is loaded.
        If cboEmp_Ded_Purchaser.SelectedIndex = -1 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ReportHeaderPanelSetting("Salary Increment Details of " + cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(1))

        intRow = 0
        ' The Y.* columns must include a field named after every allowance and deduction label,
        ' because the cells are later filled by reading the reader field that matches each column
        ' label. The employee ID is passed as a parameter, and the deductor values are joined into
        ' the text.
        StrSql = "Select A.FirstName,A.MiddleName,A.lastName,A.Branch,A.Department,A.Designation,A.SrNo,A.EmpID,Y.* From [EmployeeInfo] A INNER JOIN " & _
                 " (Select * From [Deductor Salray Detail] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + " And  DeductorId=" + intDeductorId.ToString + _
                 " And EmployeeID=@EmployeeID) Y On A.EmployeeId=Y.EmployeeId Where A.DeductorId=" + intDeductorId.ToString + " "

        ' Each ordering ends with AY and MonthNo, which keeps one year's months together; the band
        ' logic below relies on this.
        If blnAlwaysSortEmployeeByCode Then
            StrSql = StrSql + " Order By A.EmpID,Y.AY,Y.MonthNo"
        ElseIf blnSortEmployeeBySrNo = True Then
            StrSql = StrSql + " Order By A.SrNo,Y.AY,Y.MonthNo"
        Else
            StrSql = StrSql + " Order By A.FirstName,Y.AY,Y.MonthNo "
        End If

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString)
        ' A timeout of 0 lets the query run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        If sqlReaderTPForms.HasRows Then
            While sqlReaderTPForms.Read
                ' A change of AY starts a new band row. For example, AY "2019" is shown as
                ' "F.Y.2019-2020", the year plus one.
                If (sqlReaderTPForms("AY") <> strPreviousAY) Then
                    Dim intJ As Integer
                    intJ = intRow
                    ' Grows the grid so a spare row stays below the row being written.
                    If intJ >= (sprReport_Sheet1.RowCount - 1) Then
                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                    End If
                    strName = CType(sqlReaderTPForms("AY"), String)
                    ' The band cell spans every column, so the year label fills the whole row
                    ' width.
                    sprReport_Sheet1.Cells(intJ, 0).ColumnSpan = sprReport_Sheet1.ColumnCount
                    sprReport_Sheet1.Cells(intJ, 0).Text = "F.Y." + strName + "-" + (Convert.ToInt16(strName) + 1).ToString
                    sprReport_Sheet1.Cells(intJ, 0).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    sprReport_Sheet1.Cells(intJ, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                    sprReport_Sheet1.Cells(intJ, 0).Border = SprCellBorder
                    sprReport_Sheet1.Cells(intJ, 0).ForeColor = Color.MidnightBlue
                    sprReport_Sheet1.Cells(intJ, 0).BackColor = Color.WhiteSmoke
                    intRow = intRow + 1
                End If

                ' The data row goes at intRow, which the band branch may just have moved down by
                ' one.
                If intRow >= (sprReport_Sheet1.RowCount - 1) Then
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                End If
                strPreviousAY = CType(sqlReaderTPForms("AY"), String)

                ' Column 0 shows the month name, or an empty cell when it is null.
                sprReport_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("MonthName")), "", sqlReaderTPForms("MonthName"))

                ' Every other column reads the reader field named by its label and shows 0 for
                ' null. This must come before the labels are renamed below, or the field names
                ' would no longer match.
                For intCol = 1 To sprReport_Sheet1.ColumnCount - 1
                    strColumnLabel = sprReport_Sheet1.Columns(intCol).Label
                    sprReport_Sheet1.Cells(intRow, intCol).Text = IIf(IsDBNull(sqlReaderTPForms(strColumnLabel)), 0, sqlReaderTPForms(strColumnLabel))
                Next
                intRow = intRow + 1
            End While
        End If

        ' Closes the reader before the layout pass; the L0 exit path checks it again.
        sqlReaderTPForms.Close()

        ' Runs after the data is loaded, so renaming labels no longer affects the field lookup.
        ' Column 0 is included, so Month can also get an alternative name.
        For intCol = 0 To sprReport_Sheet1.ColumnCount - 1
            strColumnLabel = sprReport_Sheet1.Columns(intCol).Label
            ' When dsAlternativeName maps an earning or deduction name to an AlternativeName, that
            ' display name replaces the label.
            If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & strColumnLabel & "'").Length > 0 Then
                strColumnLabel = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & strColumnLabel & "'")(0).Item("AlternativeName")
                sprReport_Sheet1.Columns(intCol).Label = strColumnLabel
            End If
            ' The saved layout is looked up again by the label that may have been renamed, so a
            ' structure row stored under the display name now applies.
            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'").Length > 0 Then
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnVisibleValue")) = True Then
                    sprReport_Sheet1.Columns(intCol).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCol).Label & "'")(0).Item("ColumnWidth"))
                    sprReport_Sheet1.Columns(intCol).Visible = True
                Else
                    sprReport_Sheet1.Columns(intCol).Visible = False
                End If
            Else
                sprReport_Sheet1.Columns(intCol).Width = sprReport_Sheet1.Columns(intCol).GetPreferredWidth
                sprReport_Sheet1.Columns(intCol).Visible = True
            End If
        Next
' Common exit for success and error: closes the reader if one was opened and restores the default
' cursor.
L0:
        If sqlReaderTPForms IsNot Nothing Then
            sqlReaderTPForms.Close()
        End If
        Me.Cursor = Cursors.Default
        Exit Sub
' Error handler: cleans up the same way as L0 and records the error description with the method
' name.
L1:
        If sqlReaderTPForms IsNot Nothing Then
            sqlReaderTPForms.Close()
        End If
        Me.Cursor = Cursors.Default
        LogError(Err.Description, "frmMISReportNew - IncrementDetails", True)
        ' Resume clears the error state and continues at L0, which ends the method.
        Resume L0
    End Sub

End Class
