' On load, the report preview form hides the viewer's export and print buttons for an expired demo
' licence and shows them for any other licence type.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmRepPreview

    Private Sub frmRepPreview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If TPFormMain.LicenseType = TPFormMain.License_Type.DEMO_EXPIRED Then
            crsReportViewer.ShowExportButton = False
            crsReportViewer.ShowPrintButton = False
        Else
            crsReportViewer.ShowExportButton = True
            crsReportViewer.ShowPrintButton = True
        End If
    End Sub
End Class
