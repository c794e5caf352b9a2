' Reconfigures the payment-structure screen whenever a financial year is picked. It sets which
' professional-tax change options are shown, reloads the year's schedule, month list and payment
' summary, and shows or hides the PF and ESIC columns. It also releases the shared SQL objects and
' preselects a month from today's date. Any runtime error is logged and then routed through the
' same cleanup before exit.
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        On Error GoTo IG

        ' A cleared combo reports -1, so nothing is reloaded for an empty selection.
        If cboFinancialYear.SelectedIndex = -1 Then Exit Sub

        CheckDatabaseConnection()
        ' Years are compared as text, which orders "YYYY-YYYY" labels chronologically: "2019-2020"
        ' fails this test but passes the "2015-2016" one. The later year must be tested first.
        If cboFinancialYear.Text >= "2023-2024" Then
            chkApplyPTChange.Visible = True
            chkApplyPTChange2023.Visible = True
            chkApplyPTChange2023.Checked = True
            chkApplyPTChange.Checked = True
            lnkPTChange.Visible = True
            lnkPTChange2023.Visible = True
        ElseIf cboFinancialYear.Text >= "2015-2016" Then
            chkApplyPTChange.Visible = True
            chkApplyPTChange2023.Visible = False
            chkApplyPTChange2023.Checked = False
            chkApplyPTChange.Checked = True
            lnkPTChange.Visible = True
            lnkPTChange2023.Visible = False
        Else
            chkApplyPTChange.Visible = False
            chkApplyPTChange.Checked = False
            chkApplyPTChange2023.Visible = False
            chkApplyPTChange2023.Checked = False
            lnkPTChange.Visible = False
            lnkPTChange2023.Visible = False
        End If
        ' The month combo is reloaded before the month is preselected further down, so the indexes
        ' set there refer to the new list.
        LoadLeveSchema(cboFinancialYear.Text)
        LoadMonthCombo()
        LoadPaymentSummaryStructure(cboFinancialYear.Text)

        ' Both columns are made visible first, so a column hidden for an earlier year reappears
        ' unless its flag is still off.
        sprpaymentSummary_Sheet1.Columns(intPFColumn).Visible = True
        sprpaymentSummary_Sheet1.Columns(intESICColumn).Visible = True

        If blnPerformPFComputation = False Then sprpaymentSummary_Sheet1.Columns(intPFColumn).Visible = False
        If blnPerformESICComputation = False Then sprpaymentSummary_Sheet1.Columns(intESICColumn).Visible = False

        dsTDSToDeduct.Clear()
        dsPayScale.Clear()

        ' Shared SQL state is dropped and any open reader is closed, so a stale reader does not
        ' stay open.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()

        ' These licence types without the payroll module always start at index 0.
        If (LicenseType = TPFormMain.License_Type.LIC_VER Or LicenseType = TPFormMain.License_Type.LIC_MULTICO_VER Or LicenseType = TPFormMain.License_Type.DEMO_EXPIRED) And blnPayRollModule = False Then
            cboMonth.SelectedIndex = 0
        Else
            ' The index is the month counted from April, one month earlier when intMonthRange is
            ' 2. July gives 3, or 2; April gives 0 either way; March gives 0, or 10.
            Select Case Month(Today)
                Case 1
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 8 Else cboMonth.SelectedIndex = 9
                Case 2
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 9 Else cboMonth.SelectedIndex = 10
                Case 3
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 10 Else cboMonth.SelectedIndex = 0
                Case 4
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 0 Else cboMonth.SelectedIndex = 0
                Case 5
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 0 Else cboMonth.SelectedIndex = 1
                Case 6
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 1 Else cboMonth.SelectedIndex = 2
                Case 7
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 2 Else cboMonth.SelectedIndex = 3
                Case 8
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 3 Else cboMonth.SelectedIndex = 4
                Case 9
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 4 Else cboMonth.SelectedIndex = 5
                Case 10
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 5 Else cboMonth.SelectedIndex = 6
                Case 11
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 6 Else cboMonth.SelectedIndex = 7
                Case 12
                    If intMonthRange = 2 Then cboMonth.SelectedIndex = 7 Else cboMonth.SelectedIndex = 8
                Case Else
                    cboMonth.SelectedIndex = 0
            End Select
        End If
' Reached both on normal completion and through Resume after an error.
CleanUp:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()

        Exit Sub
IG:
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - cboFinancialYear_ClickEvent", True)
        Resume CleanUp
    End Sub
End Class
