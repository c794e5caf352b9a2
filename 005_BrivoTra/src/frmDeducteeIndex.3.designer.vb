Partial Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtDeducteePIN As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddupdateDeductee As System.Windows.Forms.Button
    Friend WithEvents cmdCancelDeductee As System.Windows.Forms.Button
    Friend WithEvents lblDedGroup As System.Windows.Forms.Label
    Friend WithEvents txtDeducteeAddr4 As System.Windows.Forms.TextBox
    Friend WithEvents lblDedAddr2 As System.Windows.Forms.Label
    Friend WithEvents lblDedAddr3 As System.Windows.Forms.Label
    Friend WithEvents lblDedAddr4 As System.Windows.Forms.Label
    Friend WithEvents cboDeducteeState As System.Windows.Forms.ComboBox
    Friend WithEvents LblContactPerson As System.Windows.Forms.Label
    Friend WithEvents txtContactPerson As System.Windows.Forms.TextBox
    Friend WithEvents sprDeducteeTDSDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprDeducteeTDSDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPurchaserTransactionDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprPurchaserTransactionDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents cboDeducteeSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDeducteeGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cboDeducteeStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboDeducteeWard As System.Windows.Forms.ComboBox
    Friend WithEvents grpDeducteeInfo As System.Windows.Forms.GroupBox
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents cboDeducteeResidentialStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdAddnew As System.Windows.Forms.Button
    Friend WithEvents timBlinkAddUpdateButton As System.Windows.Forms.Timer
    Friend WithEvents lnlPrintTable As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mnuAssesseeList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuMarkForSMS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSendSMSToSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSendSMStoAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSendSMSToMarked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picDeductee As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblEmployeeHeading As System.Windows.Forms.Label
    Friend WithEvents picEmployeeCount As System.Windows.Forms.PictureBox
    Friend WithEvents lblEmployeeCount As System.Windows.Forms.Label
    Friend WithEvents mnuUpdateNameFromPAN As System.Windows.Forms.ToolStripMenuItem
End Class
