Partial Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents sprFixedWeeklyOff_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkUseFlexibleWeeklyOff As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseFixedWeeklyOff As System.Windows.Forms.CheckBox
    Friend WithEvents sprWeeklyOffDates As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprWeeklyOffDates_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnWeeklyOffClose As System.Windows.Forms.Button
    Friend WithEvents btnSaveWeeklyOff As System.Windows.Forms.Button
    Friend WithEvents btnCopyWeeklyOff As System.Windows.Forms.Button
    Friend WithEvents txtMonthlyNote As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboWeeklyOffDate As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents grpCopyCriteria As System.Windows.Forms.GroupBox
    Friend WithEvents sprCopyCriteria As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCopyCriteria_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprCopyEmpList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCopyEmpList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnExitCopyWeeklyOff As System.Windows.Forms.Button
    Friend WithEvents btnSaveCopyLeave As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboMaritalStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblMaerialSupplied As System.Windows.Forms.Label
    Friend WithEvents grpMaerialSupplied As System.Windows.Forms.GroupBox
    Friend WithEvents sprMaterialSuppli As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMaterialSuppli_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtEmailMonths As System.Windows.Forms.TextBox
    Friend WithEvents chkDoNotEmailPayslip As System.Windows.Forms.CheckBox
    Friend WithEvents mnuUpdateNameAsperPAN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblReadOnly As System.Windows.Forms.Label
    Friend WithEvents DeleteAllEmployeesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlDocumentAttatched As System.Windows.Forms.Panel
    Friend WithEvents btnDeleteDocument As System.Windows.Forms.Button
    Friend WithEvents btnOpenDocument As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label

End Class
