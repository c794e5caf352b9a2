Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.KeyboardLayout
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Partial Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    Friend WithEvents sprEmployeeTDSSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEmployeeTDSSheet_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblEmployeeName As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkTDSContainingEC As System.Windows.Forms.CheckBox
    Friend WithEvents OpenIncomeTaxCalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkBifurcateTDS As System.Windows.Forms.CheckBox
End Class
