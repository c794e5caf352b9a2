' Builds the investment and Chapter VI-A declaration report for the financial year chosen on
' frmOrganisationIndex and shows it in the sprReport grid. The declaration handler lays out a
' fifteen-column sheet with two header rows. It then assembles a query in the shared
' TPFormMain.StrSql from the current deductor, the RUSDA filter, the user's branch permissions and
' sort settings, and runs it through the shared sqlCmdTPForms and sqlReaderTPForms on cnTpForms.
' Each record fills one grid row. Finally, the saved layout rows in dsReportStructure, keyed by
' the menu tags copied into ParentTag and ChildTag, set column visibility, widths, row heights and
' font.
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form


    Private Sub EmployeeServiceBookToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles EmployeeServiceBookToolStripMenuItem1.Click
    End Sub

    Private Sub EmployeeInvestmentDeclarationReportToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles EmployeeInvestmentDeclarationReportToolStripMenuItem1.Click

        ' ParentTag and ChildTag are the keys for every dsReportStructure lookup below. They must
        ' be set before any Select call, because each filter string is built from them.
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = EmployeeInvestmentDeclarationReportToolStripMenuItem1.Tag

        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ReportHeaderPanelSetting("Investment && Chapter VI-A Declaration Details for F.Y." & frmOrganisationIndex.cboFinancialYear.Text)
        chkIncludeLeftEmployee.Visible = False

        ' Setting the counts to zero first discards the columns and rows left by whichever report
        ' last used this sheet, along with their header text, spans and tags. The report then
        ' starts from 15 clean columns and 30 blank rows.
        sprReport_Sheet1.ColumnCount = 0
        sprReport_Sheet1.ColumnCount = 15
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 30

        ' Header row 0 holds the group titles, and row 1 holds the sub-titles of the spanned
        ' groups. The layout step below joins the two to build column keys.
        sprReport_Sheet1.ColumnHeader.RowCount = 2
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False

        ' Only the four identity columns get auto-filter. Their titles sit in header row 0 alone.
        sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Branch"
        sprReport_Sheet1.Columns(0).AllowAutoFilter = True
        sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "Department"
        sprReport_Sheet1.Columns(1).AllowAutoFilter = True
        sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "Employee ID"
        sprReport_Sheet1.Columns(2).AllowAutoFilter = True
        sprReport_Sheet1.ColumnHeader.Cells(0, 3).Text = "Employee Name"
        sprReport_Sheet1.Columns(3).AllowAutoFilter = True

        ' The span of 4 covers columns 4 to 7, so "Other Income" heads both detail and amount
        ' pairs. Each column Tag holds the matching field name from the query.
        sprReport_Sheet1.ColumnHeader.Cells(0, 4).Text = "Other Income"
        sprReport_Sheet1.ColumnHeader.Cells(0, 4).ColumnSpan = 4
        sprReport_Sheet1.ColumnHeader.Cells(1, 4).Text = "Details 1"
        sprReport_Sheet1.Columns(4).Tag = "OtherDesc1"
        sprReport_Sheet1.ColumnHeader.Cells(1, 5).Text = "Income 1"
        sprReport_Sheet1.Columns(5).Tag = "OtherIncome1"
        sprReport_Sheet1.ColumnHeader.Cells(1, 6).Text = "Details 2"
        sprReport_Sheet1.Columns(6).Tag = "OtherDesc2"
        sprReport_Sheet1.ColumnHeader.Cells(1, 7).Text = "Income 2"
        sprReport_Sheet1.Columns(7).Tag = "OtherIncome2"

        ' The span of 7 covers columns 8 to 14, which ends at the last column of the 15 set above.
        sprReport_Sheet1.ColumnHeader.Cells(0, 8).Text = "Deductions"
        sprReport_Sheet1.ColumnHeader.Cells(0, 8).ColumnSpan = 7
        sprReport_Sheet1.ColumnHeader.Cells(1, 8).Text = "80CCE"
        sprReport_Sheet1.Columns(8).Tag = "Int80CCE"
        sprReport_Sheet1.ColumnHeader.Cells(1, 9).Text = "80D"
        sprReport_Sheet1.Columns(9).Tag = "Int80D"
        sprReport_Sheet1.ColumnHeader.Cells(1, 10).Text = "80DD"
        sprReport_Sheet1.Columns(10).Tag = "Int80DD"
        sprReport_Sheet1.ColumnHeader.Cells(1, 11).Text = "80DDB"
        sprReport_Sheet1.Columns(11).Tag = "Int80DDB"
        sprReport_Sheet1.ColumnHeader.Cells(1, 12).Text = "80E"
        sprReport_Sheet1.Columns(12).Tag = "Int80E"
        sprReport_Sheet1.ColumnHeader.Cells(1, 13).Text = "80G"
        sprReport_Sheet1.Columns(13).Tag = "Int80G"
        sprReport_Sheet1.ColumnHeader.Cells(1, 14).Text = "80GG"
        sprReport_Sheet1.Columns(14).Tag = "Int80GG"

        ' The INNER JOIN drops employees who have no declaration row for this deductor and year.
        ' SQL Server's default null concatenation makes EmpName NULL when FirstName is
        ' NULL, so that cell shows blank.
        TPFormMain.StrSql = "Select Branch,Department,EmpID,(FIrstName+' '+IsNull(MiddleName,'')+' '+IsNull(LastName,'') ) as EmpName,B.* " &
                            "From [EmployeeInfo]  " &
                            "INNER JOIN (Select EmployeeID As edID,OtherIncome1,OtherIncome2,OtherDesc1,OtherDesc2,Int80CCE,  " &
                            "Int80D,Int80DD,Int80DDB,Int80E,Int80G,Int80GG " &
                            "From [Employee Declaration] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString() & " And FY=@FY ) B " &
                             " On EmployeeID=B.edID Where DeductorID=" + TPFormMain.intDeductorId.ToString()

        ' Show_R keeps rows with ERUA 1 or NULL, and Show_U keeps only ERUA 0. Any other RUSDA
        ' value adds no condition, so both kinds are listed.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                TPFormMain.StrSql = TPFormMain.StrSql & " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                TPFormMain.StrSql = TPFormMain.StrSql & " And ERUA=0"
        End Select


        ' The branch restriction applies only to users other than ADMIN, and only when office type
        ' index 2 is not selected. Both sides of the name match are upper-cased, so case in the
        ' login name does not matter.
        If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
            TPFormMain.StrSql = TPFormMain.StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where " &
                 "Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
        End If
        ' ORDER BY must come last in the text because the sort steps below append ", column" items
        ' that extend this clause.
        TPFormMain.StrSql = TPFormMain.StrSql & " Order By Branch , Department "

        ' intSummarySQL is reused three ways: first as the sort-row index, then as the grid row
        ' counter, then as the column index in the layout step.
        Dim intSummarySQL As Integer
        Dim strSummaryColumn As String

        ' Saved rows flagged SortOn = 1 for this report add their DBColumnName values as extra
        ' sort keys, in SortingOrder. Null or empty names are skipped. When no such rows exist,
        ' the user's sort preference applies instead.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn  = 1").Length > 0 Then
            For intSummarySQL = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intSummarySQL)("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intSummarySQL)("DBColumnName")) <> "" And
                                  IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intSummarySQL)("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intSummarySQL)("DBColumnName")) <> strSummaryColumn Then
                    TPFormMain.StrSql = TPFormMain.StrSql + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intSummarySQL)("DBColumnName")
                End If
            Next
        Else
            ' Employee code wins over serial number when both flags are set. With neither set,
            ' employees sort by their name parts.
            If blnAlwaysSortEmployeeByCode = True Then
                TPFormMain.StrSql = TPFormMain.StrSql & " , EmpID"
            ElseIf blnSortEmployeeBySrNo = True Then
                TPFormMain.StrSql = TPFormMain.StrSql & " , SrNo"
            Else
                TPFormMain.StrSql = TPFormMain.StrSql & " , FirstName,MiddleName,LastName"
            End If
        End If

        CheckDatabaseConnection()
        sqlCmdTPForms = New System.Data.SqlClient.SqlCommand(TPFormMain.StrSql, cnTpForms)
        ' A timeout of 0 lets the command wait without limit for the result.
        sqlCmdTPForms.CommandTimeout = 0
        ' @FY takes the first four characters of the financial year text, and it must match the FY
        ' stored in the declaration table.
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        ' This parameter is always added. When the branch clause was not appended, the query
        ' simply leaves it unused.
        sqlCmdTPForms.Parameters.AddWithValue("@LoginUserName", UCase(TPFormMain.strLoginUserName))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        intSummarySQL = 0
        ' An empty result leaves the 30 blank rows in place.
        If sqlReaderTPForms.HasRows Then
            Do While sqlReaderTPForms.Read()
                ' A row is added whenever the counter reaches the last row, so one blank row
                ' always follows the data. For example, with 30 rows, record index 29 raises
                ' RowCount to 31, and after 40 records RowCount is 41. Fewer than 30 records keep
                ' the original 30 rows.
                If intSummarySQL >= sprReport_Sheet1.RowCount - 1 Then
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                End If

                ' NULL text fields become empty strings and NULL amounts become 0, so every data
                ' row has a value in each column.
                sprReport_Sheet1.Cells(intSummarySQL, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch"))
                sprReport_Sheet1.Cells(intSummarySQL, 1).Text = IIf(IsDBNull(sqlReaderTPForms("Department")), "", sqlReaderTPForms("Department"))
                sprReport_Sheet1.Cells(intSummarySQL, 2).Text = IIf(IsDBNull(sqlReaderTPForms("EmpID")), "", sqlReaderTPForms("EmpID"))
                sprReport_Sheet1.Cells(intSummarySQL, 3).Text = IIf(IsDBNull(sqlReaderTPForms("EmpName")), "", sqlReaderTPForms("EmpName"))
                sprReport_Sheet1.Cells(intSummarySQL, 4).Text = IIf(IsDBNull(sqlReaderTPForms("OtherDesc1")), "", sqlReaderTPForms("OtherDesc1"))
                sprReport_Sheet1.Cells(intSummarySQL, 5).Text = IIf(IsDBNull(sqlReaderTPForms("OtherIncome1")), 0, sqlReaderTPForms("OtherIncome1"))
                ' The number cell type is set cell by cell, only on the amount columns and only on
                ' filled rows.
                sprReport_Sheet1.Cells(intSummarySQL, 5).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                sprReport_Sheet1.Cells(intSummarySQL, 6).Text = IIf(IsDBNull(sqlReaderTPForms("OtherDesc2")), "", sqlReaderTPForms("OtherDesc2"))
                sprReport_Sheet1.Cells(intSummarySQL, 7).Text = IIf(IsDBNull(sqlReaderTPForms("OtherIncome2")), 0, sqlReaderTPForms("OtherIncome2"))
                sprReport_Sheet1.Cells(intSummarySQL, 7).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                sprReport_Sheet1.Cells(intSummarySQL, 8).Text = IIf(IsDBNull(sqlReaderTPForms("Int80CCE")), 0, sqlReaderTPForms("Int80CCE"))
                sprReport_Sheet1.Cells(intSummarySQL, 8).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                sprReport_Sheet1.Cells(intSummarySQL, 9).Text = IIf(IsDBNull(sqlReaderTPForms("Int80D")), 0, sqlReaderTPForms("Int80D"))
                sprReport_Sheet1.Cells(intSummarySQL, 9).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                sprReport_Sheet1.Cells(intSummarySQL, 10).Text = IIf(IsDBNull(sqlReaderTPForms("Int80DD")), 0, sqlReaderTPForms("Int80DD"))
                sprReport_Sheet1.Cells(intSummarySQL, 10).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                sprReport_Sheet1.Cells(intSummarySQL, 11).Text = IIf(IsDBNull(sqlReaderTPForms("Int80DDB")), 0, sqlReaderTPForms("Int80DDB"))
                sprReport_Sheet1.Cells(intSummarySQL, 11).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                sprReport_Sheet1.Cells(intSummarySQL, 12).Text = IIf(IsDBNull(sqlReaderTPForms("Int80E")), 0, sqlReaderTPForms("Int80E"))
                sprReport_Sheet1.Cells(intSummarySQL, 12).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                sprReport_Sheet1.Cells(intSummarySQL, 13).Text = IIf(IsDBNull(sqlReaderTPForms("Int80G")), 0, sqlReaderTPForms("Int80G"))
                sprReport_Sheet1.Cells(intSummarySQL, 13).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                sprReport_Sheet1.Cells(intSummarySQL, 14).Text = IIf(IsDBNull(sqlReaderTPForms("Int80GG")), 0, sqlReaderTPForms("Int80GG"))
                sprReport_Sheet1.Cells(intSummarySQL, 14).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

                intSummarySQL = intSummarySQL + 1
            Loop
        End If
        ' Only the reader is closed here, and the shared connection stays open. The reader must be
        ' closed before the shared command runs again on this connection.
        sqlReaderTPForms.Close()

        'Check Column Structure and width and Visilibity
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
            For intSummarySQL = 0 To sprReport_Sheet1.ColumnCount - 1
                ' The key matches the ColumnName stored for the report. Columns 0 to 3 use their
                ' header text alone. Columns 4 to 7 join "Other Income" and the sub-title, and
                ' columns 8 to 14 join "Deductions" and the sub-title. For example, column 9 gives
                ' "Deductions-80D" and column 5 gives "Other Income-Income 1".
                If intSummarySQL > 3 Then
                    If intSummarySQL > 7 Then
                        strSummaryColumn = sprReport_Sheet1.ColumnHeader.Cells(0, 8).Text & "-" & sprReport_Sheet1.ColumnHeader.Cells(1, intSummarySQL).Text
                    Else
                        strSummaryColumn = sprReport_Sheet1.ColumnHeader.Cells(0, 4).Text & "-" & sprReport_Sheet1.ColumnHeader.Cells(1, intSummarySQL).Text
                    End If
                Else
                    strSummaryColumn = sprReport_Sheet1.ColumnHeader.Cells(0, intSummarySQL).Text
                End If

                ' A column with a saved entry follows that entry. A column without one is shown at
                ' its preferred width.
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strSummaryColumn & "'").Length > 0 Then
                    'Set Height
                    For intSummaryColumn = 0 To sprReport.ActiveSheet.NonEmptyRowCount - 1
                        ' Row height and font come from the first saved row for this report and
                        ' are written again for each column, listed or not. Without saved values
                        ' they fall back to 20 and 9 pt.
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight")) > 0 Then
                            sprReport.ActiveSheet.Rows(intSummaryColumn).Height = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight")
                        Else
                            sprReport.ActiveSheet.Rows(intSummaryColumn).Height = 20
                        End If
                    Next

                    'Set FontSize
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont")) > 0 Then
                        ' Only the size changes here. The current font name and style are kept.
                        sprReport.Font = New Font(sprReport.Font.Name, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont"), sprReport.Font.Style, GraphicsUnit.Point, 0)
                    Else
                        sprReport.Font = New Font("Microsoft Sans Serif", 9, sprReport.Font.Style, GraphicsUnit.Point, 0)
                    End If


                    ' A NULL visibility flag counts as hidden. A visible column takes its saved
                    ' width, and a NULL width becomes 0.
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strSummaryColumn & "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strSummaryColumn & "'")(0)("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(intSummarySQL).Visible = True
                        sprReport_Sheet1.Columns(intSummarySQL).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strSummaryColumn & "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strSummaryColumn & "'")(0)("ColumnWidth"))
                    Else
                        sprReport_Sheet1.Columns(intSummarySQL).Visible = False
                    End If
                Else
                    ' GetPreferredWidth sizes the column to its content, which here is the data
                    ' just loaded.
                    sprReport_Sheet1.Columns(intSummarySQL).Width = sprReport_Sheet1.Columns(intSummarySQL).GetPreferredWidth
                    sprReport_Sheet1.Columns(intSummarySQL).Visible = True

                    'Set Height
                    For intSummaryColumn = 0 To sprReport.ActiveSheet.NonEmptyRowCount - 1
                        ' This repeats the row height and font setting of the saved-column branch,
                        ' so these values are applied even when no column has a saved entry.
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight")) > 0 Then
                            sprReport.ActiveSheet.Rows(intSummaryColumn).Height = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight")
                        Else
                            sprReport.ActiveSheet.Rows(intSummaryColumn).Height = 20
                        End If
                    Next

                    'Set FontSize
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont")) > 0 Then
                        sprReport.Font = New Font(sprReport.Font.Name, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont"), sprReport.Font.Style, GraphicsUnit.Point, 0)
                    Else
                        sprReport.Font = New Font("Microsoft Sans Serif", 9, sprReport.Font.Style, GraphicsUnit.Point, 0)
                    End If
                End If
            Next
        End If

        ' The cursor is reset only after all loading and layout work is done.
        Me.Cursor = Cursors.Default

    End Sub

End Class
