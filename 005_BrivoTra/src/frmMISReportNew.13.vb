' Builds a challan-wise TDS summary in the sprReport sheet, and hooks several deductee and
' other-client menu items to shared report routines. The challan handler sets up the columns
' first. It takes the layout from dsReportStructure when rows exist for ParentTag and ChildTag,
' and uses fixed widths otherwise. It then runs one parameterised query on cnTpForms and streams
' the reader into the sheet, writing a header row per challan, one row per transaction and a total
' row after each challan. The other handlers copy their menu item's Tag into ChildTag, reset the
' form with FormDisplaySetting, show any filter controls they need, and then call a design routine
' followed by a filter routine.
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports System.Drawing.Color
Imports FarPoint.Win.Spread.Model

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

#Region "Challan Summary Report"

    ''' <summary>
    ''' Fills the sheet with one block per challan: a bold header row with the challan's payment
    ''' details, its transaction rows, a total row summing TDS, surcharge, cess and total TDS, and a
    ''' spacer row. The reader is read once from start to end, so grouping depends entirely on the
    ''' query's ORDER BY. A challan ID that came back out of order would start a second block.
    ''' </summary>
    Private Sub ChallanSummaryReportToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallanSummaryReportToolStripMenuItem3.Click
        ' ChildTag, together with ParentTag, selects this report's rows in dsReportStructure
        ' below.
        ChildTag = CStr(ChallanSummaryReportToolStripMenuItem3.Tag)
        Me.Cursor = Cursors.WaitCursor

        Call FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False

        Call ReportHeaderPanelSetting("Challan Summary Report For F.Y." & frmOrganisationIndex.cboFinancialYear.Text)

        ' Dropping to zero columns first discards labels, cell types, widths and spans left by the
        ' previous report before the eleven columns are recreated.
        sprReport_Sheet1.ColumnCount = 0
        sprReport_Sheet1.ColumnCount = 11
        sprReport_Sheet1.ColumnHeader.Rows.Count = 1
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False

        sprReport_Sheet1.OperationMode = OperationMode.ReadOnly

        sprReport_Sheet1.Columns(0).Label = "Section Code"
        ' Always-merge on column 0 shows consecutive cells with the same section code as one cell.
        ' That is why the section code is also written into header, total and spacer rows below,
        ' so a section stays one merged block.
        sprReport_Sheet1.Columns(0).MergePolicy = MergePolicy.Always
        sprReport_Sheet1.Columns(1).Label = "Deductee Name"
        sprReport_Sheet1.Columns(2).Label = "PAN"
        sprReport_Sheet1.Columns(3).Label = "Payment Date"
        ' A text cell type shows the payment date as plain text instead of parsing it as a number
        ' or date.
        sprReport_Sheet1.Columns(3).CellType = New CellType.TextCellType
        sprReport_Sheet1.Columns(4).Label = "Amount Paid"
        ' Columns(4, 6) is a range, so Amount Paid, Rate and TDS are all right-aligned; the two
        ' ranges below cover columns 7 to 10.
        sprReport_Sheet1.Columns(4, 6).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(5).Label = "Rate"
        sprReport_Sheet1.Columns(6).Label = "TDS"
        sprReport_Sheet1.Columns(7).Label = "Surcharge"
        sprReport_Sheet1.Columns(7, 8).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(8).Label = "Edu.Cess"
        sprReport_Sheet1.Columns(9).Label = "Total TDS"
        sprReport_Sheet1.Columns(10).Label = "Amt.after TDS"
        sprReport_Sheet1.Columns(9, 10).HorizontalAlignment = CellHorizontalAlignment.Right

        Dim intRow, intRow1 As Integer
        Dim strSectionCode As String

        ' A stored layout is used only when dsReportStructure has at least one row for this
        ' ParentTag and ChildTag; otherwise the fixed widths in the Else branch apply.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then

            For intRow = 0 To sprReport_Sheet1.ColumnCount - 1

                ' Stored rows are matched to columns by label text, so changing a label above
                ' breaks its link to the stored layout. A column with no matching row keeps its
                ' default visibility and width.
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intRow).Label & "'").Length > 0 Then

                    ' A DBNull ColumnVisibleValue counts as False and hides the column. The same
                    ' Select runs again for each lookup, and if rows are duplicated the first
                    ' match wins.
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intRow).Label & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intRow).Label & "'")(0).Item("ColumnVisibleValue")) = True Then

                        sprReport_Sheet1.Columns(intRow).Visible = True
                        ' A DBNull ColumnWidth becomes 0, so the column is marked visible but has
                        ' no width.
                        sprReport_Sheet1.Columns(intRow).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intRow).Label & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intRow).Label & "'")(0).Item("ColumnWidth"))

                    Else

                        sprReport_Sheet1.Columns(intRow).Visible = False

                    End If

                End If
            Next
        Else

            ' Default widths are 80 for section code, 190 for deductee name and 100 for each of
            ' columns 2 to 10; Columns(a, b) again sets a whole range.
            sprReport_Sheet1.Columns(0).Width = 80
            sprReport_Sheet1.Columns(1).Width = 190
            sprReport_Sheet1.Columns(2).Width = 100
            sprReport_Sheet1.Columns(3, 4).Width = 100
            sprReport_Sheet1.Columns(5, 6).Width = 100
            sprReport_Sheet1.Columns(7, 8).Width = 100
            sprReport_Sheet1.Columns(9, 10).Width = 100

        End If

        ' The inner select keeps only this assessee's challans for the assessment year with a
        ' nonzero ChallanID, and the join on ChllanID = CID keeps only computation rows linked to
        ' such a challan. Ordering by SectionCode then ChllanID lets the loop detect a new challan
        ' just by comparing each row's ID with the previous one.
        StrSql = "Select DeducteeName,DeducteePAN,PaymentDate,AmtPaidCredited,TDSRate,RateChangedStatus,ChangedRate,Tax,Surcharge,EC,TotalTDS,AmtAfterTDS,ChllanID,B.* From [TDS Other Than Salary Computation Details] " & _
                " INNER JOIN (Select ChallanID As CID,BSRCode,SectionCode,Total,TotalAsPerComputation,DateOfPayment,ChqNo,ChallanSrNo From [Challan] Where " & _
                " AssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                " AY=@AY And ChallanID Is Not Null And ChallanID <> 0 ) B On ChllanID=CID Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                " FY=@FY And ChllanID Is Not Null And ChllanID <> 0" & _
                " Order By SectionCode, ChllanID"

        CheckDatabaseConnection()

        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' Both years come from the financial-year combo text: its last four characters bind @AY
        ' and its first four bind @FY, so the text is expected to start and end with a four-digit
        ' year.
        sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        ' A CommandTimeout of 0 lets the query run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()

        If sqlReaderTPForms.HasRows = True Then

            intRow = 0

            ' strQuarter holds the previous row's ChllanID as text. The query excludes null and
            ' zero IDs, so starting it empty guarantees that the first record opens a challan
            ' header.
            strQuarter = ""
            strSectionCode = ""

            Do While sqlReaderTPForms.Read

                ' The sheet grows one row at a time, and intRow is kept below RowCount - 1 so
                ' there is always at least one spare row after the one being written.
                If intRow >= sprReport_Sheet1.RowCount - 1 Then
                    sprReport_Sheet1.RowCount += 1
                End If

                ' This is written before the challan check; if a total or header row ends up at
                ' this index, its column 0 is overwritten below.
                sprReport_Sheet1.Cells(intRow, 0).Text = sqlReaderTPForms.Item("SectionCode")

                ' A change of ChllanID closes the previous challan block, if there is one, and
                ' opens a new header. Rows of the same challan skip straight to the detail row.
                If strQuarter <> sqlReaderTPForms.Item("ChllanID").ToString Then

                    intRow = intRow

                    If intRow >= (sprReport_Sheet1.RowCount - 1) Then
                        sprReport_Sheet1.RowCount += 1
                    End If

                    ' intRow is 0 only for the very first record, when there is no earlier challan
                    ' to total.
                    If intRow <> 0 Then

                        ' intRow1 points at the first detail row of the previous challan, so this
                        ' sums columns 6 to 9 of rows intRow1 to intRow - 1 into the total row at
                        ' intRow. For example, details at rows 1 and 2 with TDS 100 and 50 give
                        ' 150 in row 3. Val turns cell text back into numbers, and the blank total
                        ' cell starts at 0.
                        For intRow1 = intRow1 To intRow - 1

                            sprReport_Sheet1.Cells(intRow, 6).Text = Val(sprReport_Sheet1.Cells(intRow, 6).Text) + Val(sprReport_Sheet1.Cells(intRow1, 6).Text)
                            sprReport_Sheet1.Cells(intRow, 7).Text = Val(sprReport_Sheet1.Cells(intRow, 7).Text) + Val(sprReport_Sheet1.Cells(intRow1, 7).Text)
                            sprReport_Sheet1.Cells(intRow, 8).Text = Val(sprReport_Sheet1.Cells(intRow, 8).Text) + Val(sprReport_Sheet1.Cells(intRow1, 8).Text)
                            sprReport_Sheet1.Cells(intRow, 9).Text = Val(sprReport_Sheet1.Cells(intRow, 9).Text) + Val(sprReport_Sheet1.Cells(intRow1, 9).Text)

                        Next

                        ' strSectionCode still holds the previous record's section code here,
                        ' because it is updated only after each detail row. The total therefore
                        ' carries the section of the challan it closes.
                        sprReport_Sheet1.Cells(intRow, 0).Text = strSectionCode
                        ' The label spans columns 1 to 5, covering Amount Paid and Rate, which are
                        ' not totalled; Amt.after TDS in column 10 is not totalled either.
                        sprReport_Sheet1.Cells(intRow, 1).ColumnSpan = 5
                        sprReport_Sheet1.Cells(intRow, 1).Text = "Total of Transaction(s)"
                        sprReport_Sheet1.Cells(intRow, 6, intRow, 7).Border = New LineBorder(Color.Black, 0)
                        sprReport_Sheet1.Cells(intRow, 8, intRow, 9).Border = New LineBorder(Color.Black, 0)
                        sprReport_Sheet1.Rows(intRow).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        sprReport_Sheet1.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        sprReport_Sheet1.Rows(intRow).BackColor = System.Drawing.Color.WhiteSmoke
                        sprReport_Sheet1.Rows(intRow).ForeColor = System.Drawing.Color.MidnightBlue
                        ' Skipping two rows leaves a spacer row between the total and the next
                        ' header. The spacer gets the closed challan's section code, so the column
                        ' 0 merge continues into it. For example, a total at row 3 puts the spacer
                        ' at row 4 and the next header at row 5.
                        intRow = intRow + 2

                        If intRow >= sprReport_Sheet1.RowCount - 1 Then
                            sprReport_Sheet1.RowCount += 2
                        End If

                        'add row for Section Code in next of total row
                        sprReport_Sheet1.Cells(intRow - 1, 0).Text = strSectionCode

                    End If

                    If intRow >= sprReport_Sheet1.RowCount - 1 Then
                        sprReport_Sheet1.RowCount += 1
                    End If
                    sprReport_Sheet1.Rows(intRow).VerticalAlignment = CellVerticalAlignment.Center
                    ' The header text spans from column 1 across the sheet, and column 0 of the
                    ' header gets the new record's section code so it merges with the detail rows
                    ' that follow.
                    sprReport_Sheet1.Cells(intRow, 1).ColumnSpan = sprReport_Sheet1.ColumnCount
                    ' DBNull fields become empty text and a missing Total shows as 0, so the
                    ' header line is still built for partly filled challans.
                    sprReport_Sheet1.Cells(intRow, 1).Text = "Challan Date : " + IIf(IsDBNull(sqlReaderTPForms.Item("DateOfPayment")), "", sqlReaderTPForms.Item("DateOfPayment"))
                    sprReport_Sheet1.Cells(intRow, 1).Text = sprReport_Sheet1.Cells(intRow, 1).Text & "     TDS Paid : " & IIf(IsDBNull(sqlReaderTPForms.Item("Total")), 0, sqlReaderTPForms.Item("Total")).ToString
                    sprReport_Sheet1.Cells(intRow, 1).Text = sprReport_Sheet1.Cells(intRow, 1).Text + "     Chq.No. : " + IIf(IsDBNull(sqlReaderTPForms.Item("ChqNo")), "", sqlReaderTPForms.Item("ChqNo"))
                    sprReport_Sheet1.Cells(intRow, 1).Text = sprReport_Sheet1.Cells(intRow, 1).Text + "     Challan Sr.No. : " + IIf(IsDBNull(sqlReaderTPForms.Item("ChallanSrNo")), "", sqlReaderTPForms.Item("ChallanSrNo"))
                    sprReport_Sheet1.Cells(intRow, 1).Text = sprReport_Sheet1.Cells(intRow, 1).Text + "     BSR Code : " + IIf(IsDBNull(sqlReaderTPForms.Item("BSRCode")), "", sqlReaderTPForms.Item("BSRCode"))
                    sprReport_Sheet1.Rows(intRow).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    sprReport_Sheet1.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1)

                    sprReport_Sheet1.Cells(intRow, 0).Text = sqlReaderTPForms.Item("SectionCode")

                    ' intRow1 marks the first detail row of this challan, which is where the sum
                    ' starts when the challan is closed.
                    intRow = intRow + 1
                    intRow1 = intRow

                End If

                If intRow >= sprReport_Sheet1.RowCount - 1 Then
                    sprReport_Sheet1.RowCount += 1
                End If

                sprReport_Sheet1.Cells(intRow, 0).Text = sqlReaderTPForms.Item("SectionCode")
                sprReport_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeducteeName")), "", sqlReaderTPForms.Item("DeducteeName"))
                sprReport_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeducteePAN")), "", sqlReaderTPForms.Item("DeducteePAN"))
                sprReport_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")), "", sqlReaderTPForms.Item("PaymentDate"))
                sprReport_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")), 0, sqlReaderTPForms.Item("AmtPaidCredited"))

                ' A RateChangedStatus of 1 shows ChangedRate instead of TDSRate. A DBNull status
                ' counts as 0, so the standard rate is shown.
                If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")), 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                    sprReport_Sheet1.Cells(intRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")), "", sqlReaderTPForms.Item("ChangedRate"))
                Else
                    sprReport_Sheet1.Cells(intRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")), "", sqlReaderTPForms.Item("TDSRate"))
                End If
                ' Amounts default to 0 for DBNull, so Val in the totals always reads a number;
                ' columns 6 to 9 here are the ones summed in each total row.
                sprReport_Sheet1.Cells(intRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")), 0, sqlReaderTPForms.Item("Tax"))
                sprReport_Sheet1.Cells(intRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")), 0, sqlReaderTPForms.Item("Surcharge"))
                sprReport_Sheet1.Cells(intRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")), 0, sqlReaderTPForms.Item("EC"))
                sprReport_Sheet1.Cells(intRow, 9).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")), 0, sqlReaderTPForms.Item("TotalTDS"))
                sprReport_Sheet1.Cells(intRow, 10).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtAfterTDS")), 0, sqlReaderTPForms.Item("AmtAfterTDS"))
                ' Both trackers are updated only after the row is written, so at the next challan
                ' change they still describe the challan being closed.
                strSectionCode = sqlReaderTPForms.Item("SectionCode")
                strQuarter = sqlReaderTPForms.Item("ChllanID").ToString

                intRow = intRow + 1
            Loop

        End If

        ' The reader is closed before the final total, which works only on sheet cells.
        sqlReaderTPForms.Close()

        ' NonEmptyRowCount is nonzero only if the loop wrote something, so an empty result adds no
        ' total row. The last challan never sees an ID change, so it is closed here with the same
        ' summing as inside the loop.
        If sprReport_Sheet1.NonEmptyRowCount <> 0 Then

            If intRow >= sprReport_Sheet1.RowCount - 1 Then
                sprReport_Sheet1.RowCount += 1
            End If

            ' intRow now points one past the last detail row, so this range covers exactly the
            ' last challan's transactions.
            For intRow1 = intRow1 To intRow - 1

                sprReport_Sheet1.Cells(intRow, 6).Text = Val(sprReport_Sheet1.Cells(intRow, 6).Text) + Val(sprReport_Sheet1.Cells(intRow1, 6).Text)
                sprReport_Sheet1.Cells(intRow, 7).Text = Val(sprReport_Sheet1.Cells(intRow, 7).Text) + Val(sprReport_Sheet1.Cells(intRow1, 7).Text)
                sprReport_Sheet1.Cells(intRow, 8).Text = Val(sprReport_Sheet1.Cells(intRow, 8).Text) + Val(sprReport_Sheet1.Cells(intRow1, 8).Text)
                sprReport_Sheet1.Cells(intRow, 9).Text = Val(sprReport_Sheet1.Cells(intRow, 9).Text) + Val(sprReport_Sheet1.Cells(intRow1, 9).Text)

            Next

            sprReport_Sheet1.Cells(intRow, 0).Text = strSectionCode
            sprReport_Sheet1.Cells(intRow, 1).ColumnSpan = 5
            sprReport_Sheet1.Cells(intRow, 1).Text = "Total of Transaction(s)"
            sprReport_Sheet1.Cells(intRow, 6, intRow, 7).Border = New LineBorder(Color.Black, 0)
            sprReport_Sheet1.Cells(intRow, 8, intRow, 9).Border = New LineBorder(Color.Black, 0)

            sprReport_Sheet1.Rows(intRow).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            sprReport_Sheet1.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center

            ' The two-row advance and the spacer section code mirror the in-loop total, leaving a
            ' spacer row under the final total.
            intRow = intRow + 2

            If intRow >= sprReport_Sheet1.RowCount - 1 Then
                sprReport_Sheet1.RowCount += 2
            End If

            'add row for Section Code in next of total row
            sprReport_Sheet1.Cells(intRow - 1, 0).Text = strSectionCode

        End If
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Deductee Wise Reports"

#Region "Generate Deductee Report"

    ''' <summary>
    ''' ChildTag is set from the menu item's Tag before FormDisplaySetting, DesignDeducteeReport and
    ''' FilterPurchaser run, in that order.
    ''' </summary>
    Private Sub GroupWiseToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupWiseToolStripMenuItem4.Click
        ChildTag = CStr(GroupWiseToolStripMenuItem4.Tag)

        Me.Cursor = Cursors.WaitCursor

        Call FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False

        Call DesignDeducteeReport()

        Call FilterPurchaser()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same sequence as the group-wise deductee handler, differing only in the Tag copied into
    ''' ChildTag.
    ''' </summary>
    Private Sub CityWiseToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChildTag = CStr(CityWiseToolStripMenuItem5.Tag)

        Me.Cursor = Cursors.WaitCursor

        Call FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False

        Call DesignDeducteeReport()

        Call FilterPurchaser()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same sequence as the other deductee handlers; only the Tag copied into ChildTag differs.
    ''' </summary>
    Private Sub WorkStatusWiseToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChildTag = CStr(WorkStatusWiseToolStripMenuItem2.Tag)

        Me.Cursor = Cursors.WaitCursor

        Call FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False

        Call DesignDeducteeReport()

        Call FilterPurchaser()

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Transaction Details Report"

    ''' <summary>
    ''' The filter panel shows only the Period label and combo, at fixed positions, before
    ''' DesignTransactionDeailReport and FilterPurchaser run.
    ''' </summary>
    Private Sub FYWiseToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChildTag = CStr(FYWiseToolStripMenuItem3.Tag)

        Me.Cursor = Cursors.WaitCursor

        Call FormDisplaySetting()
        filterPanel.Visible = True

        lblPeriod.Visible = True
        lblPeriod.Text = "Period"
        lblPeriod.Location = New System.Drawing.Point(10, 5)

        cboPeriod.Visible = True
        cboPeriod.Location = New System.Drawing.Point(100, 3)

        ' Clearing the selection means no period is chosen when FilterPurchaser first runs.
        cboPeriod.SelectedIndex = -1
        chkIncludeLeftEmployee.Visible = False

        Call DesignTransactionDeailReport()

        Call FilterPurchaser()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Shows the deductee, F.Y. and period selectors side by side at fixed x positions (10/110,
    ''' 350/380, 450/500) before designing and filtering.
    ''' </summary>
    Private Sub PurchaserWiseForAnyPeriodToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChildTag = CStr(PurchaserWiseForAnyPeriodToolStripMenuItem1.Tag)

        Me.Cursor = Cursors.WaitCursor

        Call FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False

        filterPanel.Visible = True

        lblEmployee_Deductee.Visible = True
        lblEmployee_Deductee.Text = "Select Deductee"
        lblEmployee_Deductee.Location = New System.Drawing.Point(10, 5)
        cboEmp_Ded_Purchaser.Visible = True
        cboEmp_Ded_Purchaser.Location = New System.Drawing.Point(110, 3)

        lblYear.Visible = True
        lblYear.Text = "F.Y."
        lblYear.Location = New System.Drawing.Point(350, 5)
        cboYear.Visible = True
        cboYear.Location = New System.Drawing.Point(380, 3)

        lblPeriod.Visible = True
        lblPeriod.Text = "Period"
        lblPeriod.Location = New System.Drawing.Point(450, 5)
        cboPeriod.Visible = True
        cboPeriod.Location = New System.Drawing.Point(500, 3)

        ' The deductee and year lists are loaded before their selections are cleared, so the
        ' combos start filled but with nothing selected.
        LoadPurchaserList()

        LoadYear()
        cboEmp_Ded_Purchaser.SelectedIndex = -1
        cboPeriod.SelectedIndex = -1
        cboYear.SelectedIndex = -1

        Call DesignTransactionDeailReport()

        Call FilterPurchaser()

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Other Client Wise Report"

    ''' <summary>
    ''' Other-client reports follow the same sequence but call DesignOtherReport and
    ''' FilterOtherClients; the ward-wise handler below differs only in its Tag.
    ''' </summary>
    Private Sub GroupWiseToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChildTag = CStr(GroupWiseToolStripMenuItem5.Tag)

        Me.Cursor = Cursors.WaitCursor

        Call FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False

        Call DesignOtherReport()

        Call FilterOtherClients()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub WardWiseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChildTag = CStr(WardWiseToolStripMenuItem1.Tag)

        Me.Cursor = Cursors.WaitCursor

        Call FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False

        Call DesignOtherReport()

        Call FilterOtherClients()

        Me.Cursor = Cursors.Default

    End Sub


#End Region

#End Region


End Class
