' Menu handlers that open income-tax deductee and challan reports in the shared spread sheet
' sprReport_Sheet1. Each handler first stores the menu item's Tag in ChildTag, then resets the
' form, hides the include-left-employee checkbox and sets the header text. The deductee and
' transaction handlers finish by calling a Design routine and then FilterDeductee. The challan
' handler builds its own ten columns and applies any saved column layout from dsReportStructure,
' matched on ParentTag and ChildTag. It then reads challans ordered by section and writes them in
' groups, each followed by a bold Total row.
Imports TaxPro_Reports
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports TaxProExcelUtility
Imports System.Data
Imports CrystalDecisions.Shared

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

#Region "IncomeTax Deducte Menu Selection"


    ''' <summary>
    ''' Group-wise deductee report. It shows no extra filter controls, so FilterDeductee runs with
    ''' only what FormDisplaySetting leaves on the form.
    ''' </summary>
    Private Sub GroupWiseToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles GroupWiseToolStripMenuItem3.Click
        ChildTag = GroupWiseToolStripMenuItem3.Tag
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        ReportHeaderPanelSetting("GroupWise Deductee Report")

        DesignDeducteeReport()

        FilterDeductee()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' City-wise deductee report. It follows the same steps as the group-wise handler and differs
    ''' only in the header text and the menu Tag stored in ChildTag.
    ''' </summary>
    Private Sub CityWiseToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles CityWiseToolStripMenuItem4.Click
        ChildTag = CityWiseToolStripMenuItem4.Tag
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        ReportHeaderPanelSetting("CityWise Deductee Report")

        DesignDeducteeReport()

        FilterDeductee()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Work-status-wise deductee report. It follows the same steps as the group-wise handler and
    ''' differs only in the header text and the menu Tag.
    ''' </summary>
    Private Sub WorkStatusWiseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles WorkStatusWiseToolStripMenuItem1.Click
        ChildTag = WorkStatusWiseToolStripMenuItem1.Tag
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        ReportHeaderPanelSetting("WorkStatusWise Deductee Report")

        DesignDeducteeReport()
        FilterDeductee()
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' FY-wise transaction report. It uses the transaction layout instead of the deductee layout
    ''' and shows only the period selector, placed at the left edge of the filter panel.
    ''' </summary>
    Private Sub FYWiseToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles FYWiseToolStripMenuItem2.Click
        ChildTag = FYWiseToolStripMenuItem2.Tag
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        filterPanel.Visible = True
        lblPeriod.Visible = True
        cboPeriod.Visible = True
        lblPeriod.Location = New System.Drawing.Point(10, 5)
        cboPeriod.Location = New System.Drawing.Point(100, 3)
        ' Clearing the period means no period is chosen when FilterDeductee runs on opening.
        cboPeriod.SelectedIndex = -1

        ReportHeaderPanelSetting("FYWise Transaction Report")
        DesignTransactionDeailReport()
        FilterDeductee()

        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Deductee transaction report for any period. It places three label and combo pairs left to
    ''' right in the filter panel: deductee at x 10/110, F.Y. at 350/380 and period at 450/500.
    ''' </summary>
    Private Sub DeducteeWiseForAnyPeriodToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeducteeWiseForAnyPeriodToolStripMenuItem.Click
        ChildTag = DeducteeWiseForAnyPeriodToolStripMenuItem.Tag
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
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

        ' The year and deductee combos are filled before their selections are cleared. After the
        ' loads, all three combos start with nothing selected.
        LoadYear()

        LoadDeducteeList()
        cboEmp_Ded_Purchaser.SelectedIndex = -1
        cboPeriod.SelectedIndex = -1
        cboYear.SelectedIndex = -1
        ReportHeaderPanelSetting("DeducteeWise Transaction Report for any Period")
        DesignTransactionDeailReport()
        FilterDeductee()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Challan report for the financial year chosen on frmOrganisationIndex. It lists the challans
    ''' used by TDS detail rows, grouped by section code, with a Total row after each group.
    ''' </summary>
    Private Sub ChallanReportToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ChallanReportToolStripMenuItem3.Click
        Me.Cursor = Cursors.WaitCursor
        ChildTag = ChallanReportToolStripMenuItem3.Tag
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        ReportHeaderPanelSetting("Challan Report For F.Y." & frmOrganisationIndex.cboFinancialYear.Text)
        sprReport_Sheet1.ColumnHeader.Rows.Count = 1
        ' Setting ColumnCount to 0 and then to 10 rebuilds the columns, so labels, tags and cell
        ' types left by an earlier report do not carry over.
        sprReport_Sheet1.ColumnCount = 0
        sprReport_Sheet1.ColumnCount = 10
        sprReport_Sheet1.OperationMode = OperationMode.ReadOnly
        sprReport_Sheet1.ColumnHeader.Rows.Count = 1
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False
        sprReport_Sheet1.Columns(0).Label = "Section"
        ' Always-merge joins adjacent cells with the same section code, so each section's code
        ' appears once down its group.
        sprReport_Sheet1.Columns(0).MergePolicy = MergePolicy.Always
        sprReport_Sheet1.Columns(1).Label = "Challan Date"
        sprReport_Sheet1.Columns(1).Tag = "DateOfPayment"
        ' A text cell type shows the payment date exactly as the reader returns it, with no date
        ' formatting by the spread.
        sprReport_Sheet1.Columns(1).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        sprReport_Sheet1.Columns(2).Label = "Challan / Transfer Vou.No."
        sprReport_Sheet1.Columns(2).Tag = "ChallanSrNo"
        sprReport_Sheet1.Columns(3).Label = "Chq No"
        sprReport_Sheet1.Columns(3).Tag = "ChqNo"
        sprReport_Sheet1.Columns(4).Label = "BSR Code"
        sprReport_Sheet1.Columns(4).Tag = "BSRCode"
        sprReport_Sheet1.Columns(5).Label = "TDS"
        sprReport_Sheet1.Columns(5).Tag = "IncomeTax"
        ' A column range sets alignment on two columns at once: here TDS and Surcharge. Later
        ' lines cover Edu.Cess with Interest, and then Total on its own.
        sprReport_Sheet1.Columns(5, 6).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(6).Label = "Surcharge"
        sprReport_Sheet1.Columns(6).Tag = "Surcharge"
        sprReport_Sheet1.Columns(7).Label = "Edu.Cess"
        sprReport_Sheet1.Columns(7).Tag = "EducationCess"
        sprReport_Sheet1.Columns(7, 8).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(8).Label = "Interest & Other"
        sprReport_Sheet1.Columns(8).Tag = "Interest"
        sprReport_Sheet1.Columns(9).Label = "Total Tax Deposited"
        sprReport_Sheet1.Columns(9).Tag = "Total"
        sprReport_Sheet1.Columns(9).HorizontalAlignment = CellHorizontalAlignment.Right

        Dim I, J As Integer

        ' With a saved layout for this report, each column is looked up by its header label.
        ' Columns with no saved row keep the spread's default width. Without any saved layout, all
        ' ten columns get width 100.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "" & "").Length > 0 Then
            For i = 0 To sprReport_Sheet1.ColumnCount - 1
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'").Length > 0 Then
                    ' A null ColumnVisibleValue counts as False. A True value shows the column
                    ' at its saved width; any other value hides it.
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'")(0)("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(i).Visible = True
                        ' A null saved width becomes 0, which leaves a visible column with no
                        ' width.
                        sprReport_Sheet1.Columns(i).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(i).Label & "'")(0)("ColumnWidth"))
                    Else
                        sprReport_Sheet1.Columns(i).Visible = False
                    End If
                End If
            Next
        Else
            ' Each range covers two columns, so these five lines set all ten columns to 100.
            sprReport_Sheet1.Columns(0, 1).Width = 100
            sprReport_Sheet1.Columns(2, 3).Width = 100
            sprReport_Sheet1.Columns(4, 5).Width = 100
            sprReport_Sheet1.Columns(6, 7).Width = 100
            sprReport_Sheet1.Columns(8, 9).Width = 100

        End If

        ' The query selects challans for this deductor and assessment year, limited to challan IDs
        ' referenced by TDS detail rows for the FY, and skips rows without a section code. The
        ' ordering by SectionCode is what the grouping loop below depends on.
        StrSql = "Select ChallanID,SectionCode,DateOfPayment,ChallanSrNo,ChqNo,BSRCode,IncomeTax,Surcharge,Interest,Other,EducationCess,Total From  Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And  ChallanID In (Select Distinct ChllanID From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  FY=@FY And ChllanID Is Not Null And ChllanID <> 0 )  And SectionCode Is Not Null And SectionCode <> '' Order By SectionCode"

        ' Saved sort columns are appended in SortingOrder as extra ORDER BY keys after
        ' SectionCode, and each "]" is doubled inside the brackets. For example, DBColumnName
        ' DateOfPayment gives "Order By SectionCode, [DateOfPayment]", so challans are sorted by
        ' date within each section.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
            For I = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn=1", "SortingOrder ASC").Length - 1
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn =1 ", "SortingOrder ASC")(I)("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn =1 ", "SortingOrder ASC")(I)("DBColumnName")) <> "" Then
                    StrSql = StrSql & ", [" & Replace(CStr(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(I)("DBColumnName")), "]", "]]") & "]"
                End If
            Next
        End If
        ' The connection is checked before the command is built. A CommandTimeout of 0 lets the
        ' reader wait without limit.
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        ' Both parameters come from one combo text. For text of the form YYYY-YYYY, @FY gets the
        ' first four characters and @AY gets the last four.
        sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        If sqlReaderTPForms.HasRows Then
            ' I = -1 means no group has started. strQuarter holds the previous row's section code
            ' for detecting a change.
            I = -1
            strQuarter = ""
            While sqlReaderTPForms.Read
                If strQuarter <> sqlReaderTPForms("SectionCode") Then
                    If I <> -1 Then
                        I = I
                        If I >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                        ' The "Total" label spans the five text columns. The five amount columns
                        ' to its right hold the sums.
                        sprReport_Sheet1.Cells(I, 0).ColumnSpan = 5
                        sprReport_Sheet1.Cells(I, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                        sprReport_Sheet1.Rows(I).VerticalAlignment = CellVerticalAlignment.Center
                        sprReport_Sheet1.Cells(I, 0).Text = "Total"
                        sprReport_Sheet1.Rows(I).Border = (New FarPoint.Win.LineBorder(Black, 1))
                        sprReport_Sheet1.Rows(I).Font = New System.Drawing.Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        sprReport_Sheet1.Rows(I).BackColor = WhiteSmoke
                        sprReport_Sheet1.Rows(I).ForeColor = MidnightBlue
                        ' J starts at the group's first row. Example: TDS 100 in row 0 and 50 in
                        ' row 1 give 150 in Total row 2, after which the next group starts at row
                        ' 3.
                        For J = J To I - 1
                            ' Val reads each cell's text as a number. The Total cell starts empty,
                            ' which counts as 0, and grows as each row is added.
                            sprReport_Sheet1.Cells(I, 5).Text = Val(sprReport_Sheet1.Cells(I, 5).Text) + Val(sprReport_Sheet1.Cells(J, 5).Text)
                            sprReport_Sheet1.Cells(I, 6).Text = Val(sprReport_Sheet1.Cells(I, 6).Text) + Val(sprReport_Sheet1.Cells(J, 6).Text)
                            sprReport_Sheet1.Cells(I, 7).Text = Val(sprReport_Sheet1.Cells(I, 7).Text) + Val(sprReport_Sheet1.Cells(J, 7).Text)
                            sprReport_Sheet1.Cells(I, 8).Text = Val(sprReport_Sheet1.Cells(I, 8).Text) + Val(sprReport_Sheet1.Cells(J, 8).Text)
                            sprReport_Sheet1.Cells(I, 9).Text = Val(sprReport_Sheet1.Cells(I, 9).Text) + Val(sprReport_Sheet1.Cells(J, 9).Text)
                        Next
                        I = I + 1
                        J = I
                    Else
                        I = I + 1
                        J = I
                    End If
                End If
                If I >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                sprReport_Sheet1.Cells(I, 0).Text = IIf(IsDBNull(sqlReaderTPForms("SectionCode")), "", sqlReaderTPForms("SectionCode"))
                sprReport_Sheet1.Cells(I, 1).Text = IIf(IsDBNull(sqlReaderTPForms("DateOfPayment")), "", sqlReaderTPForms("DateOfPayment"))
                sprReport_Sheet1.Cells(I, 2).Text = IIf(IsDBNull(sqlReaderTPForms("ChallanSrNo")), "", sqlReaderTPForms("ChallanSrNo"))
                sprReport_Sheet1.Cells(I, 3).Text = IIf(IsDBNull(sqlReaderTPForms("ChqNo")), "", sqlReaderTPForms("ChqNo"))
                sprReport_Sheet1.Cells(I, 4).Text = IIf(IsDBNull(sqlReaderTPForms("BSRCode")), "", sqlReaderTPForms("BSRCode"))
                ' Null amounts are written as 0 so that the Val sums in the Total rows stay
                ' numeric.
                sprReport_Sheet1.Cells(I, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                sprReport_Sheet1.Cells(I, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                sprReport_Sheet1.Cells(I, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EducationCess")), 0, sqlReaderTPForms("EducationCess"))
                sprReport_Sheet1.Cells(I, 8).Text = IIf(IsDBNull(sqlReaderTPForms("Interest")), 0, sqlReaderTPForms("Interest"))
                ' The Interest & Other column holds Interest plus Other. For example, interest 10
                ' and other 5 show as 15.
                sprReport_Sheet1.Cells(I, 8).Text = Val(sprReport_Sheet1.Cells(I, 8).Text) + IIf(IsDBNull(sqlReaderTPForms("Other")), 0, sqlReaderTPForms("Other"))
                sprReport_Sheet1.Cells(I, 9).Text = IIf(IsDBNull(sqlReaderTPForms("Total")), 0, sqlReaderTPForms("Total"))
                ' The stored section code is compared against the next row's code to detect where
                ' a group ends.
                strQuarter = sqlReaderTPForms("SectionCode")
                I = I + 1
            End While
        End If
        sqlReaderTPForms.Close()
        ' The loop writes a Total row only when the section changes, so the last group's Total row
        ' is written here after the loop. This step is skipped when the sheet holds no data.
        If sprReport_Sheet1.NonEmptyRowCount <> 0 Then
            If I >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
            sprReport_Sheet1.Cells(I, 0).ColumnSpan = 5
            sprReport_Sheet1.Cells(I, 0).HorizontalAlignment = CellHorizontalAlignment.Center
            sprReport_Sheet1.Rows(I).VerticalAlignment = CellVerticalAlignment.Center
            sprReport_Sheet1.Cells(I, 0).Text = "Total"
            sprReport_Sheet1.Rows(I).Border = (New FarPoint.Win.LineBorder(Black, 1))
            sprReport_Sheet1.Rows(I).Font = New System.Drawing.Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            sprReport_Sheet1.Rows(I).BackColor = WhiteSmoke
            sprReport_Sheet1.Rows(I).ForeColor = MidnightBlue
            ' The last group's rows, J to I-1, are summed into the final Total row at I, in the
            ' same way as the totals written inside the loop.
            For J = J To I - 1
                sprReport_Sheet1.Cells(I, 5).Text = Val(sprReport_Sheet1.Cells(I, 5).Text) + Val(sprReport_Sheet1.Cells(J, 5).Text)
                sprReport_Sheet1.Cells(I, 6).Text = Val(sprReport_Sheet1.Cells(I, 6).Text) + Val(sprReport_Sheet1.Cells(J, 6).Text)
                sprReport_Sheet1.Cells(I, 7).Text = Val(sprReport_Sheet1.Cells(I, 7).Text) + Val(sprReport_Sheet1.Cells(J, 7).Text)
                sprReport_Sheet1.Cells(I, 8).Text = Val(sprReport_Sheet1.Cells(I, 8).Text) + Val(sprReport_Sheet1.Cells(J, 8).Text)
                sprReport_Sheet1.Cells(I, 9).Text = Val(sprReport_Sheet1.Cells(I, 9).Text) + Val(sprReport_Sheet1.Cells(J, 9).Text)
            Next
        End If
        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class
