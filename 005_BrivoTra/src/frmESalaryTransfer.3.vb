' Copies the contents of a FarPoint spread grid into the first sheet of an existing Excel workbook
' through Excel interop, and rebuilds the grid's header and body cell spans as merged Excel
' ranges. Control runs through the header rows first, then the body rows, then save, quit, COM
' release and a file copy back over the target. Any error jumps to one handler that shuts Excel
' down and logs the error. The form-level flag blnIncludeHeaderAndTotalRow decides whether the
' first three columns get fixed widths.
Imports TaxPro.TaxProCommon
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmESalaryTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' strFileName must name a workbook that already exists, since it is opened and not created;
    ''' intColHeader is how many grid header rows are copied, one Excel row each.
    ''' </summary>
    Private Sub ExportReport(ByVal sprSpread As FarPoint.Win.Spread.FpSpread, ByVal strFileName As String, ByVal intColHeader As Short)
        On Error GoTo Err1
        Dim iCount As Integer
        Dim iCol As Integer
        Dim iRow As Long
        Dim iRowHead As Integer
        Dim rng As Excel.Range
        Me.Cursor = Cursors.WaitCursor
        Dim xlApp As New Excel.Application
        Dim xlBook As Excel.Workbook = xlApp.Workbooks.Open(strFileName)
        xlApp.Visible = False
        xlBook.Activate()
        xlBook.Unprotect()
        Dim xlSheet As Excel.Worksheet = xlApp.Sheets(1)
        ''Column Header
        For iCount = 1 To intColHeader
            For iCol = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                ' A spanned header cell writes its value into its top-left Excel cell and then
                ' merges RowSpan rows by ColumnSpan columns; for example, a cell at grid column
                ' index 2 with ColumnSpan 3 merges Excel columns 3 through 5 (iCol + ColumnSpan =
                ' 5).
                If sprSpread.ActiveSheet.ColumnHeader.Cells(iCount - 1, iCol).ColumnSpan > 1 Or sprSpread.ActiveSheet.ColumnHeader.Cells(iCount - 1, iCol).RowSpan > 1 Then
                    xlSheet.Cells(iCount, iCol + 1).Value2 = CStr(sprSpread.ActiveSheet.ColumnHeader.Cells(iCount - 1, iCol).Value)
                    xlSheet.Cells(iCount, iCol + 1).BorderAround()
                    xlSheet.Cells(iCount, iCol + 1).Font.Bold = True
                    xlSheet.Cells(iCount, iCol + 1).WrapText = True
                    rng = xlSheet.Rows(iCount)
                    rng = xlSheet.Columns(iCol + 1)
                    ' Each Excel column width comes from the grid column width divided by 5.67, so
                    ' a grid width of 113.4 gives 20.
                    rng.EntireColumn.ColumnWidth = sprSpread.ActiveSheet.ColumnHeader.Columns(iCol).Width / 5.67
                    CType(xlSheet.Rows(iCount), Excel.Range).RowHeight = 28
                    rng = xlSheet.Range(xlSheet.Cells(iCount, iCol + 1), xlSheet.Cells(iCount + sprSpread.ActiveSheet.ColumnHeader.Cells(iCount - 1, iCol).RowSpan - 1, iCol + sprSpread.ActiveSheet.ColumnHeader.Cells(iCount - 1, iCol).ColumnSpan))
                    rng.MergeCells = True
                Else
                    ' Unspanned header cells get the same value, border, bold, wrap and sizing
                    ' steps, with no merge.
                    xlSheet.Cells(iCount, iCol + 1).Value2 = CStr(sprSpread.ActiveSheet.ColumnHeader.Cells(iCount - 1, iCol).Value)
                    xlSheet.Cells(iCount, iCol + 1).BorderAround()
                    xlSheet.Cells(iCount, iCol + 1).Font.Bold = True
                    xlSheet.Cells(iCount, iCol + 1).WrapText = True
                    rng = xlSheet.Rows(iCount)
                    rng = xlSheet.Columns(iCol + 1)
                    rng.EntireColumn.ColumnWidth = sprSpread.ActiveSheet.ColumnHeader.Columns(iCol).Width / 5.67
                    CType(xlSheet.Rows(iCount), Excel.Range).RowHeight = 28
                End If
            Next
        Next
        ' Body rows start on the Excel row after the header; with two header rows, the first body
        ' row lands on row 3.
        iRowHead = intColHeader + 1
        'Row Setting
        On Error GoTo Err1
        ' In this loop iCol walks grid rows and iRow walks grid columns. Each non-empty grid row
        ' fills one Excel row, and iRowHead moves down one row after each pass.
        For iCol = 0 To sprSpread.ActiveSheet.NonEmptyRowCount - 1
            For iRow = 0 To sprSpread.ActiveSheet.ColumnCount - 1
                If sprSpread.ActiveSheet.Cells(iCol, iRow).ColumnSpan > 1 Or sprSpread.ActiveSheet.Cells(iCol, iRow).RowSpan > 1 Then
                    ' A spanned body cell is merged starting at the current Excel row, using the
                    ' same row and column span arithmetic as the header.
                    rng = xlSheet.Range(xlSheet.Cells(iRowHead, iRow + 1), xlSheet.Cells(iRowHead + sprSpread.ActiveSheet.Cells(iCol, iRow).RowSpan - 1, iRow + sprSpread.ActiveSheet.Cells(iCol, iRow).ColumnSpan))
                    rng.MergeCells = True
                    rng.Font.Bold = True
                    rng.EntireRow.RowHeight = 13
                    rng.BorderAround(, -4138)
                    If iRow = 0 Then
                        ' The first column is given text format so its contents stay as typed. The
                        ' second column gets a numeric format with two decimals. Values are
                        ' written from the grid's displayed Text.
                        xlSheet.Cells(iRowHead, iRow + 1).NumberFormat = "@"
                    ElseIf iRow = 1 Then
                        xlSheet.Cells(iRowHead, iRow + 1).NumberFormat = "############0.00"
                    End If
                    xlSheet.Cells(iRowHead, iRow + 1).Value2 = CStr(sprSpread.ActiveSheet.Cells(iCol, iRow).Text)
                    xlSheet.Cells(iRowHead, iRow + 1).BorderAround()
                    xlSheet.Cells(iRowHead, iRow + 1).Font.Bold = False
                    ' When the flag is False, the first three columns get fixed widths of 17, 11
                    ' and 47, which replace the widths set from the header.
                    If blnIncludeHeaderAndTotalRow = False Then
                        If iRow = 0 Then
                            rng = xlSheet.Columns(iRow + 1)
                            rng.EntireColumn.ColumnWidth = 17
                        ElseIf iRow = 1 Then
                            rng = xlSheet.Columns(iRow + 1)
                            rng.EntireColumn.ColumnWidth = 11
                        ElseIf iRow = 2 Then
                            rng = xlSheet.Columns(iRow + 1)
                            rng.EntireColumn.ColumnWidth = 47
                        End If
                    End If
                Else
                    If iRow = 0 Then
                        xlSheet.Cells(iRowHead, iRow + 1).NumberFormat = "@"
                    ElseIf iRow = 1 Then
                        xlSheet.Cells(iRowHead, iRow + 1).NumberFormat = "############0.00"
                    End If
                    xlSheet.Cells(iRowHead, iRow + 1).Value2 = CStr(sprSpread.ActiveSheet.Cells(iCol, iRow).Text)
                    xlSheet.Cells(iRowHead, iRow + 1).BorderAround()
                    xlSheet.Cells(iRowHead, iRow + 1).Font.Bold = False
                    If blnIncludeHeaderAndTotalRow = False Then
                        If iRow = 0 Then
                            rng = xlSheet.Columns(iRow + 1)
                            rng.EntireColumn.ColumnWidth = 17
                        ElseIf iRow = 1 Then
                            rng = xlSheet.Columns(iRow + 1)
                            rng.EntireColumn.ColumnWidth = 11
                        ElseIf iRow = 2 Then
                            rng = xlSheet.Columns(iRow + 1)
                            rng.EntireColumn.ColumnWidth = 47
                        End If
                    End If
                End If
            Next
            ' iRowHead advances even when a row contains spans, so a row span never moves later
            ' grid rows further down.
            iRowHead = iRowHead + 1
        Next
        ' Excel still holds the opened file, so the workbook is saved to a fixed file under the
        ' startup folder and copied over the target only after Quit.
        xlBook.SaveAs(Application.StartupPath & "\ExportReport.xls", -4143)
        xlBook.Close()
        xlApp.Quit()
        ' Releasing is best effort: an object that is not a COM object cannot be released.
        On Error Resume Next
        If rng IsNot Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(rng)
        System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheet)
        System.Runtime.InteropServices.Marshal.ReleaseComObject(xlBook)
        System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
        On Error GoTo Err1
        xlBook = Nothing
        xlApp = Nothing
        ' The copy overwrites strFileName with the saved workbook.
        System.IO.File.Copy(Application.StartupPath & "\ExportReport.xls", strFileName, True)
        ' Once copied, this removes the temporary file so the next export starts clean.
        If System.IO.File.Exists(Application.StartupPath & "\ExportReport.xls") Then System.IO.File.Delete(Application.StartupPath & "\ExportReport.xls")
' The normal path falls through to here, and the error path resumes here too, so the wait cursor
' is always reset.
ErrHandler:
        Me.Cursor = Cursors.Default
        Exit Sub
Err1:
        ' The workbook and Excel are closed only if they were created. The error is then logged,
        ' and control goes back to ErrHandler to restore the cursor.
        If xlBook IsNot Nothing Then xlBook.Close()
        If xlApp IsNot Nothing Then
            xlApp.Quit()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
        End If
        Errors.LogError(Err.Description, "frmMISReport -ExportReport", True)
        Resume ErrHandler
    End Sub

End Class
