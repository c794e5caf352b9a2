' Readies a FarPoint spread for data loading by unspanning its first header row, then fixing the
' active sheet at 50 columns and 100 rows.
Imports TaxProDataAccess.clsCryptography
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.DateTime
Imports TaxProDataAccess.BLCommon


Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    Private Sub SetSpreadSettings(ActiveSpread As Control)

        ' The cast fails at runtime if the control is not an FpSpread.
        With CType(ActiveSpread, FpSpread)

            For i As Integer = 0 To .ActiveSheet.ColumnCount - 1
                'for loading data to spread, there is no need of SPAN Column
                .ActiveSheet.ColumnHeader.Cells(0, i).ColumnSpan = 1
            Next

            ' Resizing comes after unspanning, so the loop covers only the columns present
            ' beforehand.
            .ActiveSheet.ColumnCount = 50
            .ActiveSheet.RowCount = 100

        End With

    End Sub

End Class
