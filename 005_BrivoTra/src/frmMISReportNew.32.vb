' Handles report-filter events and builds a challan report, grouped by section, in the form's
' spreadsheet grid. Changes to the year box and the date boxes re-run either the employee filter
' or the deductee filter, chosen by the current ParentTag and ChildTag pair. The challan menu
' handler sets ChildTag itself and lays out ten columns. It then applies any saved column widths
' and visibility from dsReportStructure, reads challan rows from the database and inserts a bold
' subtotal row after each section. StrSql, the command, the reader and strQuarter are form-level
' fields that these handlers reuse as scratch state.
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refilters only when a year is actually selected, since index -1 means the box was cleared.
    ''' The ParentTag and ChildTag pair identifies the open report, and any pair not listed below
    ''' does nothing.
    ''' </summary>
    Private Sub cboYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYear.SelectedIndexChanged
        If cboYear.SelectedIndex <> -1 Then
            Select Case ParentTag
                Case "0"
                    Select Case ChildTag
                        Case "10", "11" 'Employee Tax Deduction Details, Employee Tax Deposit Details
                            FilterEmployee()
                    End Select
                Case 1 'TDS Related Details
                    Select Case ChildTag
                        Case "4"
                            FilterDeductee()
                    End Select
                Case 2
                    Select Case ChildTag
                        Case "4" 'Deductees Deduction Details
                            FilterDeductee()
                    End Select
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Refilters employees only once the from-date text passes IsDate, so empty or unparseable text
    ''' leaves the grid unchanged.
    ''' </summary>
    Private Sub mskFromDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskFromDate.LostFocus
        If mskFromDate.Text <> "" Then
            If IsDate(mskFromDate.Text) = True Then
                FilterEmployee()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refilters only when both date boxes hold text; if either one is empty, the grid stays as it
    ''' is.
    ''' </summary>
    Private Sub mskToDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskToDate.LostFocus
        If mskFromDate.Text = "" Or mskToDate.Text = "" Then
        Else
            FilterEmployee()
        End If
    End Sub

    ''' <summary>
    ''' Takes the report identity from the menu item's Tag. ChildTag must be set before the
    ''' saved-settings lookup below, because that lookup filters on it.
    ''' </summary>
    Private Sub ChallanReportToolStripMenuItem4_Click(sender As Object, e As EventArgs)
        Dim intSrNo As Integer
        Dim intI, intJ As Integer
        Dim intRow As Integer

        ChildTag = ChallanReportToolStripMenuItem4.Tag
        Me.Cursor = Cursors.WaitCursor
        Call FormDisplaySetting()

        chkIncludeLeftEmployee.Visible = False
        Call ReportHeaderPanelSetting("Challan Report For F.Y." + frmOrganisationIndex.cboFinancialYear.Text)
        With sprReport_Sheet1
            .ColumnHeader.Rows.Count = 1
            ' Dropping to zero columns first clears the previous report's column setup before the
            ' ten fresh columns are created.
            .ColumnCount = 0
            .ColumnCount = 10
            .OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            .ColumnHeader.Visible = True
            .RowHeader.Visible = False
            .Columns(0).Label = "Section"
            ' Rows arrive sorted by SectionCode, so merging equal adjacent cells shows each
            ' section code once per group.
            .Columns(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always

            .Columns(1).Label = "Challan Date"
            ' Each column's Tag holds the name of the Challan field that the column displays.
            .Columns(1).Tag = "DateOfPayment"
            ' A text cell type keeps the date as the text copied from the reader instead of
            ' letting the grid reparse it.
            .Columns(1).CellType = New FarPoint.Win.Spread.CellType.TextCellType

            .Columns(2).Label = "Challan / Transfer Vou.No."
            .Columns(2).Tag = "ChallanSrNo"

            .Columns(3).Label = "Chq No"
            .Columns(3).Tag = "ChqNo"

            .Columns(4).Label = "BSR Code"
            .Columns(4).Tag = "BSRCode"

            .Columns(5).Label = "TDS"
            .Columns(5).Tag = "IncomeTax"
            ' Columns(5, 6) is a range, so this right-aligns TDS and Surcharge; the next range
            ' call covers Edu.Cess and Interest & Other.
            .Columns(5, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

            .Columns(6).Label = "Surcharge"
            .Columns(6).Tag = "Surcharge"

            .Columns(7).Label = "Edu.Cess"
            .Columns(7).Tag = "EducationCess"
            .Columns(7, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

            .Columns(8).Label = "Interest & Other"
            .Columns(8).Tag = "Interest"

            .Columns(9).Label = "Total Tax Deposited"
            .Columns(9).Tag = "Total"
            .Columns(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

        End With

        ' Saved settings are matched by column label, so renaming a label drops that column's
        ' saved width and visibility. A null visible value counts as hidden, and a null width as
        ' 0. A column whose setting is not True is hidden.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
            For intI = 0 To sprReport_Sheet1.ColumnCount - 1
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intI).Label & "'").Length > 0 Then
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intI).Label & "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intI).Label & "'")(0)("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(intI).Visible = True
                        sprReport_Sheet1.Columns(intI).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intI).Label & "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intI).Label & "'")(0)("ColumnWidth"))
                    Else
                        sprReport_Sheet1.Columns(intI).Visible = False
                    End If
                End If
            Next
        Else
            ' With no saved layout, all ten columns get width 100, set two at a time by range.
            sprReport_Sheet1.Columns(0, 1).Width = 100
            sprReport_Sheet1.Columns(2, 3).Width = 100
            sprReport_Sheet1.Columns(4, 5).Width = 100
            sprReport_Sheet1.Columns(6, 7).Width = 100
            sprReport_Sheet1.Columns(8, 9).Width = 100
        End If
        ' AY uses the last four characters of the financial-year text and FY uses the first four.
        ' Only challans linked to this deductor's TCS transaction entries are kept, and null or
        ' zero ChallanIDs are excluded. Sorting by SectionCode is what makes the section-change
        ' grouping below work.
        StrSql = "Select * From Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY='" & Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And " &
                         " ChallanID In (Select Distinct ChallanID From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "') And " &
                         " ChallanID Is Not Null And ChallanID <> 0 Order By SectionCode"
        Call CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' A timeout of 0 lets the query run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0

        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows = True Then
            ' An intRow of -1 means no section has started yet. strQuarter holds the previous
            ' record's section code, not a quarter.
            intRow = -1
            strQuarter = ""
            Do While sqlReaderTPForms.Read
                ' On a section change, a subtotal goes at intRow, the row after the previous
                ' section's last detail, and covers rows intSrNo to intRow - 1. Example: two A
                ' records then one B record. A fills rows 0 and 1, B triggers a subtotal in row 2
                ' summing rows 0 and 1, and B's detail lands in row 3 with intSrNo = 3.
                If strQuarter <> sqlReaderTPForms("SectionCode") Then
                    If intRow <> -1 Then
                        ' Keeps at least one row beyond intRow in the sheet, adding a row whenever
                        ' the write position reaches the last one.
                        If intRow >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                        ' The "Total" label spans columns 0 to 4, leaving only the amount columns
                        ' 5 to 9 to carry sums.
                        sprReport_Sheet1.Cells(intRow, 0).ColumnSpan = 5
                        sprReport_Sheet1.Cells(intRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        sprReport_Sheet1.Rows(intRow).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        sprReport_Sheet1.Cells(intRow, 0).Text = "Total"
                        sprReport_Sheet1.Rows(intRow).Border = New FarPoint.Win.LineBorder(Color.Black, 1)
                        sprReport_Sheet1.Rows(intRow).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        sprReport_Sheet1.Rows(intRow).BackColor = Color.WhiteSmoke
                        sprReport_Sheet1.Rows(intRow).ForeColor = Color.MidnightBlue
                        For intJ = intSrNo To intRow - 1
                            ' Total cells start empty and Val of empty text is 0. Each pass
                            ' therefore adds one detail row's amount to a running sum kept as cell
                            ' text.
                            sprReport_Sheet1.Cells(intRow, 5).Text = Val(sprReport_Sheet1.Cells(intRow, 5).Text) + Val(sprReport_Sheet1.Cells(intJ, 5).Text)
                            sprReport_Sheet1.Cells(intRow, 6).Text = Val(sprReport_Sheet1.Cells(intRow, 6).Text) + Val(sprReport_Sheet1.Cells(intJ, 6).Text)
                            sprReport_Sheet1.Cells(intRow, 7).Text = Val(sprReport_Sheet1.Cells(intRow, 7).Text) + Val(sprReport_Sheet1.Cells(intJ, 7).Text)
                            sprReport_Sheet1.Cells(intRow, 8).Text = Val(sprReport_Sheet1.Cells(intRow, 8).Text) + Val(sprReport_Sheet1.Cells(intJ, 8).Text)
                            sprReport_Sheet1.Cells(intRow, 9).Text = Val(sprReport_Sheet1.Cells(intRow, 9).Text) + Val(sprReport_Sheet1.Cells(intJ, 9).Text)
                        Next
                        intRow = intRow + 1
                        intSrNo = intRow
                    Else
                        ' On the first record, intRow moves from -1 to 0 and the first section
                        ' starts at row 0.
                        intRow = intRow + 1
                        intSrNo = intRow
                    End If
                End If
                If intRow >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1

                ' Null text fields show as empty and null amounts show as 0, so the Val calls in
                ' the subtotal loops always see a number.
                sprReport_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("SectionCode")) = True, "", sqlReaderTPForms("SectionCode"))

                sprReport_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("DateOfPayment")) = True, "", sqlReaderTPForms("DateOfPayment"))
                sprReport_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("ChallanSrNo")) = True, "", sqlReaderTPForms("ChallanSrNo"))
                sprReport_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("ChqNo")) = True, "", sqlReaderTPForms("ChqNo"))
                sprReport_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("BSRCode")) = True, "", sqlReaderTPForms("BSRCode"))
                sprReport_Sheet1.Cells(intRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")) = True, 0, sqlReaderTPForms("IncomeTax"))
                sprReport_Sheet1.Cells(intRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")) = True, 0, sqlReaderTPForms("Surcharge"))
                sprReport_Sheet1.Cells(intRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EducationCess")) = True, 0, sqlReaderTPForms("EducationCess"))
                sprReport_Sheet1.Cells(intRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms("Interest")) = True, 0, sqlReaderTPForms("Interest"))
                ' The Interest & Other column holds Interest plus Other. Val turns the Interest
                ' text just written back into a number before Other is added.
                sprReport_Sheet1.Cells(intRow, 8).Text = Val(sprReport_Sheet1.Cells(intRow, 8).Text) + IIf(IsDBNull(sqlReaderTPForms("Other")) = True, 0, sqlReaderTPForms("Other"))

                ' Total is copied from the record as stored, not recomputed from the amount
                ' columns beside it.
                sprReport_Sheet1.Cells(intRow, 9).Text = IIf(IsDBNull(sqlReaderTPForms("Total")) = True, 0, sqlReaderTPForms("Total"))
                strQuarter = sqlReaderTPForms("SectionCode")
                intRow = intRow + 1
            Loop
        End If
        sqlReaderTPForms.Close()
        ' The loop writes a subtotal only when a new section begins, so the last section's
        ' subtotal is written here. In the example above it goes in row 4 and sums row 3. No
        ' subtotal is added when the sheet has no non-empty rows.
        If sprReport_Sheet1.NonEmptyRowCount <> 0 Then
            If intRow >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
            sprReport_Sheet1.Cells(intRow, 0).ColumnSpan = 5
            sprReport_Sheet1.Cells(intRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            sprReport_Sheet1.Rows(intRow).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            sprReport_Sheet1.Cells(intRow, 0).Text = "Total"

            sprReport_Sheet1.Rows(intRow).Border = New FarPoint.Win.LineBorder(Color.Black, 1)
            sprReport_Sheet1.Rows(intRow).BackColor = Color.WhiteSmoke
            sprReport_Sheet1.Rows(intRow).ForeColor = Color.MidnightBlue
            sprReport_Sheet1.Rows(intRow).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            For intJ = intSrNo To intRow - 1
                sprReport_Sheet1.Cells(intRow, 5).Text = Val(sprReport_Sheet1.Cells(intRow, 5).Text) + Val(sprReport_Sheet1.Cells(intJ, 5).Text)
                sprReport_Sheet1.Cells(intRow, 6).Text = Val(sprReport_Sheet1.Cells(intRow, 6).Text) + Val(sprReport_Sheet1.Cells(intJ, 6).Text)
                sprReport_Sheet1.Cells(intRow, 7).Text = Val(sprReport_Sheet1.Cells(intRow, 7).Text) + Val(sprReport_Sheet1.Cells(intJ, 7).Text)
                sprReport_Sheet1.Cells(intRow, 8).Text = Val(sprReport_Sheet1.Cells(intRow, 8).Text) + Val(sprReport_Sheet1.Cells(intJ, 8).Text)
                sprReport_Sheet1.Cells(intRow, 9).Text = Val(sprReport_Sheet1.Cells(intRow, 9).Text) + Val(sprReport_Sheet1.Cells(intJ, 9).Text)
            Next
        End If

        Me.Cursor = Cursors.Default
    End Sub

End Class
