' Imports per-employee leave structures from the first worksheet of a chosen Excel file into
' EmployeeWiseLeaveStructure: each sheet row updates the matching stored row or adds a new one.
' After a Yes/No confirmation and a file pick, the handler loads the stored structures for
' intDeductorAssesseeNo and the employee codes for intDeductorId. It then maps each sheet row's
' employee code and leave name to ids through those tables and dsLeavMaster, and writes every
' change in one adapter Update. It shares StrSql, cnTpForms and the theme flag with the rest of
' the class; the hover handlers only apply button effects.
Imports System.Data.SqlClient
Imports RestSharp
Imports Newtonsoft.Json
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Partial Public Class frmEmployeeWiseLeaveStructure
    Inherits System.Windows.Forms.Form

#Region "DEFINING DataTable"
#End Region

    Private Sub btnReplaceLeaveStructure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceLeaveStructure.Click
        ' Any failure shows the error text, skips the save, closes Excel and leaves through L0.
        On Error GoTo L1

        ' Any answer but Yes leaves before a file is picked or Excel is started.
        If MsgBox("This will do the Following : " & vbNewLine & _
                  "1. Update the Leave Structure if already exists of the Employee present in Excel Template" & vbNewLine & _
                  "2. Add missing structure from Excel Template and Save the new structure as per the Excel Template" & vbNewLine & _
                  "Do you want to continue ?", vbYesNo + vbQuestion) <> MsgBoxResult.Yes Then Exit Sub

        Dim ObjInventoryOpenFIleDlg As New System.Windows.Forms.OpenFileDialog
        If ObjInventoryOpenFIleDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Dim strFileName As String
        strFileName = ObjInventoryOpenFIleDlg.FileName

        ' Only worksheet 1 is read, and the Excel objects are released on both the success path
        ' and the error path.
        Dim apps As New Excel.Application
        Dim bks As Excel.Workbook = apps.Workbooks.Open(strFileName)
        Dim sht As Excel.Worksheet = bks.Worksheets.Item(1)
        Dim data As SqlDataAdapter = New SqlDataAdapter
        Dim RowCnt As Long
        Dim strMonthName As String
        Dim strLeaveType As String, strLeaveFY As String, strEmpCode As String


        Dim dsEmployeeInfo As New DataSet
        Dim dtEmployeeInfo As New DataTable

        Dim daEmployeeWiseLeaveStructure As New SqlDataAdapter
        Dim dsEmployeeWiseLeaveStructure As New DataSet
        Dim dtEmployeeWiseLeaveStructure As New DataTable

        Dim sqlDataAdpt As SqlDataAdapter
        Dim sqlDataSet As DataSet
        Dim sqlDataTab As DataTable
        Dim lngEmpId As Integer, intPaidLeaveId As Integer

        '*********** EMPLOYEE WISE LEAVE STRUCTURE *************
        StrSql = "Select * From EmployeeWiseLeaveStructure Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString
        ' This adapter is kept so the SqlCommandBuilder below can derive its insert and update
        ' commands from this select.
        daEmployeeWiseLeaveStructure = New SqlDataAdapter(StrSql, cnTpForms)
        daEmployeeWiseLeaveStructure.Fill(dsEmployeeWiseLeaveStructure, "EmployeeWiseLeaveStructure")
        dtEmployeeWiseLeaveStructure = dsEmployeeWiseLeaveStructure.Tables("EmployeeWiseLeaveStructure")

        '************ EMPLOYEE INFORMATION ***************
        StrSql = "Select EmployeeId , EmpID From EmployeeInfo Where DeductorID=" & intDeductorId.ToString

        sqlDataAdpt = New SqlDataAdapter(StrSql, cnTpForms)
        sqlDataAdpt.Fill(dsEmployeeInfo, "EmployeeInfo")
        dtEmployeeInfo = dsEmployeeInfo.Tables("EmployeeInfo")

        ' Row 1 is a header; the first row with empty column A text ends the import, so a blank
        ' row mid-sheet drops every row after it.
        RowCnt = 2
        Do While sht.Cells.Item(RowCnt, 1).Text <> ""
            Dim strFY As String, intMonth As Integer

            strFY = sht.Cells.Item(RowCnt, 3).Value2
            strEmpCode = sht.Cells.Item(RowCnt, 1).Value2
            strLeaveType = sht.Cells.Item(RowCnt, 4).Value2

            ' Reset each row so a leave id found for an earlier row cannot carry over; -1 fails
            ' the check below.
            intPaidLeaveId = -1
            ' Single quotes are doubled so the code is a valid DataTable.Select filter literal.
            If dtEmployeeInfo.Select("EmpID='" & Replace(strEmpCode, "'", "''") & "'").Length > 0 Then

                ' Val returns 0 for a non-numeric id, which the next check skips.
                lngEmpId = Val(dtEmployeeInfo.Select("EmpID='" & Replace(strEmpCode, "'", "''") & "'")(0)("EmployeeID"))

                If lngEmpId > 0 Then

                    '********** PAID LEAVE **********************************
                    If dsLeavMaster.Tables(0).Select("PaidLeave='" & Replace(strLeaveType, "'", "''") & "'").Length > 0 Then
                        intPaidLeaveId = dsLeavMaster.Tables(0).Select("PaidLeave='" & Replace(strLeaveType, "'", "''") & "'")(0)("PaidLeaveID")
                    End If

                    ' Rows with an unknown leave name, or a year text not exactly 9 characters
                    ' long (empty included), are skipped silently.
                    If intPaidLeaveId > 0 And Len(strFY) = 9 Then
                        Dim dr As DataRow
                        Dim blnNewEntry As Boolean = False

                        ''***** Searching Data *************
                        If dtEmployeeWiseLeaveStructure.Select("EmployeeID=" & lngEmpId.ToString & " And PaidLeaveID=" & intPaidLeaveId.ToString & " And StructureEffectiveFY='" & Replace(strFY, "'", "''") & "'").Length = 0 Then
                            dr = dtEmployeeWiseLeaveStructure.NewRow
                            blnNewEntry = True
                        Else
                            dr = dtEmployeeWiseLeaveStructure.Select("EmployeeID=" & lngEmpId.ToString & " And PaidLeaveID=" & intPaidLeaveId.ToString & " And StructureEffectiveFY='" & Replace(strFY, "'", "''") & "'")(0)
                        End If

                        dr("DeductorAssesseeNo") = intDeductorAssesseeNo
                        dr("EmployeeID") = lngEmpId
                        dr("PaidLeaveID") = intPaidLeaveId
                        dr("StructureEffectiveFY") = strFY
                        ' Only the exact text "Yes" sets the flag; "yes" or a blank cell give 0.
                        If sht.Cells.Item(RowCnt, 5).Value2 = "Yes" Then
                            dr("CarryForward") = 1
                        Else
                            dr("CarryForward") = 0
                        End If

                        If sht.Cells.Item(RowCnt, 6).Value2 = "Yes" Then
                            dr("EncashFlag") = 1
                        Else
                            dr("EncashFlag") = 0
                        End If

                        ' Val reads leading digits only: "2.5 days" gives 2.5, and blank or text
                        ' cells give 0.
                        dr("MonthlyAllowedLeaves") = Val(sht.Cells.Item(RowCnt, 7).Value2)
                        dr("AnnuallyAllowedLeaves") = Val(sht.Cells.Item(RowCnt, 8).Value2)
                        dr("LeavesInContinuation") = Val(sht.Cells.Item(RowCnt, 9).Value2)
                        dr("BalanceLeaves") = Val(sht.Cells.Item(RowCnt, 10).Value2)
                        dr("Remark") = CStr(sht.Cells.Item(RowCnt, 11).Value2)
                        ' Found rows are changed in place, so only new rows are added; Update then
                        ' sends inserts for added rows and updates for modified ones.
                        If blnNewEntry Then dtEmployeeWiseLeaveStructure.Rows.Add(dr)

                    End If
                End If

            End If
            RowCnt = RowCnt + 1
        Loop
        Dim dbCmd12 As New SqlCommandBuilder
        ' All changes are written in one call after the loop, so an error on any sheet row saves
        ' nothing.
        dbCmd12 = New SqlCommandBuilder(daEmployeeWiseLeaveStructure)
        daEmployeeWiseLeaveStructure.Update(dtEmployeeWiseLeaveStructure)
        MsgBox("Records Imported Successfully")
        bks.Close()
        apps.Quit()
        ' Worksheet, workbook and application are released in that order so Excel can exit.
        Runtime.InteropServices.Marshal.ReleaseComObject(sht)
        Runtime.InteropServices.Marshal.ReleaseComObject(bks)
        Runtime.InteropServices.Marshal.ReleaseComObject(apps)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmEmployeeWiseLeaveStructure - btnReplaceLeaveStructure_Click " & Err.Description)
        ' Resume clears the error state before cleanup, and Resume Next then stops a failing close
        ' or release from looping back here.
        Resume L2
L2:
        On Error Resume Next
        ' The workbook may be Nothing if Open itself failed, hence each check; it is closed
        ' without saving.
        If Not bks Is Nothing Then bks.Close(False)
        If Not apps Is Nothing Then apps.Quit()
        If Not sht Is Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(sht)
        If Not bks Is Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(bks)
        If Not apps Is Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(apps)
        GoTo L0
    End Sub
    ''' <summary>
    ''' Hover and leave effects on this button run only when blnApplyColorTheme is set.
    ''' </summary>
    Private Sub btnReplaceLeaveStructure_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceLeaveStructure.MouseHover
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnReplaceLeaveStructure)
    End Sub
    Private Sub btnReplaceLeaveStructure_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceLeaveStructure.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnReplaceLeaveStructure)
    End Sub

End Class
