Partial Public Class frmMasterRollCumWagesRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the saved [Spread Settings] rows (already in dsReportStructure) to both registers:
    ''' a column whose label matches a row saved under that sheet's name gets the saved visibility
    ''' and, when it is shown, the saved width. Columns without a saved row keep their layout.
    ''' </summary>
    Private Sub SpreadSettingLoad()
        If dsReportStructure.Tables.Count = 0 Then Exit Sub
        Dim dtSettings As DataTable = dsReportStructure.Tables(0)
        For Each sprRegister As FarPoint.Win.Spread.FpSpread In New FarPoint.Win.Spread.FpSpread() {sprMasterCumWagReg, fpSalarySheet}
            Dim shtRegister As FarPoint.Win.Spread.SheetView = sprRegister.ActiveSheet
            For intCol As Integer = 0 To shtRegister.ColumnCount - 1
                Dim drSaved() As DataRow = dtSettings.Select("SpreadName='" & sprRegister.Name.Replace("'", "''") & "' And ColumnName='" & (shtRegister.Columns(intCol).Label & "").Replace("'", "''") & "'")
                If drSaved.Length > 0 Then
                    shtRegister.Columns(intCol).Visible = Not IsDBNull(drSaved(0)("ColumnVisibleValue")) AndAlso CBool(drSaved(0)("ColumnVisibleValue"))
                    If shtRegister.Columns(intCol).Visible And Not IsDBNull(drSaved(0)("ColumnWidth")) Then shtRegister.Columns(intCol).Width = CInt(drSaved(0)("ColumnWidth"))
                End If
            Next
        Next
    End Sub

End Class
