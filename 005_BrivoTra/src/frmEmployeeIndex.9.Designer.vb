Partial Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents mskShiftDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents lblRotationPattern As System.Windows.Forms.Label
    Friend WithEvents cboEmpState As System.Windows.Forms.ComboBox
    Friend WithEvents cboEmployementType As System.Windows.Forms.ComboBox
    Friend WithEvents txtEmployeeId As System.Windows.Forms.TextBox
    Friend WithEvents lblempID As System.Windows.Forms.Label
    Friend WithEvents lblEmpGroup As System.Windows.Forms.Label
    Friend WithEvents txtEmpPAN As System.Windows.Forms.TextBox
    Friend WithEvents lblEPAN As System.Windows.Forms.Label
    Friend WithEvents cboEmpGroup As System.Windows.Forms.ComboBox
    Friend WithEvents chkShiftApplicable As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancel1 As System.Windows.Forms.Button
    Friend WithEvents cmdAddUpdateEmployee1 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents sprYearlyPaymentSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprYearlyPaymentSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnEmployeeOtherInformation As System.Windows.Forms.Button
    Friend WithEvents btnOvertimeDetails As System.Windows.Forms.Button
    Friend WithEvents btnEmployeeBankDetails As System.Windows.Forms.Button
    Friend WithEvents btnEmployeeAdvanceDetails As System.Windows.Forms.Button
    Friend WithEvents btnEmployeeLICDetails As System.Windows.Forms.Button
    Friend WithEvents btnEmployeeLoanDetails As System.Windows.Forms.Button
    Friend WithEvents btnEmployeeESICDetails As System.Windows.Forms.Button
    Friend WithEvents btnEmployeePFDetails As System.Windows.Forms.Button
    Friend WithEvents cboAssignWorkStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboUpdateEmployee1 As System.Windows.Forms.Button
    Friend WithEvents cmdAddEmployee1 As System.Windows.Forms.Button
    Friend WithEvents grpEmpResidentialAddr As GroupBox
    Friend WithEvents cboEmpResState As ComboBox
    Friend WithEvents btnCopyAddrs As Button
    Friend WithEvents txtEmpResPin As TextBox
    Friend WithEvents txtEmpResDistrict As TextBox
    Friend WithEvents txtEmpresCity As TextBox
    Friend WithEvents txtEmpresAddr4 As TextBox
End Class
