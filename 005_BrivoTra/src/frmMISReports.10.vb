' Fills the first worksheet of an existing Excel workbook with the contents of a FarPoint spread
' grid, then writes the result back over that workbook. The header rows come from the grid's
' column header, and spanned cells become merged Excel ranges. The data rows come from the grid's
' active sheet. For four of the form's grids an optional row-filter array limits which rows are
' copied. Excel runs hidden through COM interop, saves to a temporary file in the startup folder
' and is shut down before that file is copied over the target, so the cursor, the Excel process
' and the temp file are all handled inside one call.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Drawing.Printing
Imports RestSharp
Imports Newtonsoft.Json

Partial Public Class frmMISReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' strFileName must name a workbook that already exists, because it is opened rather than
    ''' created, and it is also where the finished file is copied. intColHeader is the number of
    ''' column-header rows copied into Excel rows 1 to intColHeader. Data rows start right below
    ''' them, so 0 puts data in row 1.
    ''' </summary>
    Public Sub ExportReport(ByVal sprSpread As FpSpread, ByVal strFileName As String, ByVal intColHeader As Int16)
        ' Until the first On Error Resume Next, any failure jumps to ErrorHandler, which closes
        ' Excel and logs the error instead of letting it reach the caller.
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        ' Each call starts its own Excel instance, which is quit and released either at the end of
        ' the save or in ErrorHandler.
        Dim ExcelApp As Excel.Application = New Excel.ApplicationClass
        Dim objBook As Excel.Workbook
        Dim intRow As Integer, intCol As Integer, intFilterRow As Integer, intFilterCol As Long
        Dim intExcelRow As Integer
        Dim objRange As Excel.Range

        ' If the open fails, objBook is still Nothing when ErrorHandler runs, so only the Excel
        ' instance is shut down.
        objBook = ExcelApp.Workbooks.Open(strFileName)
        ExcelApp.Visible = False
        objBook.Activate()
        objBook.Unprotect()

        ' Only the first worksheet is written; any other sheets in the workbook are saved
        ' unchanged.
        With CType(ExcelApp.Sheets.Item(1), Excel.Worksheet)
            ' Excel rows and columns are 1-based while the spread header is 0-based, hence intRow
            ' - 1 for the header row and intCol + 1 for the Excel column.
            For intRow = 1 To intColHeader
                For intCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                    ' A header cell that spans more than one row or column gets the same value,
                    ' border and font as any other cell, plus a merged range covering its span.
                    If sprSpread.ActiveSheet.ColumnHeader.Cells(intRow - 1, intCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.ColumnHeader.Cells(intRow - 1, intCol).RowSpan > 1 Then
                        CType(.Cells.Item(intRow, intCol + 1), Excel.Range).Value2 = CStr(sprSpread.ActiveSheet.ColumnHeader.Cells(intRow - 1, intCol).Value)
                        CType(.Cells.Item(intRow, intCol + 1), Excel.Range).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        CType(.Cells.Item(intRow, intCol + 1), Excel.Range).Font.Bold = True
                        CType(.Cells.Item(intRow, intCol + 1), Excel.Range).WrapText = True

                        objRange = .Rows(intRow)
                        objRange = .Columns(intCol + 1)
                        ' The spread column width is divided by 5.67 to get the Excel column
                        ' width, so a width of 113.4 becomes 20. The width is set again for every
                        ' header row, and the last row visited wins.
                        objRange.EntireColumn.ColumnWidth = sprSpread.ActiveSheet.ColumnHeader.Columns(intCol).Width / 5.67
                        ' Every header row gets a height of 28, enough for the wrapped, bold text
                        ' set just above.
                        CType(.Rows(intRow), Excel.Range).RowHeight = 28

                        ' The merged range runs from the cell's own position to RowSpan - 1 rows
                        ' down and to Excel column intCol + ColumnSpan. For example, a cell at
                        ' header row 1, index 2, with ColumnSpan 3 and RowSpan 1 merges row 1,
                        ' columns 3 to 5.
                        objRange = .Range(.Cells(intRow, intCol + 1), .Cells(intRow + sprSpread.ActiveSheet.ColumnHeader.Cells(intRow - 1, intCol).RowSpan - 1, intCol + sprSpread.ActiveSheet.ColumnHeader.Cells(intRow - 1, intCol).ColumnSpan))
                        objRange.MergeCells = True
                    Else
                        ' Unspanned header cells are written one to one. CStr turns an empty value
                        ' into an empty string.
                        CType(.Cells.Item(intRow, intCol + 1), Excel.Range).Value2 = CStr(sprSpread.ActiveSheet.ColumnHeader.Cells(intRow - 1, intCol).Value)
                        CType(.Cells.Item(intRow, intCol + 1), Excel.Range).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        CType(.Cells.Item(intRow, intCol + 1), Excel.Range).Font.Bold = True
                        CType(.Cells.Item(intRow, intCol + 1), Excel.Range).WrapText = True

                        objRange = .Rows(intRow)
                        objRange = .Columns(intCol + 1)
                        objRange.EntireColumn.ColumnWidth = sprSpread.ActiveSheet.ColumnHeader.Columns(intCol).Width / 5.67
                        CType(.Rows(intRow), Excel.Range).RowHeight = 28
                    End If
                Next intCol
            Next intRow

            ' The first data row in Excel follows the last header row. With two header rows, data
            ' starts at row 3.
            intExcelRow = intColHeader + 1

            ' This form's spread is matched by name against the two grids of frmESalaryTransfer.
            ' Reading My.Forms.frmESalaryTransfer creates that form's default instance if none
            ' exists yet.
            If sprSpread.Name = My.Forms.frmESalaryTransfer.sprEtransferFile.Name Or sprSpread.Name = My.Forms.frmESalaryTransfer.sprFile.Name Then
                ' Until ExportLabel, On Error Resume Next replaces the ErrorHandler jump. A failing
                ' cell write is skipped and is not logged.
                On Error Resume Next
                ' Here intCol holds the spread row index, not a column. Rows are read up to
                ' NonEmptyRowCount - 1, and each row's cell Text (its displayed text) is written,
                ' not its raw Value.
                For intCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
                    For intFilterCol = 0 To (sprSpread.ActiveSheet.ColumnCount - 1)
                        ' Spanned data cells are merged, bolded, bordered with a medium line and
                        ' given a row height of 13. Unspanned cells only get their text.
                        If sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan > 1 Then
                            ' The merge uses the same arithmetic as the headers but starts at
                            ' intExcelRow. A cell with RowSpan 2 at Excel row 5 merges rows 5 and
                            ' 6, even though the next spread row is still written into row 6.
                            objRange = .Range(.Cells(intExcelRow, intFilterCol + 1), .Cells(intExcelRow + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan - 1, intFilterCol + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan))
                            objRange.MergeCells = True
                            objRange.Font.Bold = True
                            objRange.EntireRow.RowHeight = 13
                            objRange.BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic)
                            ' The text goes into the top-left cell of the merged range, which is
                            ' the cell Excel shows for the whole merge.
                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                        Else
                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                        End If
                    Next intFilterCol
                    ' Each spread row advances exactly one Excel row, whatever its RowSpan, so
                    ' Excel rows stay aligned with spread rows.
                    intExcelRow = intExcelRow + 1
                Next intCol
            Else
                ' In this branch the visible grid on this form picks which filter array applies,
                ' checked in this order with the first visible grid winning. The rows themselves
                ' are still read from sprSpread. When sprTransactionDetails is visible nothing is
                ' written below the headers.
                If sprTransactionDetails.Visible = True Then
                ElseIf sprDeductee.Visible = True Then
                    ' A Nothing filter means every row up to NonEmptyRowCount is exported.
                    If intRowFilterDeductee Is Nothing Then
                        ' As in the branch above, a failing cell write here is skipped silently
                        ' until ExportLabel.
                        On Error Resume Next
                        For intCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
                            For intFilterCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                                If sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan > 1 Then
                                    objRange = .Range(.Cells(intExcelRow, intFilterCol + 1), .Cells(intExcelRow + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan - 1, intFilterCol + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan))
                                    objRange.MergeCells = True
                                    objRange.Font.Bold = True
                                    objRange.EntireRow.RowHeight = 13
                                    objRange.BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic)
                                    CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                Else
                                    CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                End If
                            Next intFilterCol
                            intExcelRow = intExcelRow + 1
                        Next intCol
                    Else
                        On Error Resume Next
                        For intCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
                            ' Each spread row is checked against every entry of the filter. Output
                            ' follows spread row order, not array order, and a row listed twice is
                            ' written twice.
                            For intFilterRow = 0 To intRowFilterDeductee.Length - 1
                                If intRowFilterDeductee(intFilterRow) = intCol Then
                                    For intFilterCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                                        If sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan > 1 Then
                                            ' Filtered exports only merge spanned cells; unlike
                                            ' the unfiltered path they get no bold font, border or
                                            ' row height.
                                            .Range(.Cells(intExcelRow, intFilterCol + 1), .Cells(intExcelRow + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan - 1, intFilterCol + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan)).Merge()
                                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                        Else
                                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                        End If
                                    Next intFilterCol
                                    ' intExcelRow advances only when a row matched, so filtered
                                    ' rows land in consecutive Excel rows with no gaps.
                                    intExcelRow = intExcelRow + 1
                                End If
                            Next intFilterRow
                        Next intCol
                    End If
                ElseIf sprResult.Visible = True Then
                    ' Resume Next is set before the filter test here, so it covers both the
                    ' filtered and the unfiltered export.
                    On Error Resume Next
                    If intRowFilterResult Is Nothing Then
                        For intCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
                            For intFilterCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                                If sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan > 1 Then
                                    objRange = .Range(.Cells(intExcelRow, intFilterCol + 1), .Cells(intExcelRow + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan - 1, intFilterCol + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan))
                                    objRange.MergeCells = True
                                    objRange.Font.Bold = True
                                    objRange.EntireRow.RowHeight = 13
                                    objRange.BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic)
                                    CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                Else
                                    CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                End If
                            Next intFilterCol
                            intExcelRow = intExcelRow + 1
                        Next intCol
                    Else
                        ' For example, with intRowFilterResult = {4, 1}, spread row 1 goes to the
                        ' first data row and spread row 4 to the next.
                        For intCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
                            For intFilterRow = 0 To intRowFilterResult.Length - 1
                                If intRowFilterResult(intFilterRow) = intCol Then
                                    For intFilterCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                                        If sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan > 1 Then
                                            .Range(.Cells(intExcelRow, intFilterCol + 1), .Cells(intExcelRow + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan - 1, intFilterCol + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan)).Merge()
                                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                        Else
                                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                        End If
                                    Next intFilterCol
                                    intExcelRow = intExcelRow + 1
                                End If
                            Next intFilterRow
                        Next intCol
                    End If

                ElseIf sprSalaryIncrementDetails.Visible = True Then
                    ' The salary-increment grid follows the same pattern as the result grid, with
                    ' intRowFilterSalaryIncrement as its filter.
                    On Error Resume Next
                    If intRowFilterSalaryIncrement Is Nothing Then
                        For intCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
                            For intFilterCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                                If sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan > 1 Then
                                    objRange = .Range(.Cells(intExcelRow, intFilterCol + 1), .Cells(intExcelRow + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan - 1, intFilterCol + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan))
                                    objRange.MergeCells = True
                                    objRange.Font.Bold = True
                                    objRange.EntireRow.RowHeight = 13
                                    objRange.BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic)
                                    CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                Else
                                    CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                End If
                            Next intFilterCol
                            intExcelRow = intExcelRow + 1
                        Next intCol
                    Else
                        For intCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
                            ' A filter entry that never equals a row index below NonEmptyRowCount
                            ' matches nothing and adds no row.
                            For intFilterRow = 0 To intRowFilterSalaryIncrement.Length - 1
                                If intRowFilterSalaryIncrement(intFilterRow) = intCol Then
                                    For intFilterCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                                        If sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan > 1 Then
                                            .Range(.Cells(intExcelRow, intFilterCol + 1), .Cells(intExcelRow + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan - 1, intFilterCol + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan)).Merge()
                                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                        Else
                                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                        End If
                                    Next intFilterCol
                                    intExcelRow = intExcelRow + 1
                                End If
                            Next intFilterRow
                        Next intCol
                    End If
                ElseIf sprOtherClient.Visible = True Then
                    ' The other-client grid is the last case; if none of the listed grids is
                    ' visible, only the headers are exported.
                    On Error Resume Next
                    If intRowFilterOtherClient Is Nothing Then
                        For intCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
                            For intFilterCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                                If sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan > 1 Then
                                    objRange = .Range(.Cells(intExcelRow, intFilterCol + 1), .Cells(intExcelRow + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan - 1, intFilterCol + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan))
                                    objRange.MergeCells = True
                                    objRange.Font.Bold = True
                                    objRange.EntireRow.RowHeight = 13
                                    objRange.BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic)
                                    CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                Else
                                    CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                End If
                            Next intFilterCol
                            intExcelRow = intExcelRow + 1
                        Next intCol
                    Else
                        ' Filtered rows are copied with the same loop as the deductee and result
                        ' grids, with intRowFilterOtherClient as the filter.
                        For intCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
                            For intFilterRow = 0 To intRowFilterOtherClient.Length - 1
                                If intRowFilterOtherClient(intFilterRow) = intCol Then
                                    For intFilterCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                                        If sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan > 1 Then
                                            .Range(.Cells(intExcelRow, intFilterCol + 1), .Cells(intExcelRow + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).RowSpan - 1, intFilterCol + sprSpread.ActiveSheet.Cells(intCol, intFilterCol).ColumnSpan)).Merge()
                                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                        Else
                                            CType(.Cells.Item(intExcelRow, intFilterCol + 1), Excel.Range).Value2 = sprSpread.ActiveSheet.Cells(intCol, intFilterCol).Text
                                        End If
                                    Next intFilterCol
                                    intExcelRow = intExcelRow + 1
                                End If
                            Next intFilterRow
                        Next intCol
                    End If
                End If
            End If
        End With
' Reached by falling through from the export. The handler is re-armed here so that failures while
' saving, copying or deleting are logged rather than skipped.
ExportLabel:
        On Error GoTo ErrorHandler
        ' The workbook is saved under a fixed name in the startup folder using the older
        ' xlWorkbookNormal format, not back to strFileName. The target is only replaced after
        ' Excel has closed it.
        objBook.SaveAs(Application.StartupPath & "\" & "ExportReport.xls", Excel.XlFileFormat.xlWorkbookNormal)
        ' The workbook is closed and Excel quit and released before the copy, so Excel no longer
        ' holds the file that is about to be overwritten.
        objBook.Close()
        objBook = Nothing
        ExcelApp.Quit()
        System.Runtime.InteropServices.Marshal.ReleaseComObject(ExcelApp)
        ' From here on objBook and ExcelApp are Nothing, which ErrorHandler relies on to skip
        ' cleanup that has already happened.
        ExcelApp = Nothing
        ' The copy overwrites the original, so a failed copy leaves the original in place.
        File.Copy(Application.StartupPath & "\" & "ExportReport.xls", strFileName, True)
        ' Once copied, this removes the temporary file.
        If File.Exists(Application.StartupPath & "\" & "ExportReport.xls") Then File.Delete(Application.StartupPath & "\" & "ExportReport.xls")
' Both the normal path and ErrorHandler end here, so the wait cursor is always reset before
' returning.
ResumeLabel:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        ' If the copy or delete fails, both references are already Nothing, so the handler only
        ' logs. A failure during the export closes the book and quits Excel first.
        If Not objBook Is Nothing Then objBook.Close()
        If Not ExcelApp Is Nothing Then
            ExcelApp.Quit()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(ExcelApp)
        End If
        ' The error goes to the application's log with the Err description and a fixed source tag
        ' for this method.
        Errors.LogError(Err.Description, "frmMISReport -ExportReport", True)
        ' Resume clears the error and continues at ResumeLabel, so the method returns normally and
        ' the caller cannot tell that the export failed.
        Resume ResumeLabel
    End Sub

End Class
