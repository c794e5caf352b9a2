' Copies monthly attendance figures from the first sheet of a workbook the user picks into the
' attendance register grid. Each sheet row is matched to a grid row by employee code, or by name
' when the code cell is blank after trimming. The leave-type columns are found by scanning the
' grid's column-header text, and only unlocked grid cells are written. Present and absent days
' call the row's change routines right after each write. An import flag stays True while the sheet
' is processed and is reset at EndLine, which both the success path and the error path reach after
' Excel is quit.
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.InteropServices
Imports System.Math
Imports DraveRix.Licensing
Imports System.IO
Imports TaxproGST
Imports FarPoint.Excel
Imports FarPoint.CalcEngine
Imports TaxPro.CommonTaxProFunctions
Imports Microsoft.Office.Interop

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region "Import Attendance Template"

    ''' <summary>
    ''' The grid must already hold a month's employees, because matching runs only over its
    ''' non-empty rows. The workbook layout is: row 1 is a header, columns 1 and 2 hold code and
    ''' name, columns 3 to 5 hold present, absent and overtime, column 6 holds weekly off, and
    ''' columns 7 to 15 hold leave and paid-holiday counts.
    ''' </summary>
    Private Sub ImportAttendanceTemplateVeltetra()
        ' xlApp and xlWorkBook stay Nothing until Excel is opened, which lets ExcelCleanup tell
        ' whether there is anything to close.
        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim strEmployeeName As String
        Dim strSheetEmployeeName As String
        Dim lngExRow As Integer
        Dim strEmployeeCode As String
        Dim strSheetEmployeeCode As String
        Dim FileDlg As OpenFileDialog

        ' Any error below jumps to ErrHand, including a chosen file that Excel cannot open.
        On Error GoTo ErrHand
        Me.Cursor = Cursors.WaitCursor
        ' An empty grid means no month is loaded, so there is nothing to match against.
        If sprAttaindenceReg_Sheet1.NonEmptyRowCount = 0 Then
            MsgBox("Select the Month First to Load the Employee for that Month in Salary Processing", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Read-only users without admin level leave silently, with no message.
        If TPFormMain.blnReadOnly = True And TPFormMain.blnAdminLevel = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        FileDlg = New OpenFileDialog
        ' No filter is set, so any file can be picked, and a file that Excel cannot open ends in
        ' the error path.
        If FileDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        '==> Find the Coulumn Position for Import Attendance
        Dim intPLColumn As Integer = 0
        ' An index stays 0 when its header text is not found in the scanned range, and the > 0
        ' checks below then skip that column entirely.
        Dim intCOColumn As Integer = 0
        Dim intLateColumn As Integer = 0
        Dim intODColumn As Integer = 0
        Dim intCLColumn As Integer = 0
        Dim intALColumn As Integer = 0
        Dim intSLColumn As Integer = 0
        Dim intPaidHolidayColumn As Integer = intPaymentPaidHolidayCol
        ' The scan covers header row 1 from the paid-leave balance column up to, but not
        ' including, the paid-leave column. If a header text appears twice, the later column wins.
        ' For example, a "CL" header at column 14 sets intCLColumn to 14.
        For i As Integer = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
            Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text
                Case "AL"
                    intALColumn = i
                Case "CL"
                    intCLColumn = i
                Case "CO"
                    intCOColumn = i
                Case "LW"
                    intLateColumn = i
                Case "OD"
                    intODColumn = i
                Case "PL"
                    intPLColumn = i
                Case "SL"
                    intSLColumn = i
            End Select
        Next i
        '==>End
        blnImportAttendanceTemplate = True

        ' The import flag set just above stays True through every grid write and change-routine
        ' call below, and it is cleared only at EndLine.
        xlApp = New Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(FileDlg.FileName)
        xlWorkBook.Activate()
        ' Only the first worksheet of the opened workbook is read.
        xlWorkSheet = xlApp.Sheets.Item(1)

        ' Row 1 is treated as a header. Reading stops at the first row whose column 1 text is
        ' empty, so a gap in the code column ends the import there.
        lngExRow = 2
        While xlWorkSheet.Cells(lngExRow, 1).Text <> ""
            strEmployeeName = xlWorkSheet.Cells(lngExRow, 2).Text
            ' Range.Text returns the displayed text, so codes and names are compared as they are
            ' formatted in the sheet.
            strEmployeeCode = xlWorkSheet.Cells(lngExRow, 1).Text
            '==>
            strEmployeeName = Replace(strEmployeeName.Trim, "  ", " ")
            ' Replace collapses each pair of spaces, so "E  01" becomes "E 01". The grid values
            ' are normalised the same way before comparing.
            strEmployeeCode = Replace(strEmployeeCode.Trim, "  ", " ")
            '==>End
            If strEmployeeCode <> "" Then
                ' The code is compared against the grid's row-header column 1. A duplicate code in
                ' the grid updates only its first row. A code repeated in the workbook overwrites
                ' the same grid row again.
                For lngRow As Long = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
                    '==> Check the Employee Code Column
                    strSheetEmployeeCode = sprAttaindenceReg_Sheet1.RowHeader.Cells(lngRow, 1).Text
                    '==>
                    If Replace(strEmployeeCode.Trim, "  ", " ") = Replace(strSheetEmployeeCode.Trim, "  ", " ") Then
                        ' Val turns blank or non-numeric text into 0, so a blank cell writes 0 for
                        ' weekly off and the leave columns. Present, absent and overtime below
                        ' keep their old value when the cell is blank. This method never writes a
                        ' locked cell.
                        If sprAttaindenceReg_Sheet1.Cells(lngRow, 8).Locked = False Then
                            '==> Present (Previously, Present was capture, now the Weekly Off)
                            sprAttaindenceReg_Sheet1.Cells(lngRow, 8).Text = Val(xlWorkSheet.Cells(lngExRow, 6).Text)

                        End If
                        '==>
                        If intALColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intALColumn).Locked = False Then
                            '==> AL / Available Leave
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intALColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 7).Text)
                        End If

                        '==>
                        If intCLColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intCLColumn).Locked = False Then
                            '==> CL / Casual Leave
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intCLColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 8).Text)
                        End If

                        '==>
                        If intCompOffColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intCompOffColumn).Locked = False Then
                            '==> CO / Comp Off
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intCompOffColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 9).Text)
                        End If

                        '==>
                        If intCOColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intCOColumn).Locked = False Then
                            '==> CO Column
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intCOColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 10).Text)
                        End If

                        '==>
                        If intLateColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intLateColumn).Locked = False Then
                            '==> LW / Late Working
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intLateColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 11).Text)
                        End If

                        '==>
                        If intODColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intODColumn).Locked = False Then
                            '==> OD / On Duty
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intODColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 12).Text)
                        End If

                        '==>
                        If intPLColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intPLColumn).Locked = False Then
                            '==> PL / Privilege Leave
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intPLColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 13).Text)
                        End If

                        '==>
                        If intSLColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intSLColumn).Locked = False Then
                            '==> SL / Sick Leave
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intSLColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 14).Text)
                        End If

                        '==>
                        If intPaidHolidayColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intPaidHolidayColumn).Locked = False Then
                            '==> Paid Holidays
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intPaidHolidayColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 15).Text)

                        End If

                        '==>
                        If IsNumeric(xlWorkSheet.Cells(lngExRow, 3).Text) And Val(xlWorkSheet.Cells(lngExRow, 3).Text) >= 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, 5).Locked = False Then
                            ' Only numeric text passes the test, so a blank or non-numeric present
                            ' value leaves the grid cell as it was. The raw text is copied
                            ' here, not the Val result, unlike the leave columns.
                            sprAttaindenceReg_Sheet1.Cells(lngRow, 5).Text = xlWorkSheet.Cells(lngExRow, 3).Text
                            ' The present-days routine runs for this row right after the write and
                            ' before the absent days are written, so the absent cell still holds
                            ' its old value at that point.
                            ChangeEventForPresentDays(lngRow)
                        End If

                        '==>
                        If IsNumeric(xlWorkSheet.Cells(lngExRow, 4).Text) And Val(xlWorkSheet.Cells(lngExRow, 4).Text) >= 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, 7).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngRow, 7).Text = xlWorkSheet.Cells(lngExRow, 4).Text
                            ' Absent days are applied second, so their routine runs after the
                            ' present-days routine for this row.
                            ChangeEventForAbsentDays(lngRow)
                        End If

                        '==>
                        If IsNumeric(xlWorkSheet.Cells(lngExRow, 5).Text) And Val(xlWorkSheet.Cells(lngExRow, 5).Text) >= 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intOvertimeHrsColumn).Locked = False Then
                            ' Overtime text is copied as it is, with no change-routine call.
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intOvertimeHrsColumn).Text = xlWorkSheet.Cells(lngExRow, 5).Text
                        End If
                        ' Stops at the first grid row whose code matches.
                        Exit For
                    End If
                Next lngRow
            Else
                ' Uses the same column mapping as the code branch, but matches against the name
                ' text in grid column 1 rather than the row header.
                For lngRow As Long = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
                    '==> Check the Employee Name Column
                    strSheetEmployeeName = sprAttaindenceReg_Sheet1.Cells(lngRow, 1).Text
                    ' Names are normalised the same way as codes, and a name shared by two grid
                    ' rows updates only the first.
                    If Replace(strEmployeeName.Trim, "  ", " ") = Replace(strSheetEmployeeName.Trim, "  ", " ") Then
                        If sprAttaindenceReg_Sheet1.Cells(lngRow, 8).Locked = False Then
                            '==> Present (Previously, Present was capture, now the Weekly Off)
                            sprAttaindenceReg_Sheet1.Cells(lngRow, 8).Text = Val(xlWorkSheet.Cells(lngExRow, 6).Text)
                        End If
                        '==>
                        If intALColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intALColumn).Locked = False Then
                            '==> AL / Available Leave
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intALColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 7).Text)
                        End If

                        '==>
                        If intCLColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intCLColumn).Locked = False Then
                            '==> CL / Casual Leave
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intCLColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 8).Text)
                        End If

                        '==>
                        If intCompOffColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intCompOffColumn).Locked = False Then
                            '==> CO / Comp Off
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intCompOffColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 9).Text)
                        End If

                        '==>
                        If intCOColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intCOColumn).Locked = False Then
                            '==> CO Column
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intCOColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 10).Text)
                        End If

                        '==>
                        If intLateColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intLateColumn).Locked = False Then
                            '==> LW / Late Working
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intLateColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 11).Text)
                        End If

                        '==>
                        If intODColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intODColumn).Locked = False Then
                            '==> OD / On Duty
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intODColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 12).Text)
                        End If

                        '==>
                        If intPLColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intPLColumn).Locked = False Then
                            '==> PL / Privilege Leave
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intPLColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 13).Text)
                        End If

                        '==>
                        If intSLColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intSLColumn).Locked = False Then
                            '==> SL / Sick Leave
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intSLColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 14).Text)
                        End If
                        '==>
                        If intPaidHolidayColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intPaidHolidayColumn).Locked = False Then
                            '==> Paid Holidays
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intPaidHolidayColumn).Text = Val(xlWorkSheet.Cells(lngExRow, 15).Text)

                        End If

                        '==>
                        If IsNumeric(xlWorkSheet.Cells(lngExRow, 3).Text) And Val(xlWorkSheet.Cells(lngExRow, 3).Text) >= 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, 5).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngRow, 5).Text = xlWorkSheet.Cells(lngExRow, 3).Text
                            ' As in the code branch, present days are applied before absent days,
                            ' each followed by its row routine.
                            ChangeEventForPresentDays(lngRow)
                        End If

                        '==>
                        If IsNumeric(xlWorkSheet.Cells(lngExRow, 4).Text) And Val(xlWorkSheet.Cells(lngExRow, 4).Text) >= 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, 7).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngRow, 7).Text = xlWorkSheet.Cells(lngExRow, 4).Text
                            ChangeEventForAbsentDays(lngRow)
                        End If

                        '==>
                        If IsNumeric(xlWorkSheet.Cells(lngExRow, 5).Text) And Val(xlWorkSheet.Cells(lngExRow, 5).Text) >= 0 And sprAttaindenceReg_Sheet1.Cells(lngRow, intOvertimeHrsColumn).Locked = False Then
                            ' Overtime again gets no change-routine call.
                            sprAttaindenceReg_Sheet1.Cells(lngRow, intOvertimeHrsColumn).Text = xlWorkSheet.Cells(lngExRow, 5).Text
                        End If
                        Exit For
                    End If
                Next lngRow
            End If
            ' Moves to the next workbook row whether or not a grid row matched, and unmatched rows
            ' are skipped without notice.
            lngExRow = lngExRow + 1
        End While

        ' The previous copy is removed first, so that SaveAs on the fixed path does not find an
        ' existing file.
        If File.Exists(Application.StartupPath & "\Employee Attendance.xls") = True Then
            File.Delete(Application.StartupPath & "\Employee Attendance.xls")
        End If
        ' Saves the opened workbook under a fixed name in the application folder, in the Excel
        ' 97-2003 .xls format.
        xlWorkBook.SaveAs(Application.StartupPath & "\Employee Attendance.xls", Excel.XlFileFormat.xlWorkbookNormal)
        ' Ends the Excel process started above. The success path then falls through to EndLine.
        xlApp.Quit()
        ' The message is shown even when no workbook row matched any grid row.
        MsgBox("Attendance Imported Successfully for Those Employee Code / Employee Name is match", MsgBoxStyle.Information)
EndLine:
        Me.Cursor = Cursors.Default
        ' The flag is cleared on both the success path and the error path, because both reach
        ' EndLine.
        blnImportAttendanceTemplate = False
        Exit Sub
ErrHand:
        ' After the error is logged, Excel is closed and EndLine restores the cursor and clears the import flag.
        Call Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - ImportAttendanceTemplateVeltetra", True)
        ' Resume clears the error and leaves the handler. This lets the On Error Resume Next below
        ' take effect, since errors raised while a handler is active are not trapped.
        Resume ExcelCleanup
ExcelCleanup:
        ' Close or Quit may fail if Excel never started or is already gone. Their errors are
        ' ignored so that cleanup always reaches EndLine.
        On Error Resume Next
        ' The workbook is closed without saving.
        If Not xlWorkBook Is Nothing Then xlWorkBook.Close(False)
        If Not xlApp Is Nothing Then xlApp.Quit()
        ' On Error Resume Next is still in effect when EndLine runs.
        GoTo EndLine

    End Sub

#End Region

End Class
