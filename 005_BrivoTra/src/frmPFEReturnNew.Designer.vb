<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPFEReturnNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents mskDateTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents mskDateFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents blbHeading As System.Windows.Forms.Label
    Friend WithEvents btnFillFromSalaryDetails As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnGenerateECRFile As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnUploadECR As System.Windows.Forms.Button
    Friend WithEvents cboECRType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents grpECR As System.Windows.Forms.GroupBox
    Friend WithEvents sprECR As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprECR_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpArrearECR As System.Windows.Forms.GroupBox
    Friend WithEvents sprArrearECR As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprArrearECR_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkUseAadhaarName As System.Windows.Forms.CheckBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lnkNotesOnPMGKY As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkNotesOnABRY As System.Windows.Forms.LinkLabel
    Friend WithEvents grpECRSummary As System.Windows.Forms.GroupBox
    Friend WithEvents lblNoOfUAN As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeContributionRemitted As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeShareUANCount As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblNCPDays As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblEDLIWages As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblEPSWages As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblEPFWages As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblGrossWages As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTotalContributionRemitted As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblRefundOfAdvancesRemitted As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblEDLIContributionRemitted As System.Windows.Forms.Label
    Friend WithEvents lblUDLIContributionUANCount As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblEPSContributionRemitted As System.Windows.Forms.Label
    Friend WithEvents lblEPSContributionUANCount As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblEmployerContributionRemitted As System.Windows.Forms.Label
    Friend WithEvents lblEmployerShareUANCount As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtTotalNetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalRemittedInECR As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtTotalRefundAdvanceAc1NetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalRefundAdvanceAc1Remitted As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtTotalEDLIAc22InspectionChargesNetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalEDLIAc22InspectionChargesRemitted As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtTotalEDLIAc22AdminChargesNetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalEDLIAc22AdminChargesRemitted As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtTotalInspectionChargesAc2Remitted As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAdminChargesAc2NetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalAdminChargesAc2Remitted As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtEDLIContributionAc21NetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtEDLIContributionAc21Remitted As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerShare1Ac1NetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerShare1Ac1Benefit As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerShare1Ac1Remitted As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtTotalEPSContributionAc10NetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalEPSContributionAc10Benefit As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalEPSContributionAc10Remitted As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtTotalEmployeeShareAc1NetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalEmployeeShareAc1Benefit As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalEmployeeShareAc1Remitted As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtTotalInspectionChargesAc2NetPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalBenefit As System.Windows.Forms.TextBox
    Friend WithEvents btnShowECRSummary As System.Windows.Forms.Button
    Friend WithEvents btnCloseECRSummary As System.Windows.Forms.Button

    Private strMonthStart As String
    Private strMonthEnd As String
    Private strWeekStartFrom As String
    Private MonthStartStatuas As Integer

    Private intNoOfWeeks As Integer
    Private blnFormLoad As Boolean

    Private strFYear As String
    Private strSTMonth As String

End Class
