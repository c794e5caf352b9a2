' Builds the challan report for the selected financial year in the sprReport grid when the Challan
' Report menu item is clicked. The handler first lays out nine fixed columns. It then applies any
' saved width and visibility for this report from dsReportStructure, or falls back to fixed
' widths. Next it queries the Challan table for challans tied to this deductor, through quarterly
' employee TDS rows or salary TDS transaction rows depending on blnShowSalaryTDS, and writes them
' grouped by quarter. Each quarter gets a spanning header row, one row per challan and a Total row
' summing the amount columns. It relies on form state set elsewhere: ParentTag, dsReportStructure,
' intDeductorAssesseeNo, cnTpForms and the financial year combo on frmOrganisationIndex.
Imports System.Web.Services.Description
Imports System.Windows.Forms
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports FarPoint.Excel
Imports FarPoint.Win.Spread.CalcEngine
Imports System.Linq
Imports Microsoft.Office.Interop


Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The menu item's Tag becomes ChildTag, which together with ParentTag selects this report's
    ''' rows in dsReportStructure for both the column layout and the extra sort keys below.
    ''' </summary>
    Private Sub ChallanReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChallanReportToolStripMenuItem.Click
        ChildTag = ChallanReportToolStripMenuItem.Tag
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()

        chkIncludeLeftEmployee.Visible = False

        ReportHeaderPanelSetting("Challan report for F.Y. " & frmOrganisationIndex.cboFinancialYear.Text)
        sprReport_Sheet1.OperationMode = OperationMode.ReadOnly
        sprReport_Sheet1.ColumnHeader.Rows.Count = 1
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False
        ' Setting each count to zero before the target value discards the columns and rows left by
        ' whatever report the grid showed before.
        sprReport_Sheet1.ColumnCount = 0
        sprReport_Sheet1.ColumnCount = 9
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 10
        sprReport_Sheet1.Columns(0).Label = "Challan Date"
        sprReport_Sheet1.Columns(0).CellType = New TextCellType

        sprReport_Sheet1.Columns(1).Label = "Challan No. / Transfer Vou. No."
        sprReport_Sheet1.Columns(2).Label = "Chq./DD No."
        sprReport_Sheet1.Columns(3).Label = "BSR Code"
        sprReport_Sheet1.Columns(4).Label = "TDS"
        sprReport_Sheet1.Columns(4).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(5).Label = "Surcharge"
        sprReport_Sheet1.Columns(5).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(6).Label = "Edu.Cess"
        sprReport_Sheet1.Columns(6).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(7).Label = "Interest & Other"
        sprReport_Sheet1.Columns(7).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(8).Label = "Total Tax Deposited"
        sprReport_Sheet1.Columns(8).HorizontalAlignment = CellHorizontalAlignment.Right
        ' Rows are cleared again so the grid starts at ten empty rows; the read loop grows it one
        ' row at a time as needed.
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 10

        Dim I, K As Integer
        I = -1
        ' Starting from "-1" means the first row read starts a quarter group unless its Quarter
        ' equals that text.
        strQuarter = "-1"

        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
            For I = 0 To sprReport_Sheet1.ColumnCount - 1
                ' Saved layout rows match on the exact label text, so changing a label above drops
                ' that column's saved width and visibility. Columns with no matching row keep
                ' their current width and visibility; a column saved as hidden is hidden.
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(I).Label & "'").Length > 0 Then
                    ' A null ColumnVisibleValue counts as False and hides the column, and a null
                    ' ColumnWidth on a visible column sets its width to 0. Only visible columns
                    ' take the saved width; hidden ones keep the width they already had.
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(I).Label & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(I).Label & "'")(0).Item("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(I).Visible = True
                        sprReport_Sheet1.Columns(I).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(I).Label & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(I).Label & "'")(0).Item("ColumnWidth"))
                    Else
                        sprReport_Sheet1.Columns(I).Visible = False
                    End If
                End If
            Next
        Else
            ' With no saved layout, the range call sets columns 0 to 2 to 80 and the next line
            ' widens column 1 to 120; columns 3 to 8 get 80.
            sprReport_Sheet1.Columns(0, 2).Width = 80
            sprReport_Sheet1.Columns(1).Width = 120
            sprReport_Sheet1.Columns(3, 4).Width = 80
            sprReport_Sheet1.Columns(5, 6).Width = 80
            sprReport_Sheet1.Columns(7, 8).Width = 80
        End If

        ' Both queries return the same columns and differ only in which table decides which
        ' challans belong to this deductor and year. Here a challan joins on both ChallanID and
        ' Quarter against distinct pairs from the quarterly details, skipping pairs whose Quarter
        ' is null or empty or whose ChallanID is null or zero.
        If blnShowSalaryTDS = True Then
            StrSql = "Select Quarter,DateOfPayment,ChallanSrNo,BSRCode,IncomeTax,Surcharge,Interest,Other,Total ,ChallanID,ChqNo,EducationCess " &
                    "From  Challan " &
                    "INNER JOIN (Select Distinct Quarter As trQuarter,ChallanID as trChallanID From [Employee Quarterly TDS Details] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And FinancialYear=@FY And Quarter Is Not Null And Quarter <> '' And ChallanID Is Not Null And ChallanID <> 0) B On ChallanID=B.trChallanID And Quarter=B.trQuarter " &
                    " Where  AssesseeNo=" & intDeductorAssesseeNo.ToString() & " And AY=@AY " &
                    "Order By Quarter,ChallanID"
        Else
            ' Here the join is on ChallanID alone against salary transaction rows for the year,
            ' and the outer filter again drops null or zero challan IDs.
            StrSql = "Select Quarter,DateOfPayment,ChallanSrNo,BSRCode,IncomeTax,Surcharge,Interest,Other,Total ,ChallanID,ChqNo,EducationCess " &
                    "From  Challan INNER JOIN (Select Distinct ChallanID as trChallanID From [Salary TDS Transaction Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And  FY=@FY And ChallanID Is Not Null And ChallanID <> 0 ) B " &
                    "On ChallanID=B.trChallanID Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & " And  AY=@AY And ChallanID Is Not Null And ChallanID <> 0 " &
                    " Order By Quarter,ChallanID"
        End If

        ' Saved sort columns, in SortingOrder order, are appended after "Order By
        ' Quarter,ChallanID" as further keys, so they only break ties between rows sharing Quarter
        ' and ChallanID. Quarter has to stay the first key because the read loop starts a new
        ' group whenever Quarter changes. Entries with a null or empty DBColumnName are skipped.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
            For I = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn=1", "SortingOrder ASC").Length - 1
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn =1 ", "SortingOrder ASC")(I).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn =1 ", "SortingOrder ASC")(I).Item("DBColumnName")) <> "" Then
                    StrSql = StrSql + ", [" + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(I).Item("DBColumnName") + "]"
                End If
            Next
        End If

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' Both parameters come from the financial year text: @FY is its first four characters and
        ' @AY its last four, so the filters match only when the combo text begins and ends with
        ' those values.
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4))
        ' A timeout of 0 lets the command run with no time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        Try

        I = 0
        If sqlReaderTPForms.HasRows = True Then
            While sqlReaderTPForms.Read()
                ' Worked example: two challans in quarter A then one in quarter B give a header at
                ' row 0, data at rows 1 and 2, A's Total at row 3 summing rows 1 to 2, B's header
                ' at row 4, data at row 5 and the final Total at row 6 summing row 5.
                If strQuarter <> sqlReaderTPForms("Quarter") Then
                    I = I
                    If I <> 0 Then
                        sprReport_Sheet1.Cells(I, 0).Text = "Total"
                        sprReport_Sheet1.Cells(I, 0).ColumnSpan = 4
                        sprReport_Sheet1.Rows(I).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
                        sprReport_Sheet1.Rows(I).Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                        sprReport_Sheet1.Rows(I).BackColor = Color.WhiteSmoke
                        sprReport_Sheet1.Rows(I).ForeColor = Color.MidnightBlue
                        ' Totals are kept as text: each cell is read with Val, which treats an
                        ' empty cell as 0, added to and written back. The loop leaves K equal to
                        ' I, and K is reset after the next header.
                        For K = K To I - 1
                            sprReport_Sheet1.Cells(I, 4).Text = Val(sprReport_Sheet1.Cells(I, 4).Text) + Val(sprReport_Sheet1.Cells(K, 4).Text)
                            sprReport_Sheet1.Cells(I, 5).Text = Val(sprReport_Sheet1.Cells(I, 5).Text) + Val(sprReport_Sheet1.Cells(K, 5).Text)
                            sprReport_Sheet1.Cells(I, 6).Text = Val(sprReport_Sheet1.Cells(I, 6).Text) + Val(sprReport_Sheet1.Cells(K, 6).Text)
                            sprReport_Sheet1.Cells(I, 7).Text = Val(sprReport_Sheet1.Cells(I, 7).Text) + Val(sprReport_Sheet1.Cells(K, 7).Text)
                            sprReport_Sheet1.Cells(I, 8).Text = Val(sprReport_Sheet1.Cells(I, 8).Text) + Val(sprReport_Sheet1.Cells(K, 8).Text)
                        Next
                        I = I + 1
                    End If
                    If I >= sprReport_Sheet1.RowCount - 1 Then
                        sprReport_Sheet1.RowCount += 1
                    End If
                    sprReport_Sheet1.Cells(I, 0).Text = "Quarter - " + sqlReaderTPForms("Quarter")
                    sprReport_Sheet1.Cells(I, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                    sprReport_Sheet1.Cells(I, 0).VerticalAlignment = CellVerticalAlignment.Center
                    ' The header spans every column and sits above K, so it lies outside the range
                    ' summed by that quarter's Total.
                    sprReport_Sheet1.Cells(I, 0).ColumnSpan = sprReport_Sheet1.ColumnCount
                    sprReport_Sheet1.Rows(I).BackColor = Color.AliceBlue
                    sprReport_Sheet1.Rows(I).Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    I = I + 1
                    K = I
                    If I >= sprReport_Sheet1.RowCount - 1 Then
                        sprReport_Sheet1.RowCount += 1
                    End If
                End If
                If I >= sprReport_Sheet1.RowCount - 1 Then
                    sprReport_Sheet1.RowCount += 1
                End If
                ' Null text fields become empty strings and null amounts become 0, so every data
                ' row adds a number to the Total sums.
                sprReport_Sheet1.Cells(I, 0).Text = IIf(IsDBNull(sqlReaderTPForms("DateOfPayment")) = True, "", sqlReaderTPForms("DateOfPayment"))
                sprReport_Sheet1.Cells(I, 1).Text = IIf(IsDBNull(sqlReaderTPForms("ChallanSrNo")) = True, "", sqlReaderTPForms("ChallanSrNo"))
                sprReport_Sheet1.Cells(I, 2).Text = IIf(IsDBNull(sqlReaderTPForms("ChqNo")) = True, "", sqlReaderTPForms("ChqNo"))
                sprReport_Sheet1.Cells(I, 3).Text = IIf(IsDBNull(sqlReaderTPForms("BSRCode")) = True, "", sqlReaderTPForms("BSRCode"))
                sprReport_Sheet1.Cells(I, 4).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")) = True, 0, sqlReaderTPForms("IncomeTax"))
                sprReport_Sheet1.Cells(I, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")) = True, 0, sqlReaderTPForms("Surcharge"))
                sprReport_Sheet1.Cells(I, 6).Text = IIf(IsDBNull(sqlReaderTPForms("EducationCess")) = True, 0, sqlReaderTPForms("EducationCess"))
                sprReport_Sheet1.Cells(I, 7).Text = IIf(IsDBNull(sqlReaderTPForms("Interest")) = True, 0, sqlReaderTPForms("Interest"))
                ' Column 7 holds Interest plus Other, added through Val. Column 8 shows the stored
                ' Total as read and is not recomputed from the other columns.
                sprReport_Sheet1.Cells(I, 7).Text = Val(sprReport_Sheet1.Cells(I, 7).Text) + IIf(IsDBNull(sqlReaderTPForms("Other")) = True, 0, sqlReaderTPForms("Other"))
                sprReport_Sheet1.Cells(I, 8).Text = IIf(IsDBNull(sqlReaderTPForms("Total")) = True, 0, sqlReaderTPForms("Total"))
                I = I + 1
                ' The quarter is recorded after the row is written, so the next row can tell
                ' whether a new group starts.
                strQuarter = sqlReaderTPForms("Quarter")
            End While
        End If
        ' When no rows were read the grid stays empty and no Total row is written. Otherwise this
        ' closes the last quarter, whose rows run from K to I-1.
        If sprReport_Sheet1.NonEmptyRowCount <> 0 Then

            sprReport_Sheet1.Cells(I, 0).Text = "Total"
            sprReport_Sheet1.Cells(I, 0).ColumnSpan = 4
            ' The per-quarter totals style the whole row. The final Total instead applies the
            ' border and bold font to cell 0 and, after summing, to cells 4 to 8.
            sprReport_Sheet1.Cells(I, 0).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
            sprReport_Sheet1.Cells(I, 0).Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            sprReport_Sheet1.Rows(I).BackColor = Color.WhiteSmoke
            sprReport_Sheet1.Rows(I).ForeColor = Color.MidnightBlue
            For K = K To I - 1
                sprReport_Sheet1.Cells(I, 4).Text = Val(sprReport_Sheet1.Cells(I, 4).Text) + Val(sprReport_Sheet1.Cells(K, 4).Text)
                sprReport_Sheet1.Cells(I, 5).Text = Val(sprReport_Sheet1.Cells(I, 5).Text) + Val(sprReport_Sheet1.Cells(K, 5).Text)
                sprReport_Sheet1.Cells(I, 6).Text = Val(sprReport_Sheet1.Cells(I, 6).Text) + Val(sprReport_Sheet1.Cells(K, 6).Text)
                sprReport_Sheet1.Cells(I, 7).Text = Val(sprReport_Sheet1.Cells(I, 7).Text) + Val(sprReport_Sheet1.Cells(K, 7).Text)
                sprReport_Sheet1.Cells(I, 8).Text = Val(sprReport_Sheet1.Cells(I, 8).Text) + Val(sprReport_Sheet1.Cells(K, 8).Text)
            Next
            sprReport_Sheet1.Cells(I, 4).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
            sprReport_Sheet1.Cells(I, 5).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
            sprReport_Sheet1.Cells(I, 6).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
            sprReport_Sheet1.Cells(I, 7).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
            sprReport_Sheet1.Cells(I, 8).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
            sprReport_Sheet1.Cells(I, 4).Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            sprReport_Sheet1.Cells(I, 5).Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            sprReport_Sheet1.Cells(I, 6).Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            sprReport_Sheet1.Cells(I, 7).Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            sprReport_Sheet1.Cells(I, 8).Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        End If

        Finally
            ' Closing the reader in Finally lets later commands use cnTpForms even if filling the
            ' grid throws, and the cursor is restored on the same path.
            sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
