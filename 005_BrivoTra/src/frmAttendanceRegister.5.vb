' Lays out the column structure of the attendance register grid for a date range, before any
' attendance data is filled in. When the horizontal option is checked, it builds one column per
' day on the horizontal sheet. Otherwise it builds four fixed columns plus a five-column block per
' day on the monthly register sheet. Column visibility on that sheet is read from the checkbox
' values in column 0 of the customize sheet, rows 0 to 8. Any runtime error is logged and reported
' instead of being raised to the caller.
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop.Word
Imports System.Data.SqlClient
Imports TeamNet.Data.FileExport
Imports System.Math
Imports Microsoft.Office.Interop
Imports FarPoint.Excel
Imports System.Object
Imports Newtonsoft.Json

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

#Region "Procedure Calendar To Prepare Monthly Register Sheet"
    Private Sub PrepareMonthlyRegister(ByVal dtStartDate As Date, ByVal dtEndDate As Date)
        ' Any failure in either layout branch jumps to Err_, where it is logged and reported
        ' before leaving through Exit_.
        On Error GoTo Err_

        Dim j As Int32
        Dim intDiffOfDate As Int16
        Dim i As Int32
        Dim dtPresentDate As DateTime
        Dim cell As FarPoint.Win.Spread.CellType.TextCellType

        ''If user want to print attendance register in horizontal formate
        If chkHorizontalFormat.CheckState = CheckState.Checked Then
            ' Setting the row count to zero and then to 50 leaves the horizontal sheet with 50
            ' rows for the new range.
            sprHorizontal_Sheet1.RowCount = 0
            sprHorizontal_Sheet1.RowCount = 50
            sprHorizontal.Visible = True
            sprHorizontal.BringToFront()

            Dim intNoOfColumn As Int32
            ' The day count includes both ends, so 1 Jan to 31 Jan gives 31 columns.
            intNoOfColumn = DateDiff(DateInterval.Day, dtStartDate, dtEndDate) + 1

            sprHorizontal_Sheet1.ColumnCount = 3
            ' This makes room for three leading columns, one column per day and a Total column.
            ' For 31 days that is 35 columns, indexed 0 to 34.
            sprHorizontal_Sheet1.ColumnCount = intNoOfColumn + 4

            sprHorizontal_Sheet1.Columns(0).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            sprHorizontal_Sheet1.Columns(0).Label = "Code"
            ' The font is applied before the SrNo column is added, so that later column does not
            ' get this font.
            sprHorizontal_Sheet1.Columns(0, sprHorizontal_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))

            ''Put Date Serial in Header Row
            j = 2
            ' Day columns start at index 3 because j is incremented before use. dtStartDate is
            ' advanced here, but since it is passed ByVal the caller's date does not change.
            For I1 As Int32 = 1 To intNoOfColumn
                j = j + 1
                sprHorizontal_Sheet1.Columns(j).Label = dtStartDate.ToString("dd")
                ' The full date is kept in the column Tag, since the header label shows only the
                ' day number.
                sprHorizontal_Sheet1.Columns(j).Tag = dtStartDate.ToString("dd/MM/yyyy")
                sprHorizontal_Sheet1.Columns(j).Width = 35
                dtStartDate = dtStartDate.AddDays(1)
            Next

            ''Add Total Column
            sprHorizontal_Sheet1.Columns(sprHorizontal_Sheet1.ColumnCount - 1).Label = "Total"
            sprHorizontal_Sheet1.Columns(sprHorizontal_Sheet1.ColumnCount - 1).Width = 40

            ''Add SrNo Column
            sprHorizontal_Sheet1.ColumnCount = sprHorizontal_Sheet1.ColumnCount + 1
            ' For a 31-day range, SrNo lands at index 35 after Total at 34, and it is hidden.
            sprHorizontal_Sheet1.Columns(sprHorizontal_Sheet1.ColumnCount - 1).Label = "SrNo"
            sprHorizontal_Sheet1.Columns(sprHorizontal_Sheet1.ColumnCount - 1).Width = 40
            sprHorizontal_Sheet1.Columns(sprHorizontal_Sheet1.ColumnCount - 1).Visible = False
            ' The horizontal layout is complete at this point, so the vertical register below is
            ' skipped.
            Exit Sub
        End If

        sprMonthlyRegister.Visible = True
        sprMonthlyRegister.BringToFront()

        ''Create cell type for rotating month header
        cell = New FarPoint.Win.Spread.CellType.TextCellType
        ' Each sub-header cell in a day block shares this one flipped-vertical text type so the
        ' narrow 25-wide columns can show their labels.
        cell.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped

        ''Add Fix Columns And Header
        dtPresentDate = dtStartDate
        ' This is stored in an Int16, so a range longer than Int16 allows would overflow and go to
        ' the error handler.
        intDiffOfDate = DateDiff(DateInterval.Day, dtStartDate, dtEndDate) + 1

        ''This condition avoid refresh the serial Board when press refresh tool button without changing the Serial Bound   
        If sprMonthlyRegister_Sheet1.ColumnCount = (4 + (5 * intDiffOfDate)) AndAlso sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, 4).Text = dtStartDate.ToString("dd/MM/yyyy") Then
            Exit Sub
        End If

        ' Each day gets five columns after the four fixed ones. For example, 30 days gives 4 + 150
        ' = 154 columns.
        sprMonthlyRegister_Sheet1.ColumnCount = 4 + (5 * intDiffOfDate)

        ' A True value in rows 0 to 3 of the customize sheet hides the matching fixed column 0 to
        ' 3.
        If sprCustomizeMonthlyRegister_Sheet1.Cells(0, 0).Value = True Then
            sprMonthlyRegister_Sheet1.Columns(0).Visible = False
        Else
            sprMonthlyRegister_Sheet1.Columns(0).Visible = True
        End If

        If sprCustomizeMonthlyRegister_Sheet1.Cells(1, 0).Value = True Then
            sprMonthlyRegister_Sheet1.Columns(1).Visible = False
        Else
            sprMonthlyRegister_Sheet1.Columns(1).Visible = True
        End If

        If sprCustomizeMonthlyRegister_Sheet1.Cells(2, 0).Value = True Then
            sprMonthlyRegister_Sheet1.Columns(2).Visible = False
        Else
            sprMonthlyRegister_Sheet1.Columns(2).Visible = True
        End If

        If sprCustomizeMonthlyRegister_Sheet1.Cells(3, 0).Value = True Then
            sprMonthlyRegister_Sheet1.Columns(3).Visible = False
        Else
            sprMonthlyRegister_Sheet1.Columns(3).Visible = True
        End If

        sprMonthlyRegister_Sheet1.Columns(3).CellType = New FarPoint.Win.Spread.CellType.TextCellType

        ' The loop below sets the span of this same header cell to 5 when i is 4.
        sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, 4).ColumnSpan = sprMonthlyRegister_Sheet1.ColumnCount - 4

        ''This Loop for Add Column for Date Wise
        For i = 4 To sprMonthlyRegister_Sheet1.ColumnCount - 1 Step 5
            ' The blocks start at 4, 9, 14 and so on, one block per day. For 30 days the last
            ' block starts at 149 and covers columns 149 to 153.
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, i).Text = dtPresentDate.ToString("dd/MM/yyyy")
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, i).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, i).ColumnSpan = 5

            ''Sub Header
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i).CellType = cell
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 1).CellType = cell
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 2).CellType = cell
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 3).CellType = cell
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 4).CellType = cell
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom

            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i).Text = "IN"
            sprMonthlyRegister_Sheet1.Columns(i).Width = 25

            ' Rows 4 to 8 of the customize sheet control the IN, Out, Duration, Status and Req.
            ' Code columns in order. The same setting is applied to every day block.
            If sprCustomizeMonthlyRegister_Sheet1.Cells(4, 0).Value = True Then
                sprMonthlyRegister_Sheet1.Columns(i).Visible = False
            Else
                sprMonthlyRegister_Sheet1.Columns(i).Visible = True
            End If

            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 1).Text = "Out"
            If sprCustomizeMonthlyRegister_Sheet1.Cells(5, 0).Value = True Then
                sprMonthlyRegister_Sheet1.Columns(i + 1).Visible = False
            Else
                sprMonthlyRegister_Sheet1.Columns(i + 1).Visible = True
            End If
            sprMonthlyRegister_Sheet1.Columns(i + 1).Width = 25

            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 2).Text = "Duration"
            If sprCustomizeMonthlyRegister_Sheet1.Cells(6, 0).Value = True Then
                sprMonthlyRegister_Sheet1.Columns(i + 2).Visible = False
            Else
                sprMonthlyRegister_Sheet1.Columns(i + 2).Visible = True
            End If
            sprMonthlyRegister_Sheet1.Columns(i + 2).Width = 25

            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 3).Text = "Status"
            If sprCustomizeMonthlyRegister_Sheet1.Cells(7, 0).Value = True Then
                sprMonthlyRegister_Sheet1.Columns(i + 3).Visible = False
            Else
                sprMonthlyRegister_Sheet1.Columns(i + 3).Visible = True
            End If
            sprMonthlyRegister_Sheet1.Columns(i + 3).Width = 25

            sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, i + 4).Text = "Req. Code"
            If sprCustomizeMonthlyRegister_Sheet1.Cells(8, 0).Value = True Then
                sprMonthlyRegister_Sheet1.Columns(i + 4).Visible = False
            Else
                sprMonthlyRegister_Sheet1.Columns(i + 4).Visible = True
            End If
            sprMonthlyRegister_Sheet1.Columns(i + 4).Width = 25

            ' Each block's header date advances by one day, while dtStartDate keeps the first date
            ' that the early-exit check compares against.
            dtPresentDate = dtPresentDate.AddDays(1)
        Next
Exit_:
        Exit Sub
Err_:
        ' After logging, ReportErrors runs and execution resumes at Exit_, so the sheet may be
        ' left partly built.
        LogError(Err.Description, "frmAttendanceRegister - PrepareMonthlyRegister", True)
        ReportErrors()
        Resume Exit_
    End Sub
#End Region

End Class
