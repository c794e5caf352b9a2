''' <summary>
''' Report preview of the letter formats (frmAppointmentLetterFormat): the caller sets
''' CrystalReportViewer1.ReportSource and shows the form. Expired demo licences may view but not
''' export or print, as in frmRepPreview.
''' </summary>
Public Class frmPreview

    Private Sub frmPreview_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If TPFormMain.LicenseType = TPFormMain.License_Type.DEMO_EXPIRED Then
            CrystalReportViewer1.ShowExportButton = False
            CrystalReportViewer1.ShowPrintButton = False
        Else
            CrystalReportViewer1.ShowExportButton = True
            CrystalReportViewer1.ShowPrintButton = True
        End If
    End Sub
End Class
