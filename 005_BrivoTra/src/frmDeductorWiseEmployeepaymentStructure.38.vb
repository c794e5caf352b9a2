' Imports an employee attendance workbook, chosen by the user, into the attendance register grid.
' It supports two sheet layouts. Both methods open the file through Excel interop and read sheet 1
' from row 2 down until a key column is blank. For each sheet row they find the grid row whose
' row-header employee code matches, write values into it, and call the present/absent change
' handlers so dependent cells follow. The Calrovio Group layout first finds leave, arrears,
' telephone and lunch columns by header text and skips locked cells; the general layout writes
' only present, absent and overtime and can also match by name. Each run raises
' blnImportAttendanceTemplate while writing, saves the workbook as Employee Attendance.xls beside
' the executable, and quits Excel on the normal and error paths.
Imports EMailSend.EMailsend
Imports TPArrearCalculationFuctionsCS.TPArrearCalculationFuctionsCS
Imports System.Math
Imports System.Data.SqlClient
Imports System.IO

Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Drawing.Printing


Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed layout: sheet column A holds the employee code, C present days, D absent days, E
    ''' overtime, F the value for grid column 8, H CL, M PL, N SL, O paid holiday, P and Q arrears 1
    ''' and 2, R telephone and S lunch deductions.
    ''' </summary>
    Private Sub ImportAttendanceTemplateCalrovioGroup()
        On Error GoTo Err_Handler
        Me.Cursor = Cursors.WaitCursor
        ' An empty grid means no month has been loaded, so there are no rows to match against.
        If sprAttaindenceReg_Sheet1.NonEmptyRowCount = 0 Then
            MsgBox("Select the Month First to Load the Employee for that Month in Salary Processing", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Read-only users without admin level leave silently, with no message.
        If (TPFormMain.blnReadOnly = True And TPFormMain.blnAdminLevel = False) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim intRowCnt As Integer
        Dim strExcelEmp As String
        Dim strSprEmp As String
        Dim ofdChart As New OpenFileDialog
        Dim intPayLIColumn As Integer
        Dim intSLColumn As Integer
        Dim intClColumn As Integer
        Dim intPaidHolidayColumn As Integer
        Dim intTelephoneRefundColumn As Integer
        Dim intLunchDeductionColumn As Integer
        Dim intArrearsColumn As Integer
        Dim intArrearsColumn2 As Integer
        If ofdChart.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' A column index left at 0 means that header was not found, and the > 0 guards below then
        ' skip that value.
        intPayLIColumn = 0
        intClColumn = 0
        intSLColumn = 0
        intPaidHolidayColumn = intAttPaidHoliday
        intArrearsColumn = 0
        intArrearsColumn2 = 0
        intTelephoneRefundColumn = 0
        intLunchDeductionColumn = 0
        ' Leave columns are found by the text in header row 1, so their order in the grid does not
        ' matter, only their captions.
        For intRowCnt = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
            Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intRowCnt).Text
                Case "CL"
                    intClColumn = intRowCnt
                Case "SL"
                    intSLColumn = intRowCnt
                Case "PL"
                    intPayLIColumn = intRowCnt
            End Select
        Next

        If intAttVariableAllowanceColumnStart > 0 Then
            Dim intLastColumn As Short
            If intVariableDeductionColumnStart > 0 Then
                ' This reduces to intVariableDeductionColumnStart - 1, so the scan stops before
                ' the deduction block. Example: arrears column 30 and deductions starting at 25
                ' give 30 - 5 - 1 = 24.
                intLastColumn = intAttArearsColumn - (intAttArearsColumn - intVariableDeductionColumnStart) - 1
            Else
                intLastColumn = intAttArearsColumn - 1
            End If
            For intRowCnt = intAttVariableAllowanceColumnStart To intLastColumn
                Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intRowCnt).Text
                    Case "Arrears 1"
                        intArrearsColumn = intRowCnt
                    Case "Arrears 2"
                        intArrearsColumn2 = intRowCnt
                End Select
            Next
        End If

        If intVariableDeductionColumnStart > 0 Then
            ' Deductions run from their start column up to just before intAttArearsColumn, where
            ' the telephone and lunch captions are looked for.
            For intRowCnt = intVariableDeductionColumnStart To intAttArearsColumn - 1
                Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intRowCnt).Text
                    Case "Telephone Exp"
                        intTelephoneRefundColumn = intRowCnt
                    Case "Lunch Deductions"
                        intLunchDeductionColumn = intRowCnt
                End Select

            Next
        End If
        ' The flag is cleared again at Exit_Sub, which both the success and error paths reach from
        ' here on; the earlier exits never set it.
        blnImportAttendanceTemplate = True
        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass

        xlWorkBook = xlApp.Workbooks.Open(ofdChart.FileName)
        xlWorkBook.Activate()

        xlWorkSheet = xlApp.Sheets(1)

        ' Row 1 is the sheet's header; the loop ends at the first row whose column A is blank, so
        ' a gap in the codes stops the import there.
        intRowCnt = 2
        Do While xlWorkSheet.Cells(intRowCnt, 1).Text <> ""
            Dim strLookupName As String = xlWorkSheet.Cells(intRowCnt, 2).Text
            strExcelEmp = xlWorkSheet.Cells(intRowCnt, 1).Text
            ' Replace turns each double space into one in a single pass, so "A   B" becomes "A  B"
            ' and still differs from "A B".
            strLookupName = Replace(strLookupName.Trim, "  ", " ")
            strExcelEmp = Replace(strExcelEmp.Trim, "  ", " ")

            ' DoEvents lets the form repaint during a long import; the inner loop does the same
            ' per grid row.
            Application.DoEvents()
            If strExcelEmp <> "" Then
                Dim lngSprRow As Long
                ' Only grid rows 0 to NonEmptyRowCount - 1 are searched, comparing against the
                ' employee code in row-header column 1.
                For lngSprRow = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
                    Application.DoEvents()
                    strSprEmp = sprAttaindenceReg_Sheet1.RowHeader.Cells(lngSprRow, 1).Text
                    If Replace(strExcelEmp.Trim, "  ", " ") = Replace(strSprEmp.Trim, "  ", " ") Then
                        If sprAttaindenceReg_Sheet1.Cells(lngSprRow, 8).Locked = False Then
                            ' Val turns blank or non-numeric text into 0, so an empty sheet cell
                            ' writes 0 and clears the grid value.
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, 8).Text = Val(xlWorkSheet.Cells(intRowCnt, 6).Text)
                        End If
                        If intClColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngSprRow, intClColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intClColumn).Text = Val(xlWorkSheet.Cells(intRowCnt, 8).Text)
                        End If
                        If intPayLIColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngSprRow, intPayLIColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intPayLIColumn).Text = Val(xlWorkSheet.Cells(intRowCnt, 13).Text)
                        End If
                        If intSLColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngSprRow, intSLColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intSLColumn).Text = Val(xlWorkSheet.Cells(intRowCnt, 14).Text)
                        End If
                        If intPaidHolidayColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngSprRow, intPaidHolidayColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intPaidHolidayColumn).Text = Val(xlWorkSheet.Cells(intRowCnt, 15).Text)
                        End If
                        ' Present days win: absent days are applied only when column C is 0, blank
                        ' or non-numeric. For C = 20 and D = 5 only the 20 is written.
                        If Val(xlWorkSheet.Cells(intRowCnt, 3).Text) > 0 Then
                            If sprAttaindenceReg_Sheet1.Cells(lngSprRow, 5).Locked = False Then
                                sprAttaindenceReg_Sheet1.Cells(lngSprRow, 5).Text = xlWorkSheet.Cells(intRowCnt, 3).Text
                                ChangeEventForPresentDays(lngSprRow)
                            End If
                        ElseIf IsNumeric(xlWorkSheet.Cells(intRowCnt, 4).Text) And Val(xlWorkSheet.Cells(intRowCnt, 4).Text) >= 0 And sprAttaindenceReg_Sheet1.Cells(lngSprRow, 7).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, 7).Text = xlWorkSheet.Cells(intRowCnt, 4).Text
                            ChangeEventForAbsentDays(lngSprRow)
                        End If

                        If Val(xlWorkSheet.Cells(intRowCnt, 5).Text) > 0 Then
                            ' Overtime is written without a lock check, and only when the sheet
                            ' value is above 0.
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intOvertimeHrsColumn).Text = xlWorkSheet.Cells(intRowCnt, 5).Text
                        End If

                        ' Sheet columns P to S are written only if the matching grid captions were
                        ' found above.
                        If intArrearsColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngSprRow, intArrearsColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intArrearsColumn).Text = Val(xlWorkSheet.Cells(intRowCnt, 16).Text)
                        End If
                        If intArrearsColumn2 > 0 And sprAttaindenceReg_Sheet1.Cells(lngSprRow, intArrearsColumn2).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intArrearsColumn2).Text = Val(xlWorkSheet.Cells(intRowCnt, 17).Text)
                        End If

                        If intTelephoneRefundColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngSprRow, intTelephoneRefundColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intTelephoneRefundColumn).Text = Val(xlWorkSheet.Cells(intRowCnt, 18).Text)
                        End If

                        If intLunchDeductionColumn > 0 And sprAttaindenceReg_Sheet1.Cells(lngSprRow, intLunchDeductionColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intLunchDeductionColumn).Text = Val(xlWorkSheet.Cells(intRowCnt, 19).Text)
                        End If
                        ' Only the first matching grid row is updated. A code repeated in the
                        ' sheet overwrites the earlier row's values.
                        Exit For

                    End If

                Next

            End If
            intRowCnt = intRowCnt + 1

        Loop
        ' The old copy is deleted first so SaveAs never finds an existing file at that path.
        If System.IO.File.Exists(Application.StartupPath & "\Employee Attendance.xls") Then
            System.IO.File.Delete(Application.StartupPath & "\Employee Attendance.xls")
        End If
        xlWorkBook.SaveAs(Application.StartupPath & "\Employee Attendance.xls", Excel.XlFileFormat.xlWorkbookNormal)
        MsgBox("Attendance Imported Successfully for Those Employee Code / Employee Name is match", MsgBoxStyle.Information)
        xlApp.Quit()
        ' Clearing both references stops the Exit_Sub cleanup from closing or quitting Excel a
        ' second time.
        xlWorkBook = Nothing
        xlApp = Nothing

Exit_Sub:
        On Error Resume Next
        ' On the error path the workbook is closed without saving and Excel is quit; On Error
        ' Resume Next keeps a cleanup failure from being raised again.
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        If xlApp IsNot Nothing Then xlApp.Quit()
        Me.Cursor = Cursors.Default
        blnImportAttendanceTemplate = False
        Exit Sub
Err_Handler:
        ' The error text is logged with the method name, then Resume jumps to cleanup so the
        ' cursor and flag are reset.
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - ImportAttendanceTemplateCalrovioGroup", True)
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' Simple layout: column A holds the employee code, B the name, C present days, D absent days
    ''' and E overtime. No lock checks are made here.
    ''' </summary>
    Private Sub ImportAttendanceTemplateGeneral()
        On Error GoTo Err_Handler

        Me.Cursor = Cursors.WaitCursor
        If sprAttaindenceReg_Sheet1.NonEmptyRowCount = 0 Then
            MsgBox("Select the Month First to Load the Employee for that Month in Salary Processing", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If (TPFormMain.blnReadOnly = True And TPFormMain.blnAdminLevel = False) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim intRowCnt As Long
        Dim strExcelEmp As String
        Dim strSprEmp As String
        Dim ofdChart As New OpenFileDialog
        If ofdChart.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        blnImportAttendanceTemplate = True
        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass


        xlWorkBook = xlApp.Workbooks.Open(ofdChart.FileName)
        xlWorkBook.Activate()

        xlWorkSheet = xlApp.Sheets(1)

        intRowCnt = 2
        ' Here the loop runs while column B, the name, is filled, so a row with a code but no name
        ' ends the import.
        Do While xlWorkSheet.Cells(intRowCnt, 2).Text <> ""
            Dim strLookupName As String = xlWorkSheet.Cells(intRowCnt, 2).Text
            strExcelEmp = xlWorkSheet.Cells(intRowCnt, 1).Text
            strLookupName = Replace(strLookupName.Trim, "  ", " ")
            strExcelEmp = Replace(strExcelEmp.Trim, "  ", " ")
            Dim lngSprRow As Long
            ' A row with a code is matched on the row-header code; a row without one falls back to
            ' matching its name against grid column 1.
            If strExcelEmp <> "" Then
                For lngSprRow = 0 To CInt(sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1)
                    strSprEmp = sprAttaindenceReg_Sheet1.RowHeader.Cells(lngSprRow, 1).Text
                    If Replace(strExcelEmp.Trim, "  ", " ") = Replace(strSprEmp.Trim, "  ", " ") Then
                        ' Present and absent are each applied when above 0, independently. C = 20
                        ' with D = 5 writes both, and a 0 or blank leaves the grid cell unchanged.
                        If Val(xlWorkSheet.Cells(intRowCnt, 3).Text) > 0 Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, 5).Text = xlWorkSheet.Cells(intRowCnt, 3).Text
                            ChangeEventForPresentDays(lngSprRow)
                        End If
                        If Val(xlWorkSheet.Cells(intRowCnt, 4).Text) > 0 Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, 7).Text = xlWorkSheet.Cells(intRowCnt, 4).Text
                            ChangeEventForAbsentDays(lngSprRow)
                        End If
                        If Val(xlWorkSheet.Cells(intRowCnt, 5).Text) > 0 Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intOvertimeHrsColumn).Text = xlWorkSheet.Cells(intRowCnt, 5).Text
                        End If
                        Exit For

                    End If

                Next
            Else
                For lngSprRow = 0 To CInt(sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1)
                    ' The name match uses the same double-space collapsing as the code match, and
                    ' it also stops at the first grid row with that name.
                    Dim strSprLookupName As String = sprAttaindenceReg_Sheet1.Cells(lngSprRow, 1).Text
                    If Replace(strLookupName.Trim, "  ", " ") = Replace(strSprLookupName.Trim, "  ", " ") Then
                        If Val(xlWorkSheet.Cells(intRowCnt, 3).Text) > 0 Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, 5).Text = xlWorkSheet.Cells(intRowCnt, 3).Text
                            ChangeEventForPresentDays(lngSprRow)
                        End If
                        If Val(xlWorkSheet.Cells(intRowCnt, 4).Text) > 0 Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, 7).Text = xlWorkSheet.Cells(intRowCnt, 4).Text
                            ChangeEventForAbsentDays(lngSprRow)
                        End If
                        If Val(xlWorkSheet.Cells(intRowCnt, 5).Text) > 0 Then
                            sprAttaindenceReg_Sheet1.Cells(lngSprRow, intOvertimeHrsColumn).Text = xlWorkSheet.Cells(intRowCnt, 5).Text
                        End If
                        Exit For

                    End If

                Next

            End If
            intRowCnt = intRowCnt + 1
        Loop
        ' The delete-then-SaveAs step and the cleanup that follows work as in the Calrovio Group
        ' import.
        If System.IO.File.Exists(Application.StartupPath & "\Employee Attendance.xls") Then
            System.IO.File.Delete(Application.StartupPath & "\Employee Attendance.xls")
        End If
        xlWorkBook.SaveAs(Application.StartupPath & "\Employee Attendance.xls", Excel.XlFileFormat.xlWorkbookNormal)
        ' Excel is quit before the success message, so the message box does not keep the instance
        ' open.
        xlApp.Quit()
        xlWorkBook = Nothing
        xlApp = Nothing
        MsgBox("Attendance Imported Successfully for Those Employee Code / Employee Name is match", MsgBoxStyle.Information)

Exit_Handler:
        On Error Resume Next
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        If xlApp IsNot Nothing Then xlApp.Quit()
        Me.Cursor = Cursors.Default
        blnImportAttendanceTemplate = False
        Exit Sub
Err_Handler:
        ' Errors are logged under this method's name before the shared cleanup runs.
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - ImportAttendanceTemplateGeneral", True)
        Resume Exit_Handler
    End Sub
End Class
