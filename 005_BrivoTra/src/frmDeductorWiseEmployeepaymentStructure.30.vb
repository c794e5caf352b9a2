' Handles two menu commands on the payment summary grid: preparing a full and final settlement for
' the selected employee, and generating a customized payslip. The settlement handler takes the
' employee ID from column 0 of the active row and finds that employee's leaving date in
' dsEmployee. It asks for a notice period only when that date falls on or before the period end in
' lblPeriodTo. The payslip handler picks one of two generators from a flag on TPFormMain.
Imports Microsoft.VisualBasic
Imports System.Math
Imports FarPoint.Win.Spread

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region "Objects"

#End Region

    Private Sub PrepareFullFinalSettlementStatemenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrepareFullFinalSettlementStatemenToolStripMenuItem.Click
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        Dim intCurrentRow As Integer
        intCurrentRow = sprpaymentSummary_Sheet1.ActiveRowIndex
        ' An ID of zero, a negative ID or a non-numeric ID in column 0 skips to L0, which only
        ' restores the cursor.
        If Val(sprpaymentSummary_Sheet1.Cells(intCurrentRow, 0).Text) <= 0 Then GoTo L0

        Dim sLeavingDate As String
        ' A DBNull leaving date becomes an empty string, which IsDate rejects, so that employee
        ' gets the "only Left Employee(s)" message.
        sLeavingDate = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intCurrentRow, 0).Text.ToString() & "")(0).Item("LeavingDate")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intCurrentRow, 0).Text.ToString() & "")(0).Item("LeavingDate"))
        If Not IsDate(sLeavingDate) Then
            MsgBox("Full & Final Settlement Statement is prepared for only Left Employee(s).", MsgBoxStyle.Information)
        Else
            ' Only the period end is checked, so a leaving date in an earlier month also passes.
            If DateValue(sLeavingDate) <= DateValue(lblPeriodTo.Text) Then
                ''Full & Final Settlement. -------------------------------------------
                Dim intNoticePeriod As Integer
                ' Cancel or non-numeric input ends without preparing. Decimals round when stored, so "12.7"
                ' becomes 13.
                Dim sNoticePeriod As String
                ' The dialog opens with 30 already filled in.
                sNoticePeriod = InputBox("Enter the Notice Period in days.", "Notice Period", 30)
                If Not IsNumeric(sNoticePeriod) Then GoTo L0
                intNoticePeriod = Val(sNoticePeriod)
                PrepareFullandFinalSettlement(intCurrentRow, intNoticePeriod)
                ''Full & Final Settlement. -------------------------------------------
            Else
                MsgBox("" & sprpaymentSummary_Sheet1.Cells(intCurrentRow, 1).Text & " 's Leaving Date is not in the selected month.", MsgBoxStyle.Information)
                GoTo L0
            End If
        End If
L0:     Me.Cursor = Cursors.Default
        Exit Sub
' Every runtime error is logged and then resumes at L0, so the wait cursor is always reset.
L1:     LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - PrepareFullandFinalSettlement", True)
        Resume L0
    End Sub

    Private Sub CustomizePayslipforSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizePayslipforSelectedToolStripMenuItem.Click
        ' The TPFormMain flag decides which payslip generator runs for the selection.
        If TPFormMain.blnCustomizePayslipVeltetra = True Then
            GenerateCustomizePayslipSelectedVeltetra()
        Else
            GenerateCustomizePayslipSelected()
        End If
    End Sub
End Class
