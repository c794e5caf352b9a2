' Shows twelve month labels in the contribution grid, starting from April or March, stores the
' dot-matrix print margins as settings, and exports Form3ADBF rows to a dBase, CSV or XML
' spreadsheet file. Changing the start month relabels the grid and then reruns the employee-change
' handler so the grid matches the new order. The export runs LoadDbfDetails first, then queries
' Form3ADBF for the current deductor and financial year, and writes the result with a fixed list
' of field definitions.
Imports System.Data.SqlClient
Imports TeamNet.Data.FileExport
Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

#Region "EVENT HANDLERS"
    Private Sub cboStartMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStartMonth.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, so the end month, the labels and the
        ' employee reload are all skipped in that case.
        If cboStartMonth.SelectedIndex <> -1 Then
            ' The end month is set to the same index as the start month, so choosing the first
            ' start month also selects the first end month, and the second selects the second.
            If cboStartMonth.SelectedIndex = 0 Then
                cboEndMonth.SelectedIndex = 0
            ElseIf cboStartMonth.SelectedIndex = 1 Then
                cboEndMonth.SelectedIndex = 1
            End If
            ' The two arrays hold the same twelve months in the same cyclic order; aMth1 starts
            ' one month earlier. With index 0, row 0 shows APR and row 11 shows MAR. With index 1,
            ' row 0 shows MAR and row 11 shows FEB.
            Dim aMth() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
            Dim aMth1() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}
            Try
                If cboStartMonth.SelectedIndex = 0 Then
                    For count As Integer = 0 To aMth.Length - 1
                        sprContribution_Sheet1.Cells(count, 0).Text = aMth(count).ToString
                    Next
                ElseIf cboStartMonth.SelectedIndex = 1 Then
                    For count As Integer = 0 To aMth1.Length - 1
                        sprContribution_Sheet1.Cells(count, 0).Text = aMth1(count).ToString
                    Next
                End If
            Catch ex As Exception
                ' Exception Log
                LogError(ex.ToString, "cboStartMonth_selectedIndexChanged", True)
            End Try
            ' Runs after the labels are rewritten so the employee data is loaded against the new
            ' month order. It runs even when the relabelling fails and the error is logged.
            cboEmployeeList_SelectedValueChanged(sender, e)
        End If


    End Sub
    Private Sub NumLeftMargin_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumLeftMargin.LostFocus
        'Reason : Setting Left Margin and Top Margin for dot matrix Report

        SetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 2 Top Margin", Me.NumTopMargin.Value)
        SetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 2 Left Margin", Me.NumLeftMargin.Value)

    End Sub
    Private Sub NumTopMargin_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumTopMargin.LostFocus
        'Reason : Setting Left Margin and Top Margin for dot matrix Report

        SetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 2 Top Margin", Me.NumTopMargin.Value)
        SetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 2 Left Margin", Me.NumLeftMargin.Value)
    End Sub
#End Region

    Private Sub btnCreatedbf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreatedbf.Click
        ' The export continues only on OK; Cancel exits before anything is loaded, queried or
        ' written.
        If MsgBox("Please First click on Bulk Fill From Monthly Payment Details For All Employee then Create .dbf,.Csv File", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        Dim saveFileDialog1 As New SaveFileDialog()
        ' Runs before the Form3ADBF query below.
        LoadDbfDetails()
        StrSql = "select * from Form3ADBF where DeductorAssesseeNo = @DeductorAssesseeNo And FY = @FY"
        dadbf = New SqlDataAdapter(StrSql, cnTpForms)
        dadbf.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo.ToString)
        ' Only the first four characters of the financial-year text are passed as @FY.
        dadbf.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        ' The dataset is cleared before filling, so rows from an earlier export for another
        ' deductor or year are not written again.
        dsdbf.Clear()
        dadbf.Fill(dsdbf, "DBF")

        saveFileDialog1.Filter = "dBase file (*.dbf)|*.dbf|CSV (Comma delimited) (*.csv)|*.csv|XML Spreadsheet 2003 (*.xls)|*.xls"
        saveFileDialog1.FileName = "PF"
        If (saveFileDialog1.ShowDialog(Me) = DialogResult.OK) Then

            Dim dbf As DataFileExport
            ' FilterIndex is 1-based and follows the order of the Filter string: 1 gives dBase, 2
            ' gives CSV and 3 gives the XML spreadsheet.
            Select Case (saveFileDialog1.FilterIndex)
                Case 1
                    dbf = DataFileExport.CreateDbf(dsdbf)
                Case 2
                    dbf = DataFileExport.CreateCsv(dsdbf)
                Case 3
                    dbf = DataFileExport.CreateOfficeXml(dsdbf)
            End Select

            ' Each AddNumericField call passes a name and then two integers, such as 6 and 0 here
            ' or 9 and 2 for TOTWAGES. Each AddTextField call passes its size as a string.
            dbf.AddNumericField("EST_CODE", 6, 0)
            dbf.AddTextField("EST_EXTN", "1")
            dbf.AddNumericField("EMP_NO", 6, 0)
            dbf.AddTextField("EMP_NAME", "40")
            dbf.AddTextField("VOL_PEN", "1")
            dbf.AddNumericField("TOTWAGES", 9, 2)
            dbf.AddNumericField("TOTEE", 6, 0)
            dbf.AddNumericField("PFT", 6, 0)
            dbf.AddNumericField("TOTER", 6, 0)
            dbf.AddNumericField("BST", 3, 0)
            dbf.AddNumericField("TOTREF", 6, 0)

            ' The numbered wage fields run 4 to 12, then 1 to 3, then 13. This is the same
            ' April-to-March sequence as the APREE to MAREE names, with a thirteenth slot after
            ' March.
            dbf.AddNumericField("WAGE4", 8, 2)
            dbf.AddNumericField("WAGE5", 8, 2)
            dbf.AddNumericField("WAGE6", 8, 2)
            dbf.AddNumericField("WAGE7", 8, 2)
            dbf.AddNumericField("WAGE8", 8, 2)
            dbf.AddNumericField("WAGE9", 8, 2)
            dbf.AddNumericField("WAGE10", 8, 2)
            dbf.AddNumericField("WAGE11", 8, 2)
            dbf.AddNumericField("WAGE12", 8, 2)
            dbf.AddNumericField("WAGE1", 8, 2)
            dbf.AddNumericField("WAGE2", 8, 2)
            dbf.AddNumericField("WAGE3", 8, 2)
            dbf.AddNumericField("WAGE13", 8, 2)
            ' Monthly columns use three-letter month names with an EE suffix, followed by OTHEE.
            ' The ER block further down repeats this pattern.
            dbf.AddNumericField("APREE", 5, 0)
            dbf.AddNumericField("MAYEE", 5, 0)
            dbf.AddNumericField("JUNEE", 5, 0)
            dbf.AddNumericField("JULEE", 5, 0)
            dbf.AddNumericField("AUGEE", 5, 0)
            dbf.AddNumericField("SEPEE", 5, 0)
            dbf.AddNumericField("OCTEE", 5, 0)
            dbf.AddNumericField("NOVEE", 5, 0)
            dbf.AddNumericField("DECEE", 5, 0)
            dbf.AddNumericField("JANEE", 5, 0)
            dbf.AddNumericField("FEBEE", 5, 0)
            dbf.AddNumericField("MAREE", 5, 0)
            dbf.AddNumericField("OTHEE", 5, 0)
            dbf.AddNumericField("PF4", 5, 0)
            dbf.AddNumericField("PF5", 5, 0)
            dbf.AddNumericField("PF6", 5, 0)
            dbf.AddNumericField("PF7", 5, 0)
            dbf.AddNumericField("PF8", 5, 0)
            dbf.AddNumericField("PF9", 5, 0)
            dbf.AddNumericField("PF10", 5, 0)
            dbf.AddNumericField("PF11", 5, 0)
            dbf.AddNumericField("PF12", 5, 0)

            ' PF1 to PF3 and PF13 complete the PF series in the same order as the wages: months 4
            ' to 12, then 1 to 3, then 13.
            dbf.AddNumericField("PF1", 5, 0)
            dbf.AddNumericField("PF2", 5, 0)
            dbf.AddNumericField("PF3", 5, 0)
            dbf.AddNumericField("PF13", 5, 0)
            dbf.AddNumericField("APRER", 5, 0)
            dbf.AddNumericField("MAYER", 5, 0)
            dbf.AddNumericField("JUNER", 5, 0)
            dbf.AddNumericField("JULER", 5, 0)
            dbf.AddNumericField("AUGER", 5, 0)
            dbf.AddNumericField("SEPER", 5, 0)
            dbf.AddNumericField("OCTER", 5, 0)
            dbf.AddNumericField("NOVER", 5, 0)
            dbf.AddNumericField("DECER", 5, 0)
            dbf.AddNumericField("JANER", 5, 0)
            dbf.AddNumericField("FEBER", 5, 0)
            dbf.AddNumericField("MARER", 5, 0)
            dbf.AddNumericField("OTHER", 5, 0)

            ' The BS fields are defined with the smallest size pair, 2 and 0.
            dbf.AddNumericField("BS4", 2, 0)
            dbf.AddNumericField("BS5", 2, 0)
            dbf.AddNumericField("BS6", 2, 0)
            dbf.AddNumericField("BS7", 2, 0)
            dbf.AddNumericField("BS8", 2, 0)
            dbf.AddNumericField("BS9", 2, 0)
            dbf.AddNumericField("BS10", 2, 0)
            dbf.AddNumericField("BS11", 2, 0)
            dbf.AddNumericField("BS12", 2, 0)
            dbf.AddNumericField("BS1", 2, 0)
            dbf.AddNumericField("BS2", 2, 0)
            dbf.AddNumericField("BS3", 2, 0)
            dbf.AddNumericField("BS13", 2, 0)
            ' REFUND follows the same 4 to 12, 1 to 3, then 13 numbering as the WAGE, PF and BS
            ' groups.
            dbf.AddNumericField("REFUND4", 5, 0)
            dbf.AddNumericField("REFUND5", 5, 0)
            dbf.AddNumericField("REFUND6", 5, 0)
            dbf.AddNumericField("REFUND7", 5, 0)
            dbf.AddNumericField("REFUND8", 5, 0)
            dbf.AddNumericField("REFUND9", 5, 0)
            dbf.AddNumericField("REFUND10", 5, 0)
            dbf.AddNumericField("REFUND11", 5, 0)
            dbf.AddNumericField("REFUND12", 5, 0)
            dbf.AddNumericField("REFUND1", 5, 0)
            dbf.AddNumericField("REFUND2", 5, 0)
            dbf.AddNumericField("REFUND3", 5, 0)
            dbf.AddNumericField("REFUND13", 5, 0)

            ' The file is written to the path chosen in the dialog, which defaults to the name PF
            ' in the selected format.
            dbf.Write(saveFileDialog1.FileName)

        End If

    End Sub
End Class
