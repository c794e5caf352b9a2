' Handles a menu click by storing the parent dropdown's and the item's tags, then running display
' setup and the salary projection report under a wait cursor.
Imports Microsoft.Office.Interop.Excel
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Private Sub SalaryProjectionReportToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalaryProjectionReportToolStripMenuItem1.Click
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = SalaryProjectionReportToolStripMenuItem1.Tag
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        SalaryProjectionReport()

        Me.Cursor = Cursors.Default

    End Sub

End Class
