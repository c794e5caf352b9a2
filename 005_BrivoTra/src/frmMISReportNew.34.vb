' Builds the Challan Summary report for the selected financial year in the form's spread sheet,
' grouping employee TDS rows under the challan they were paid through. The handler lays out nine
' columns and applies any saved column layout from dsReportStructure, keyed by ParentTag and the
' menu item's tag. It then picks one of two SQL queries depending on blnShowSalaryTDS and adds any
' saved sort columns. It streams the result through a shared reader, writing a challan header row
' before each group and two total rows after it. The grouping only works because the query orders
' rows by ChallanID first.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports System.Math
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports Microsoft.VisualBasic.Strings

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form


#Region "Challan Summary"

    Private Sub ChallanSummaryReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChallanSummaryReportToolStripMenuItem.Click
        Dim TotalAsPerComputation As Double
        Dim TotalAsPerTDSPay As Double

        ' ChildTag and ParentTag together select this report's rows in dsReportStructure, both for
        ' column layout and for extra sort columns.
        ChildTag = ChallanSummaryReportToolStripMenuItem.Tag

        'Read Report Structure and if any record exists then set the visibility and width of the columns found in it
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False
        ReportHeaderPanelSetting("Challan Summary Report for F.Y. " & frmOrganisationIndex.cboFinancialYear.Text)

        With sprReport_Sheet1

            .OperationMode = OperationMode.ReadOnly
            .ColumnHeader.Rows.Count = 1
            .ColumnHeader.Visible = True
            .RowHeader.Visible = False
            ' Setting the counts to zero first drops the previous report's columns and rows, so no
            ' earlier labels or formatting carry over into this layout.
            .ColumnCount = 0
            .ColumnCount = 9
            .RowCount = 0
            .RowCount = 10

            .Columns(0).Label = "Employee Name"
            .Columns(1).Label = "PAN"
            .Columns(2).Label = "Deduction Date"
            .Columns(3).Label = "Deposit Date"

            ' The date columns are plain text cells, so the dates show as whatever text the reader
            ' returns.
            .Columns(2).CellType = New TextCellType
            .Columns(3).CellType = New TextCellType


            .Columns(4).Label = "TaxableAmount"
            .Columns(4).HorizontalAlignment = CellHorizontalAlignment.Center

            .Columns(5).Label = "TDS"
            .Columns(5).HorizontalAlignment = CellHorizontalAlignment.Center

            .Columns(6).Label = "Surcharge"
            .Columns(6).HorizontalAlignment = CellHorizontalAlignment.Center

            .Columns(7).Label = "Edu.Cess"
            .Columns(7).HorizontalAlignment = CellHorizontalAlignment.Center

            .Columns(8).Label = "Total TDS"
            .Columns(8).HorizontalAlignment = CellHorizontalAlignment.Center

            Dim i As Integer

            ' Saved settings are used only if at least one structure row exists for this report.
            ' Columns are matched by their header label, and a column with no matching row keeps
            ' the sheet's default width.
            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
                For i = 0 To .ColumnCount - 1
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & .Columns(i).Label & "'").Length > 0 Then
                        ' A null visibility value counts as not visible. A column matched this way
                        ' is hidden and keeps its width.
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & .Columns(i).Label & "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & .Columns(i).Label & "'")(0)("ColumnVisibleValue")) = True Then
                            .Columns(i).Visible = True
                            ' A null saved width becomes 0.
                            .Columns(i).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & .Columns(i).Label & "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & .Columns(i).Label & "'")(0)("ColumnWidth"))
                        Else
                            .Columns(i).Visible = False
                        End If
                    End If
                Next
            Else

                .Columns(0).Width = 150
                ' Each two-argument Columns call sets the width of an inclusive range of columns,
                ' here columns 1 to 2.
                .Columns(1, 2).Width = 110
                .Columns(3, 4).Width = 80
                .Columns(5, 6).Width = 80
                .Columns(7, 8).Width = 80

            End If

            ' Both queries return the same aliases, so the reading loop below works for either. In
            ' the quarterly-details query, TaxableAmount is a literal 0. AY and FY are filled in
            ' as parameters, while the assessee number is written into the text.
            If blnShowSalaryTDS = True Then
                StrSql = "Select EmployeeName As Name,EmployeePan As PAN,0 as TaxableAmount,DeductionDate As DeDate," &
                        "DepositDate As DsDate,TDS As TTDS,Surcharge As SC,EducationCess As EC,TotalTDS As Total,ChallanID,B.* From [Employee Quarterly TDS Details]  INNER JOIN (Select Total As TotalDeposited,DateOfPayment,BSRCode,ChallanSrNo,ChqNo,ChallanID as CID,TotalAsPerComputation From Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & " And  AY=@AY And ChallanID Is Not Null And ChallanID <> 0) B On ChallanID=CID Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And FinancialYear=@FY And  ChallanID Is Not Null And ChallanID <> 0 Order By ChallanID, EmployeeName "
            Else
                StrSql = "Select EmployeeName AS Name,PAN As PAN,TaxableAmount,DeductionDate As DeDate,DepositDate As DsDate,Tax As TTDS," &
                      "Surcharge As SC,EC As EC,TotalTDS As Total,ChallanID,B.* From [Salary TDS Transaction Details] INNER JOIN " &
                      "(Select ChallanID As CID ,  ChqNo,BSRCode,ChallanSrNo ,TotalAsPerComputation,Total as TotalDeposited From Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & " And AY=@AY And  ChallanID Is Not Null And ChallanID <> 0 ) B On ChallanID = b.CID Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And FY=@FY And  ChallanID Is Not Null And ChallanID <> 0 Order By ChallanID ,EmployeeName"
            End If


            ' Saved sort columns are taken in ascending SortingOrder. Entries with a null or empty
            ' DBColumnName are skipped. Each name is bracketed and appended to the ORDER BY list,
            ' so it only breaks ties after ChallanID and EmployeeName.
            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                For i = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn=1", "SortingOrder ASC").Length - 1
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn =1 ", "SortingOrder ASC")(i)("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn =1 ", "SortingOrder ASC")(i)("DBColumnName")) <> "" Then
                        StrSql = StrSql + ", [" + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(i)("DBColumnName") + "]"
                    End If
                Next
            End If

            ' The connection is checked before cnTpForms is used for the command.
            CheckDatabaseConnection()


            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' AY takes the last four characters of the financial-year text and FY takes the first
            ' four. For text of the form NNNN-MMMM, AY gets MMMM and FY gets NNNN.
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            ' A timeout of 0 makes the command wait without limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()

            If sqlReaderTPForms.HasRows Then
                i = 0
                ' strQuarter holds the ChallanID of the previous row. Both queries exclude null
                ' ChallanIDs, so the first row always differs from the reset value and opens the
                ' first group.
                strQuarter = ""

                While sqlReaderTPForms.Read
                    If strQuarter <> sqlReaderTPForms("ChallanID").ToString Then
                        i = i

                        ' Each write is preceded by this check, which keeps at least one spare row
                        ' beyond i and grows the sheet one row at a time past its initial ten
                        ' rows.
                        If i >= .RowCount - 1 Then .RowCount += 1

                        ' When i is 0 no group has been written yet. For any later challan, the
                        ' previous group's totals are written first, using the values saved when
                        ' that group began.
                        If i <> 0 Then
                            If i >= .RowCount - 1 Then .RowCount += 1
                            .Cells(i, 0).Text = "Total as per Transactions "
                            ' This figure is the challan's own TotalAsPerComputation, not a sum of
                            ' the detail rows shown above it.
                            .Cells(i, 3).Text = TotalAsPerComputation.ToString
                            .Rows(i).HorizontalAlignment = CellHorizontalAlignment.Center
                            .Cells(i, 0).ColumnSpan = 3
                            .Rows(i).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            .Rows(i).VerticalAlignment = CellVerticalAlignment.Center
                            .Rows(i).BackColor = Color.WhiteSmoke
                            .Rows(i).ForeColor = Color.MidnightBlue

                            i += 1
                            If i >= .RowCount - 1 Then .RowCount += 1
                            .Cells(i, 0).Text = "Total Tax Deposited In Challan "
                            .Rows(i).HorizontalAlignment = CellHorizontalAlignment.Center
                            .Cells(i, 0).ColumnSpan = 3
                            .Cells(i, 3).Text = TotalAsPerTDSPay
                            .Rows(i).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            .Rows(i).VerticalAlignment = CellVerticalAlignment.Center
                            .Rows(i).BackColor = Color.WhiteSmoke
                            .Rows(i).ForeColor = Color.MidnightBlue


                            ' The step of 2 leaves a blank spacer row at i - 1, which is merged
                            ' across every column to separate the groups.
                            i += 2
                            If i >= .RowCount - 1 Then .RowCount += 1
                            .Cells(i - 1, 0).ColumnSpan = .ColumnCount
                        End If

                        'Date of Deposit
                        If i >= .RowCount - 1 Then .RowCount += 1
                        ' The header row uses the deposit date and challan details from the first
                        ' row of the group. Null fields show as empty text.
                        .Cells(i, 0).Text = "Date Of Deposit : " & IIf(IsDBNull(sqlReaderTPForms("DsDate")), "", sqlReaderTPForms("DsDate"))
                        .Cells(i, 0).Text = .Cells(i, 0).Text & "     Chq./DD No. : " & IIf(IsDBNull(sqlReaderTPForms("ChqNo")), "", sqlReaderTPForms("ChqNo"))
                        .Cells(i, 0).Text = .Cells(i, 0).Text & "     BSR Code : " & IIf(IsDBNull(sqlReaderTPForms("BSRCode")), "", sqlReaderTPForms("BSRCode"))
                        .Cells(i, 0).Text = .Cells(i, 0).Text & "     Challan Sr.No. : " & IIf(IsDBNull(sqlReaderTPForms("ChallanSrNo")), "", sqlReaderTPForms("ChallanSrNo"))
                        .Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                        .Cells(i, 0).ColumnSpan = .ColumnCount

                        .Cells(i, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1)
                        .Cells(i, 0).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        .Cells(i, 0).VerticalAlignment = CellVerticalAlignment.Center
                        .Rows(i).BackColor = Color.WhiteSmoke
                        .Rows(i).ForeColor = Color.MidnightBlue

                        ' The totals for the new challan are captured now, with nulls read as 0,
                        ' and are printed only when the next challan starts or the loop ends.
                        TotalAsPerTDSPay = 0
                        TotalAsPerComputation = 0
                        TotalAsPerTDSPay = IIf(IsDBNull(sqlReaderTPForms("TotalDeposited")), 0, sqlReaderTPForms("TotalDeposited"))
                        TotalAsPerComputation = IIf(IsDBNull(sqlReaderTPForms("TotalAsPerComputation")), 0, sqlReaderTPForms("TotalAsPerComputation"))
                        i = i + 1
                    End If

                    If i >= .RowCount - 1 Then .RowCount += 1
                    ' Each reader row fills one detail row. Missing names and dates become empty
                    ' text, and missing amounts become 0.
                    .Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Name")), "", sqlReaderTPForms("Name"))
                    .Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PAN")), "", sqlReaderTPForms("PAN"))

                    .Cells(i, 4).Text = IIf(IsDBNull(sqlReaderTPForms("TaxableAmount")), 0, sqlReaderTPForms("TaxableAmount"))
                    .Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeDate")), "", sqlReaderTPForms("DeDate"))
                    .Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms("DsDate")), "", sqlReaderTPForms("DsDate"))
                    .Cells(i, 5).Text = IIf(IsDBNull(sqlReaderTPForms("TTDS")), 0, sqlReaderTPForms("TTDS"))
                    .Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms("SC")), 0, sqlReaderTPForms("SC"))
                    .Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                    .Cells(i, 8).Text = IIf(IsDBNull(sqlReaderTPForms("Total")), 0, sqlReaderTPForms("Total"))
                    ' The challan ID is recorded after the row is written, so the next row can be
                    ' compared against it to detect a new group.
                    strQuarter = sqlReaderTPForms("ChallanID").ToString
                    i += 1
                End While

            End If

            ' When nothing was written, the closing totals are skipped, but the reader is still
            ' closed at EndLine.
            If .NonEmptyRowCount = 0 Then GoTo EndLine

            ' The last group's totals are written here because no further challan change happens
            ' to trigger them inside the loop. The layout matches the in-loop block, except the
            ' deposited-total row is styled per cell instead of per row.
            If i >= .RowCount - 1 Then .RowCount += 1
            .Cells(i, 0).Text = "Total as per Transactions "
            .Cells(i, 3).Text = TotalAsPerComputation.ToString
            .Rows(i).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(i, 0).ColumnSpan = 3
            .Rows(i).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            .Rows(i).VerticalAlignment = CellVerticalAlignment.Center
            .Rows(i).BackColor = Color.WhiteSmoke
            .Rows(i).ForeColor = Color.MidnightBlue

            i += 1
            If i >= .RowCount - 1 Then .RowCount += 1
            .Cells(i, 0).Text = "Total Tax Deposited In Challan "
            .Cells(i, 0, i, 3).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(i, 0).ColumnSpan = 3
            .Cells(i, 3).Text = TotalAsPerTDSPay
            .Cells(i, 0).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            .Cells(i, 0).VerticalAlignment = CellVerticalAlignment.Center
            .Rows(i).BackColor = Color.WhiteSmoke
            .Rows(i).ForeColor = Color.MidnightBlue


            i += 2
            If i >= .RowCount - 1 Then .RowCount += 1
            .Cells(i - 1, 0).ColumnSpan = .ColumnCount
EndLine:

            ' The reader is closed only on this path, after both the normal and the empty-result
            ' routes.
            sqlReaderTPForms.Close()

        End With

        ' The wait cursor set at the start is restored only after the report has been built.
        Me.Cursor = Cursors.Default

    End Sub


#End Region


End Class
