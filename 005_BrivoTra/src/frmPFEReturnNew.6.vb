' Handlers that keep the return summary consistent and that delete, save, preview or export the
' return. Summing the member grid fills the remitted boxes. Each remitted or benefit box then sets
' its net payable box, and each net payable box recomputes the grand total, so a single assignment
' ripples through chained TextChanged events. For delete, save, preview and export, cboECRType
' index 0 picks the regular return and 1 the arrear return; any other index does nothing. All
' arithmetic goes through Val, so blank or non-numeric text counts as zero.
Imports System.Data.SqlClient
Partial Public Class frmPFEReturnNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nets the employer share benefit off its remitted amount and refreshes the benefit total, for
    ''' example 1200 remitted less 200 benefit gives 1000. Writing the net payable box then fires
    ''' its own handler, which updates txtTotalNetPayable.
    ''' </summary>
    Private Sub txtEmployerShare1Ac1Benefit_TextChanged(sender As Object, e As EventArgs) Handles txtEmployerShare1Ac1Benefit.TextChanged
        txtEmployerShare1Ac1NetPayable.Text = Val(txtEmployerShare1Ac1Remitted.Text) - Val(txtEmployerShare1Ac1Benefit.Text)
        txtTotalBenefit.Text = Val(txtTotalEmployeeShareAc1Benefit.Text) + Val(txtTotalEPSContributionAc10Benefit.Text) + Val(txtEmployerShare1Ac1Benefit.Text)
    End Sub
    ''' <summary>
    ''' The EDLI contribution has no benefit to subtract, so net payable simply mirrors remitted.
    ''' The total remitted is then recomputed from all nine remitted boxes, and the same nine-term
    ''' sum is repeated in every remitted handler below and in the shared handler at the end. A new
    ''' remitted box has to be added to every copy, or the total will differ depending on which box
    ''' changed last.
    ''' </summary>
    Private Sub txtEDLIContributionAc21Remitted_TextChanged(sender As Object, e As EventArgs) Handles txtEDLIContributionAc21Remitted.TextChanged
        txtEDLIContributionAc21NetPayable.Text = txtEDLIContributionAc21Remitted.Text
        txtTotalRemittedInECR.Text = Val(txtTotalEmployeeShareAc1Remitted.Text) + Val(txtTotalEPSContributionAc10Remitted.Text) + Val(txtEmployerShare1Ac1Remitted.Text) + Val(txtEDLIContributionAc21Remitted.Text) + Val(txtTotalAdminChargesAc2Remitted.Text) + Val(txtTotalInspectionChargesAc2Remitted.Text) + Val(txtTotalEDLIAc22AdminChargesRemitted.Text) + Val(txtTotalEDLIAc22InspectionChargesRemitted.Text) + Val(txtTotalRefundAdvanceAc1Remitted.Text)
    End Sub
    ''' <summary>
    ''' Admin charges are copied straight to net payable and the nine-box total remitted is
    ''' refreshed. During the summary this handler runs up to three times, because the admin charge
    ''' box is written again when the minimum applies.
    ''' </summary>
    Private Sub txtTotalAdminChargesAc2Remitted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalAdminChargesAc2Remitted.TextChanged
        txtTotalAdminChargesAc2NetPayable.Text = txtTotalAdminChargesAc2Remitted.Text
        txtTotalRemittedInECR.Text = Val(txtTotalEmployeeShareAc1Remitted.Text) + Val(txtTotalEPSContributionAc10Remitted.Text) + Val(txtEmployerShare1Ac1Remitted.Text) + Val(txtEDLIContributionAc21Remitted.Text) + Val(txtTotalAdminChargesAc2Remitted.Text) + Val(txtTotalInspectionChargesAc2Remitted.Text) + Val(txtTotalEDLIAc22AdminChargesRemitted.Text) + Val(txtTotalEDLIAc22InspectionChargesRemitted.Text) + Val(txtTotalRefundAdvanceAc1Remitted.Text)
    End Sub

    ''' <summary>
    ''' Inspection charges are mirrored into net payable, and the total remitted is refreshed from
    ''' the same nine boxes.
    ''' </summary>
    Private Sub txtTotalInspectionChargesAc2Remitted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalInspectionChargesAc2Remitted.TextChanged
        txtTotalInspectionChargesAc2NetPayable.Text = txtTotalInspectionChargesAc2Remitted.Text
        txtTotalRemittedInECR.Text = Val(txtTotalEmployeeShareAc1Remitted.Text) + Val(txtTotalEPSContributionAc10Remitted.Text) + Val(txtEmployerShare1Ac1Remitted.Text) + Val(txtEDLIContributionAc21Remitted.Text) + Val(txtTotalAdminChargesAc2Remitted.Text) + Val(txtTotalInspectionChargesAc2Remitted.Text) + Val(txtTotalEDLIAc22AdminChargesRemitted.Text) + Val(txtTotalEDLIAc22InspectionChargesRemitted.Text) + Val(txtTotalRefundAdvanceAc1Remitted.Text)
    End Sub

    ''' <summary>
    ''' EDLI admin charges are mirrored into net payable. The summary writes "0" here, which fires
    ''' this handler only when the text actually changes.
    ''' </summary>
    Private Sub txtTotalEDLIAc22AdminChargesRemitted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalEDLIAc22AdminChargesRemitted.TextChanged
        txtTotalEDLIAc22AdminChargesNetPayable.Text = txtTotalEDLIAc22AdminChargesRemitted.Text
        txtTotalRemittedInECR.Text = Val(txtTotalEmployeeShareAc1Remitted.Text) + Val(txtTotalEPSContributionAc10Remitted.Text) + Val(txtEmployerShare1Ac1Remitted.Text) + Val(txtEDLIContributionAc21Remitted.Text) + Val(txtTotalAdminChargesAc2Remitted.Text) + Val(txtTotalInspectionChargesAc2Remitted.Text) + Val(txtTotalEDLIAc22AdminChargesRemitted.Text) + Val(txtTotalEDLIAc22InspectionChargesRemitted.Text) + Val(txtTotalRefundAdvanceAc1Remitted.Text)
    End Sub

    ''' <summary>
    ''' EDLI inspection charges are mirrored into net payable, and the total remitted is refreshed.
    ''' </summary>
    Private Sub txtTotalEDLIAc22InspectionChargesRemitted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalEDLIAc22InspectionChargesRemitted.TextChanged
        txtTotalEDLIAc22InspectionChargesNetPayable.Text = txtTotalEDLIAc22InspectionChargesRemitted.Text
        txtTotalRemittedInECR.Text = Val(txtTotalEmployeeShareAc1Remitted.Text) + Val(txtTotalEPSContributionAc10Remitted.Text) + Val(txtEmployerShare1Ac1Remitted.Text) + Val(txtEDLIContributionAc21Remitted.Text) + Val(txtTotalAdminChargesAc2Remitted.Text) + Val(txtTotalInspectionChargesAc2Remitted.Text) + Val(txtTotalEDLIAc22AdminChargesRemitted.Text) + Val(txtTotalEDLIAc22InspectionChargesRemitted.Text) + Val(txtTotalRefundAdvanceAc1Remitted.Text)
    End Sub

    ''' <summary>
    ''' Refund of advances is mirrored into net payable, and the total remitted is refreshed.
    ''' </summary>
    Private Sub txtTotalRefundAdvanceAc1Remitted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalRefundAdvanceAc1Remitted.TextChanged
        txtTotalRefundAdvanceAc1NetPayable.Text = txtTotalRefundAdvanceAc1Remitted.Text
        txtTotalRemittedInECR.Text = Val(txtTotalEmployeeShareAc1Remitted.Text) + Val(txtTotalEPSContributionAc10Remitted.Text) + Val(txtEmployerShare1Ac1Remitted.Text) + Val(txtEDLIContributionAc21Remitted.Text) + Val(txtTotalAdminChargesAc2Remitted.Text) + Val(txtTotalInspectionChargesAc2Remitted.Text) + Val(txtTotalEDLIAc22AdminChargesRemitted.Text) + Val(txtTotalEDLIAc22InspectionChargesRemitted.Text) + Val(txtTotalRefundAdvanceAc1Remitted.Text)
    End Sub

    ''' <summary>
    ''' Each of the nine net payable handlers from here down recomputes the same sum of all nine net
    ''' payable boxes, so whichever box changes last leaves the correct grand total.
    ''' </summary>
    Private Sub txtTotalEmployeeShareAc1NetPayable_TextChanged(sender As Object, e As EventArgs) Handles txtTotalEmployeeShareAc1NetPayable.TextChanged
        txtTotalNetPayable.Text = Val(txtTotalEmployeeShareAc1NetPayable.Text) + Val(txtTotalEPSContributionAc10NetPayable.Text) + Val(txtEmployerShare1Ac1NetPayable.Text) + Val(txtEDLIContributionAc21NetPayable.Text) + Val(txtTotalAdminChargesAc2NetPayable.Text) + Val(txtTotalInspectionChargesAc2NetPayable.Text) + Val(txtTotalEDLIAc22AdminChargesNetPayable.Text) + Val(txtTotalEDLIAc22InspectionChargesNetPayable.Text) + Val(txtTotalRefundAdvanceAc1NetPayable.Text)
    End Sub

    ''' <summary>
    ''' Same nine-box net payable total, fired when the EPS net payable box is set by the netting
    ''' handler.
    ''' </summary>
    Private Sub txtTotalEPSContributionAc10NetPayable_TextChanged(sender As Object, e As EventArgs) Handles txtTotalEPSContributionAc10NetPayable.TextChanged
        txtTotalNetPayable.Text = Val(txtTotalEmployeeShareAc1NetPayable.Text) + Val(txtTotalEPSContributionAc10NetPayable.Text) + Val(txtEmployerShare1Ac1NetPayable.Text) + Val(txtEDLIContributionAc21NetPayable.Text) + Val(txtTotalAdminChargesAc2NetPayable.Text) + Val(txtTotalInspectionChargesAc2NetPayable.Text) + Val(txtTotalEDLIAc22AdminChargesNetPayable.Text) + Val(txtTotalEDLIAc22InspectionChargesNetPayable.Text) + Val(txtTotalRefundAdvanceAc1NetPayable.Text)
    End Sub

    ''' <summary>
    ''' Same nine-box net payable total, fired when the employer share net payable box is set by
    ''' either of the two handlers that compute it.
    ''' </summary>
    Private Sub txtEmployerShare1Ac1NetPayable_TextChanged(sender As Object, e As EventArgs) Handles txtEmployerShare1Ac1NetPayable.TextChanged
        txtTotalNetPayable.Text = Val(txtTotalEmployeeShareAc1NetPayable.Text) + Val(txtTotalEPSContributionAc10NetPayable.Text) + Val(txtEmployerShare1Ac1NetPayable.Text) + Val(txtEDLIContributionAc21NetPayable.Text) + Val(txtTotalAdminChargesAc2NetPayable.Text) + Val(txtTotalInspectionChargesAc2NetPayable.Text) + Val(txtTotalEDLIAc22AdminChargesNetPayable.Text) + Val(txtTotalEDLIAc22InspectionChargesNetPayable.Text) + Val(txtTotalRefundAdvanceAc1NetPayable.Text)
    End Sub

    Private Sub txtEDLIContributionAc21NetPayable_TextChanged(sender As Object, e As EventArgs) Handles txtEDLIContributionAc21NetPayable.TextChanged
        txtTotalNetPayable.Text = Val(txtTotalEmployeeShareAc1NetPayable.Text) + Val(txtTotalEPSContributionAc10NetPayable.Text) + Val(txtEmployerShare1Ac1NetPayable.Text) + Val(txtEDLIContributionAc21NetPayable.Text) + Val(txtTotalAdminChargesAc2NetPayable.Text) + Val(txtTotalInspectionChargesAc2NetPayable.Text) + Val(txtTotalEDLIAc22AdminChargesNetPayable.Text) + Val(txtTotalEDLIAc22InspectionChargesNetPayable.Text) + Val(txtTotalRefundAdvanceAc1NetPayable.Text)
    End Sub

    Private Sub txtTotalAdminChargesAc2NetPayable_TextChanged(sender As Object, e As EventArgs) Handles txtTotalAdminChargesAc2NetPayable.TextChanged
        txtTotalNetPayable.Text = Val(txtTotalEmployeeShareAc1NetPayable.Text) + Val(txtTotalEPSContributionAc10NetPayable.Text) + Val(txtEmployerShare1Ac1NetPayable.Text) + Val(txtEDLIContributionAc21NetPayable.Text) + Val(txtTotalAdminChargesAc2NetPayable.Text) + Val(txtTotalInspectionChargesAc2NetPayable.Text) + Val(txtTotalEDLIAc22AdminChargesNetPayable.Text) + Val(txtTotalEDLIAc22InspectionChargesNetPayable.Text) + Val(txtTotalRefundAdvanceAc1NetPayable.Text)
    End Sub

    Private Sub txtTotalInspectionChargesAc2NetPayable_TextChanged(sender As Object, e As EventArgs) Handles txtTotalInspectionChargesAc2NetPayable.TextChanged
        txtTotalNetPayable.Text = Val(txtTotalEmployeeShareAc1NetPayable.Text) + Val(txtTotalEPSContributionAc10NetPayable.Text) + Val(txtEmployerShare1Ac1NetPayable.Text) + Val(txtEDLIContributionAc21NetPayable.Text) + Val(txtTotalAdminChargesAc2NetPayable.Text) + Val(txtTotalInspectionChargesAc2NetPayable.Text) + Val(txtTotalEDLIAc22AdminChargesNetPayable.Text) + Val(txtTotalEDLIAc22InspectionChargesNetPayable.Text) + Val(txtTotalRefundAdvanceAc1NetPayable.Text)
    End Sub

    Private Sub txtTotalEDLIAc22AdminChargesNetPayable_TextChanged(sender As Object, e As EventArgs) Handles txtTotalEDLIAc22AdminChargesNetPayable.TextChanged
        txtTotalNetPayable.Text = Val(txtTotalEmployeeShareAc1NetPayable.Text) + Val(txtTotalEPSContributionAc10NetPayable.Text) + Val(txtEmployerShare1Ac1NetPayable.Text) + Val(txtEDLIContributionAc21NetPayable.Text) + Val(txtTotalAdminChargesAc2NetPayable.Text) + Val(txtTotalInspectionChargesAc2NetPayable.Text) + Val(txtTotalEDLIAc22AdminChargesNetPayable.Text) + Val(txtTotalEDLIAc22InspectionChargesNetPayable.Text) + Val(txtTotalRefundAdvanceAc1NetPayable.Text)
    End Sub

    Private Sub txtTotalEDLIAc22InspectionChargesNetPayable_TextChanged(sender As Object, e As EventArgs) Handles txtTotalEDLIAc22InspectionChargesNetPayable.TextChanged
        txtTotalNetPayable.Text = Val(txtTotalEmployeeShareAc1NetPayable.Text) + Val(txtTotalEPSContributionAc10NetPayable.Text) + Val(txtEmployerShare1Ac1NetPayable.Text) + Val(txtEDLIContributionAc21NetPayable.Text) + Val(txtTotalAdminChargesAc2NetPayable.Text) + Val(txtTotalInspectionChargesAc2NetPayable.Text) + Val(txtTotalEDLIAc22AdminChargesNetPayable.Text) + Val(txtTotalEDLIAc22InspectionChargesNetPayable.Text) + Val(txtTotalRefundAdvanceAc1NetPayable.Text)
    End Sub

    Private Sub txtTotalRefundAdvanceAc1NetPayable_TextChanged(sender As Object, e As EventArgs) Handles txtTotalRefundAdvanceAc1NetPayable.TextChanged
        txtTotalNetPayable.Text = Val(txtTotalEmployeeShareAc1NetPayable.Text) + Val(txtTotalEPSContributionAc10NetPayable.Text) + Val(txtEmployerShare1Ac1NetPayable.Text) + Val(txtEDLIContributionAc21NetPayable.Text) + Val(txtTotalAdminChargesAc2NetPayable.Text) + Val(txtTotalInspectionChargesAc2NetPayable.Text) + Val(txtTotalEDLIAc22AdminChargesNetPayable.Text) + Val(txtTotalEDLIAc22InspectionChargesNetPayable.Text) + Val(txtTotalRefundAdvanceAc1NetPayable.Text)
    End Sub

    ''' <summary>
    ''' Docks the summary panel over the form at a fixed size, then totals the regular grid column
    ''' by column. Writing the totals into the remitted boxes sets off the remitted, net payable and
    ''' grand total handlers in turn, so every box in the summary ends up filled.
    ''' </summary>
    Private Sub btnShowECRSummary_Click(sender As Object, e As EventArgs) Handles btnShowECRSummary.Click
        grpECRSummary.Visible = True
        grpECRSummary.BringToFront()
        grpECRSummary.Width = 1134
        grpECRSummary.Height = 562
        grpECRSummary.Left = 0
        grpECRSummary.Top = 0
        ' Grid columns map as follows: 3 gross wages, 4 EPF wage, 5 EPS wage, 6 EDLI wage, 7
        ' employee share (dbl_temp1), 8 EPS contribution (dbl_temp4), 9 employer share
        ' (dbl_temp3), 10 the amount shown on lblNCPDays, and 11 refund of advances (dbl_temp5).
        Dim dblTotalGrossWages As Double = 0,
            dblTotalEPFWage As Double = 0,
            dblTotalEPSWage As Double = 0,
            dblTotalEDLIWage As Double = 0,
            dblTotalEPFContributionRemitted As Double = 0,
            intTotalUAN As Integer = 0,
            intEmployeeShareUANCount As Integer = 0, intEmployerShareUANCount As Integer = 0,
            intEPSContributionUANCount As Integer = 0
        Dim intEDLIContributionUANCount As Double = 0, dbl_temp1 As Double = 0,
            dbl_temp2 As Double = 0, dbl_temp3 As Double = 0, dbl_temp4 As Double = 0,
            dbl_temp5 As Double = 0

        ' Rows are read up to the sheet's NonEmptyRowCount. Any blank cells in between give zero
        ' through Val, so they add nothing to sums or counts.
        For i As Integer = 0 To sprECR_Sheet1.NonEmptyRowCount - 1
            dblTotalGrossWages += Val(sprECR_Sheet1.Cells(i, 3).Value)
            dblTotalEPFWage += Val(sprECR_Sheet1.Cells(i, 4).Value)
            dblTotalEPSWage += Val(sprECR_Sheet1.Cells(i, 5).Value)
            dblTotalEDLIWage += Val(sprECR_Sheet1.Cells(i, 6).Value)
            ' A member is counted when its EDLI wage is above zero. This single test drives both
            ' the UAN total and the EDLI count, so the two always match.
            If Val(sprECR_Sheet1.Cells(i, 6).Value) > 0 Then
                intTotalUAN += 1
                intEDLIContributionUANCount += 1
            End If
            dbl_temp1 += Val(sprECR_Sheet1.Cells(i, 7).Value)
            ' Each share count takes only rows with a positive amount, so a zero or blank
            ' contribution does not count toward that share's UAN count.
            If Val(sprECR_Sheet1.Cells(i, 7).Value) > 0 Then intEmployeeShareUANCount += 1
            dbl_temp4 += Val(sprECR_Sheet1.Cells(i, 8).Value)
            If Val(sprECR_Sheet1.Cells(i, 8).Value) > 0 Then intEPSContributionUANCount += 1
            dbl_temp3 += Val(sprECR_Sheet1.Cells(i, 9).Value)
            If Val(sprECR_Sheet1.Cells(i, 9).Value) > 0 Then intEmployerShareUANCount += 1
            dblTotalEPFContributionRemitted += Val(sprECR_Sheet1.Cells(i, 10).Value)
            dbl_temp5 += Val(sprECR_Sheet1.Cells(i, 11).Value)

        Next

        ' The EDLI contribution is not summed from the grid. It is half a percent of total EDLI
        ' wages, rounded down, so 123456 in wages gives 617.28, which becomes 617.
        dbl_temp2 = Math.Floor(dblTotalEDLIWage * 0.005)
        ' Numbers are assigned to Text through implicit conversion. Amounts are rounded to two
        ' decimals only for display, while the sums keep full precision.
        Me.lblNoOfUAN.Text = intTotalUAN
        Me.lblGrossWages.Text = Math.Round(dblTotalGrossWages, 2)
        Me.lblEPFWages.Text = Math.Round(dblTotalEPFWage, 2)
        Me.lblEPSWages.Text = Math.Round(dblTotalEPSWage, 2)
        Me.lblEDLIWages.Text = Math.Round(dblTotalEDLIWage, 2)
        Me.lblNCPDays.Text = Math.Round(dblTotalEPFContributionRemitted, 2)
        Me.lblEmployeeShareUANCount.Text = intEmployeeShareUANCount
        Me.lblEmployerShareUANCount.Text = intEmployerShareUANCount
        Me.lblEPSContributionUANCount.Text = intEPSContributionUANCount
        Me.lblUDLIContributionUANCount.Text = intEDLIContributionUANCount
        Me.lblEmployeeContributionRemitted.Text = Math.Round(dbl_temp1, 2)
        ' Each remitted box is written right after its label. Each write fires that box's handler,
        ' which updates its net payable box and the total remitted.
        Me.txtTotalEmployeeShareAc1Remitted.Text = Math.Round(dbl_temp1, 2)
        Me.lblEmployerContributionRemitted.Text = Math.Round(dbl_temp3, 2)
        Me.txtEmployerShare1Ac1Remitted.Text = Math.Round(dbl_temp3, 2)
        Me.lblEPSContributionRemitted.Text = Math.Round(dbl_temp4, 2)
        Me.txtTotalEPSContributionAc10Remitted.Text = Math.Round(dbl_temp4, 2)
        Me.lblEDLIContributionRemitted.Text = Math.Round(dbl_temp2, 2)
        Me.txtEDLIContributionAc21Remitted.Text = Math.Round(dbl_temp2, 2)
        Me.lblRefundOfAdvancesRemitted.Text = Math.Round(dbl_temp5, 2)
        Me.txtTotalRefundAdvanceAc1Remitted.Text = Math.Round(dbl_temp5, 2)
        ' Admin charges start as half a percent of EPF wages, rounded down. The value is read back
        ' through Val on the next line to apply a floor.
        Me.txtTotalAdminChargesAc2Remitted.Text = Math.Floor(dblTotalEPFWage * 0.005)
        ' Below 500, the charge becomes 75 when no employee share was remitted and 500 otherwise.
        ' For example, 40000 in EPF wages gives 200, which becomes 500 if the employee share total
        ' is above zero.
        If Val(Me.txtTotalAdminChargesAc2Remitted.Text) < 500 Then
            If dbl_temp1 = 0 Then
                Me.txtTotalAdminChargesAc2Remitted.Text = "75"
            Else
                Me.txtTotalAdminChargesAc2Remitted.Text = "500"
            End If
        End If
        ' The number 0 is converted to the text "0". This resets EDLI admin charges after each
        ' summary and triggers the handlers that mirror and total it.
        Me.txtTotalEDLIAc22AdminChargesRemitted.Text = 0

    End Sub

    Private Sub btnCloseECRSummary_Click(sender As Object, e As EventArgs) Handles btnCloseECRSummary.Click
        ' Only hides the panel. The totals stay in place until the next summary overwrites them.
        grpECRSummary.Visible = False
    End Sub


    ''' <summary>
    ''' Deletes the rows stored for the chosen deductor, financial year and month from the table
    ''' matching the return type, after a Yes/No prompt. Answering No, or having neither type
    ''' selected, deletes nothing.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' Any runtime error, including running the command while cnTpForms is not open, jumps to
        ' L1. That shows the message, and Resume L0 then leaves the sub.
        On Error GoTo L1
        Dim objCmd As New SqlCommand
        If MsgBox("Do you want to delete data for selected criterion?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If cboECRType.SelectedIndex = 0 Then
                ' The year and month are passed as parameters taken from the combo box text, so
                ' they must match the stored text exactly for rows to be deleted.
                StrSql = "Delete From PFUANECR Where DeductorID=" & intDeductorId.ToString & " And FY =@FY And ECRMonth=@ECRMonth"
                objCmd = New SqlCommand(StrSql, cnTpForms)
                objCmd.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
                objCmd.Parameters.AddWithValue("@ECRMonth", cboMonth.Text)
                objCmd.ExecuteNonQuery()
            ElseIf cboECRType.SelectedIndex = 1 Then
                StrSql = "Delete From PFUANArrearECR Where DeductorID=" & intDeductorId.ToString & " And FY =@FY And ECRMonth=@ECRMonth"
                objCmd = New SqlCommand(StrSql, cnTpForms)
                objCmd.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
                objCmd.Parameters.AddWithValue("@ECRMonth", cboMonth.Text)
                objCmd.ExecuteNonQuery()
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmPFEReturnNew : " & Err.Description)
        Resume L0
    End Sub

    Private Sub btnUploadECR_Click(sender As Object, e As EventArgs) Handles btnUploadECR.Click
        ' Errors while opening or navigating the browser form are ignored without any message.
        On Error Resume Next
        ' frmWebBrowser is used as the form's default instance, so repeated clicks reuse and raise
        ' the same window.
        frmWebBrowser.Show()
        frmWebBrowser.BringToFront()
        frmWebBrowser.WebBrowser1.Navigate("https://unifiedportal-emp.epfindia.gov.in/epfo/")

    End Sub

    ''' <summary>
    ''' One handler serves five labels. The total is recomputed on each change, so while the summary
    ''' writes the labels one after another it passes through partial sums and is complete only
    ''' after the last write.
    ''' </summary>
    Private Sub lblEmployeeContributionRemitted_TextChanged(sender As Object, e As EventArgs) Handles lblEmployeeContributionRemitted.TextChanged, lblRefundOfAdvancesRemitted.TextChanged, lblEDLIContributionRemitted.TextChanged, lblEPSContributionRemitted.TextChanged, lblEmployerContributionRemitted.TextChanged
        lblTotalContributionRemitted.Text = Val(lblEmployeeContributionRemitted.Text) + Val(lblEmployerContributionRemitted.Text) + Val(lblEPSContributionRemitted.Text) + Val(lblEDLIContributionRemitted.Text) + Val(lblRefundOfAdvancesRemitted.Text)
    End Sub

    ''' <summary>
    ''' Each of the three contribution accounts nets its benefit off what was remitted, as
    ''' txtEmployerShare1Ac1Benefit_TextChanged does for the employer share, and the totals of
    ''' remitted and benefit amounts follow.
    ''' </summary>
    Private Sub txtTotalEmployeeShareAc1Remitted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalEmployeeShareAc1Remitted.TextChanged, txtTotalEmployeeShareAc1Benefit.TextChanged, txtTotalEPSContributionAc10Remitted.TextChanged, txtTotalEPSContributionAc10Benefit.TextChanged, txtEmployerShare1Ac1Remitted.TextChanged
        txtTotalEmployeeShareAc1NetPayable.Text = Val(txtTotalEmployeeShareAc1Remitted.Text) - Val(txtTotalEmployeeShareAc1Benefit.Text)
        txtTotalEPSContributionAc10NetPayable.Text = Val(txtTotalEPSContributionAc10Remitted.Text) - Val(txtTotalEPSContributionAc10Benefit.Text)
        txtEmployerShare1Ac1NetPayable.Text = Val(txtEmployerShare1Ac1Remitted.Text) - Val(txtEmployerShare1Ac1Benefit.Text)
        txtTotalBenefit.Text = Val(txtTotalEmployeeShareAc1Benefit.Text) + Val(txtTotalEPSContributionAc10Benefit.Text) + Val(txtEmployerShare1Ac1Benefit.Text)
        txtTotalRemittedInECR.Text = Val(txtTotalEmployeeShareAc1Remitted.Text) + Val(txtTotalEPSContributionAc10Remitted.Text) + Val(txtEmployerShare1Ac1Remitted.Text) + Val(txtEDLIContributionAc21Remitted.Text) + Val(txtTotalAdminChargesAc2Remitted.Text) + Val(txtTotalInspectionChargesAc2Remitted.Text) + Val(txtTotalEDLIAc22AdminChargesRemitted.Text) + Val(txtTotalEDLIAc22InspectionChargesRemitted.Text) + Val(txtTotalRefundAdvanceAc1Remitted.Text)
    End Sub

    ''' <summary>
    ''' The handler is wired to both grids and uses the sender's active sheet, so the row is added
    ''' to whichever grid raised the event.
    ''' </summary>
    Private Sub sprECR_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprECR.Advance, sprArrearECR.Advance
        ' Moving on past the last cell adds a row for the next member.
        If e.AdvanceNext Then
            Dim sheet As FarPoint.Win.Spread.SheetView = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet
            sheet.RowCount = sheet.RowCount + 1
        End If
    End Sub

    Private Sub lnkNotesOnABRY_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNotesOnABRY.LinkClicked
        ' A new notes window is created on each click, so repeated clicks open separate copies.
        Dim frmNotes As New frmEPFABRY
        frmNotes.Show()
        frmNotes.BringToFront()
    End Sub

    Private Sub lnkNotesOnPMGKY_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNotesOnPMGKY.LinkClicked
        Dim frmNotes As New frmEPFPMGKY
        frmNotes.Show()
        frmNotes.BringToFront()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The grid shown is the one saved: index 0 is the regular return, 1 the arrear return.
        Select Case cboECRType.SelectedIndex
            Case 0
                SaveECRDetails()
            Case 1
                SaveArrearECRDetails()
        End Select
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        Select Case cboECRType.SelectedIndex
            Case 0
                ' The heading is built from the chosen month and financial year, and the date is
                ' formatted day/month/year.
                PrintSpreadSheet(sprECR, "ECR For " & cboMonth.Text & " " & cboFinancialYear.Text, Format(Today, "dd/MM/yyyy"))
            Case 1
                PrintSpreadSheet(sprArrearECR, "Arrear ECR For " & cboMonth.Text & " " & cboFinancialYear.Text, Format(Today, "dd/MM/yyyy"))
        End Select
    End Sub

    ''' <summary>
    ''' Writes the return shown as an ECR text file: one line per member with a UAN, its grid
    ''' columns after the row id joined by "#~#".
    ''' </summary>
    Private Sub btnGenerateECRFile_Click(sender As Object, e As EventArgs) Handles btnGenerateECRFile.Click
        Try
            Dim sheet As FarPoint.Win.Spread.SheetView
            ' Any index other than 1, including no selection, exports the regular grid.
            If cboECRType.SelectedIndex = 1 Then
                sheet = sprArrearECR_Sheet1
            Else
                sheet = sprECR_Sheet1
            End If
            Dim sbECR As New System.Text.StringBuilder
            For intRow As Integer = 0 To sheet.NonEmptyRowCount - 1
                ' Column 0 is the row id and column 1 the UAN; a row with no UAN is no member.
                If Trim(sheet.Cells(intRow, 1).Text) = "" Then Continue For
                ' The array has ColumnCount minus 1 slots for columns 1 through the last, so the
                ' UAN lands first. With 12 columns, for example, each line has 11 fields and 10
                ' separators.
                Dim strFields(sheet.ColumnCount - 2) As String
                For intCol As Integer = 1 To sheet.ColumnCount - 1
                    ' Empty cells still produce empty fields, so every line keeps the same number
                    ' of separators and columns stay in position.
                    strFields(intCol - 1) = Trim(sheet.Cells(intRow, intCol).Text)
                Next
                sbECR.AppendLine(String.Join("#~#", strFields))
            Next
            ' The check runs before the save dialog, so no empty file is ever written.
            If sbECR.Length = 0 Then
                MsgBox("There is no member with a UAN to write.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim dlgSave As New SaveFileDialog
            dlgSave.Filter = "Text Files (*.txt)|*.txt"
            dlgSave.FileName = IIf(cboECRType.SelectedIndex = 1, "Arrear ECR ", "ECR ") & cboMonth.Text & " " & cboFinancialYear.Text & ".txt"
            If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' WriteAllText replaces any existing file with the same name.
            System.IO.File.WriteAllText(dlgSave.FileName, sbECR.ToString)
            MsgBox("ECR file created at " & dlgSave.FileName, MsgBoxStyle.Information)
        Catch ex As Exception
            ' Any exception, from reading cells to writing the file, is passed to Errors.LogError
            ' with the form and handler name.
            Errors.LogError(ex.Message, "frmPFEReturnNew - btnGenerateECRFile_Click", True)
        End Try
    End Sub
End Class
