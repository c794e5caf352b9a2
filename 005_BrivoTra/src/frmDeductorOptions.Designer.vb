Partial Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents sprDefinedEmployeeLevels As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDefinedEmployeeLevels_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpCustomiseList As GroupBox
    Friend WithEvents optDeductor As RadioButton
    Friend WithEvents optDeductee As RadioButton
    Friend WithEvents optEmployee As RadioButton
    Friend WithEvents btnMoveUp As Button
    Friend WithEvents btnMoveDown As Button
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCustomiseList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents optPurchaser As RadioButton
    Friend WithEvents btnDeleteCustomiseSection As Button
    Friend WithEvents sprCustomiseList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btnCabcelCustomiseList As Button
    Friend WithEvents btnSaveCustomiseList As Button
    Friend WithEvents sprCityPinList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCityPinList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents optOtherClient As RadioButton
    Friend WithEvents chkShowYtoDDetailsInPayslip As CheckBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents InsertRowsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents sprBankList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBankList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprContractorDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprContractorDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents btnCustomize As Button
    Friend WithEvents cboRecruitementType As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblOtherOption As System.Windows.Forms.Label
    Friend WithEvents lblCityPin As System.Windows.Forms.Label
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents grpOther As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkAskEmpPwdForAttn As System.Windows.Forms.CheckBox
    Friend WithEvents txtRetiermentAge As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblEMployeeType As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
