''' <summary>
''' Builds an appointment letter from the Appointment.rpt template beside the executable, fills its
''' text objects from this form's inputs, sets A4 paper and margins, then either shows it in the
''' shared preview form or prints it. Both buttons load a fresh document into ReportToView and
''' release the previous one, unless the preview viewer is still displaying it. Only the displaced
''' viewer source is released, so the open preview never loses its document. Margin boxes are
''' multiplied by 56.7, the number of twips in a millimetre.
''' </summary>
Public Class frmAppointmentLetterFormat

    ''' <summary>
    ''' Holds the most recently built letter; it may be the same object as the preview viewer's
    ''' source, which is why every release checks that first.
    ''' </summary>
    Public ReportToView As CrystalDecisions.CrystalReports.Engine.ReportDocument

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
        ' Closing the document the viewer still shows would blank the open preview, so it is
        ' released only when the viewer holds something else.
        If ReportToView IsNot frmPreview.CrystalReportViewer1.ReportSource Then ReleaseReport(ReportToView)
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Appointment.rpt")
        PopulateAppointment()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.[Shared].PaperSize.PaperA4
        Dim mMargins As CrystalDecisions.[Shared].PageMargins
        ' Val gives 0 for blank or non-numeric text; a left margin of 10 becomes CInt(567.0) = 567
        ' twips.
        mMargins.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        mMargins.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(mMargins)
        ' The old source is kept so it can be released only after the viewer has switched to the
        ' new document.
        Dim mOldSource As Object = frmPreview.CrystalReportViewer1.ReportSource
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        ' TryCast yields Nothing for a non-report source, which ReleaseReport ignores.
        If mOldSource IsNot ReportToView Then ReleaseReport(TryCast(mOldSource, CrystalDecisions.CrystalReports.Engine.ReportDocument))
        frmPreview.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub PopulateAppointment()
        ' A missing text object or an unparsable date skips only that one field, leaving its
        ' template text in place.
        On Error Resume Next
        TPFormMain.SetCrText(ReportToView, "txtCompanyName", txtCompanyName.Text)
        TPFormMain.SetCrText(ReportToView, "txtCompanyName2", txtCompanyName.Text)
        TPFormMain.SetCrText(ReportToView, "txtCompanyName3", txtCompanyName.Text)
        ' Six M's print the full month name.
        TPFormMain.SetCrText(ReportToView, "mskDate", CDate(mskDate.Text).ToString("MMMMMM dd,yyyy"))
        TPFormMain.SetCrText(ReportToView, "txtAddress1", txtAddress1.Text)
        TPFormMain.SetCrText(ReportToView, "txtAddress2", txtAddress2.Text)
        TPFormMain.SetCrText(ReportToView, "txtPostName", """" & txtPostName.Text & """")
        TPFormMain.SetCrText(ReportToView, "mskJoiningDate", CDate(mskJoiningDate.Text).ToString("dd MMMMMM,yyyy"))
        TPFormMain.SetCrText(ReportToView, "txtReportingHead", txtReportingHead.Text)
        TPFormMain.SetCrText(ReportToView, "txtHeadQuarter", txtHeadQuarter.Text)
        TPFormMain.SetCrText(ReportToView, "txtDesignation", txtDesignation.Text)
        TPFormMain.SetCrText(ReportToView, "txtRemuneration", txtRemuneration.Text & "/-")
        TPFormMain.SetCrText(ReportToView, "txtHRHead", txtHRHead.Text)
        ' Title and name, joined by two spaces, go into five separate text objects of the
        ' template.
        TPFormMain.SetCrText(ReportToView, "txtName", txtPrefix.Text & "  " & txtName.Text)
        TPFormMain.SetCrText(ReportToView, "txtEmployeeName2", txtPrefix.Text & "  " & txtName.Text)
        TPFormMain.SetCrText(ReportToView, "txtEmployeeName3", txtPrefix.Text & "  " & txtName.Text)
        TPFormMain.SetCrText(ReportToView, "txtName1", txtPrefix.Text & "  " & txtName.Text)
        TPFormMain.SetCrText(ReportToView, "txtName2", txtPrefix.Text & "  " & txtName.Text)

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
        ' Printing never sets the viewer source, so a printed document stays in ReportToView until
        ' the next click releases it.
        If ReportToView IsNot frmPreview.CrystalReportViewer1.ReportSource Then ReleaseReport(ReportToView)
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Appointment.rpt")
        PopulateAppointment()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.[Shared].PaperSize.PaperA4
        Dim mMargins As CrystalDecisions.[Shared].PageMargins
        mMargins.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        mMargins.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(mMargins)
        ' One copy, collated, pages 1 through 3.
        ReportToView.PrintToPrinter(1, True, 1, 3)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ReleaseReport(ByVal mDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        ' Nothing arrives on the first click or when the viewer held no report.
        If mDoc Is Nothing Then Exit Sub
        mDoc.Close()
        mDoc.Dispose()
    End Sub

    Private Sub frmAppointmentLetterFormat_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
