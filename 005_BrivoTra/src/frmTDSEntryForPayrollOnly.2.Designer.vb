Partial Class frmTDSEntryForPayrollOnly
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlMiddlepanel As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboWorkingAT As System.Windows.Forms.ComboBox
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblReadOnly As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblTDSCaption As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents sprEmployeeTDSSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEmployeeTDSSheet_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpTDSAdjustment As System.Windows.Forms.GroupBox
    Friend WithEvents lblEmployeeName As System.Windows.Forms.Label
    Friend WithEvents txtTotalMonthlyTDS As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalEC As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalSc As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalTDS As System.Windows.Forms.TextBox
    Friend WithEvents btnTDSAdjustmentCancel As System.Windows.Forms.Button
    Friend WithEvents btnTDSAdjustmentOK As System.Windows.Forms.Button
    Friend WithEvents sprTDSAdjustment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTDSAdjustment_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkTDSContainingEC As System.Windows.Forms.CheckBox
End Class
