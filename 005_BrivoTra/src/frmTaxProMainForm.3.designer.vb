Partial Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents EmployeeMappingUtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeTargetSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GraphsChartsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBiometricInterface As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendMailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sllblUserName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UserManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TechnicalSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutTaxProEnterPrizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form16AFY1011ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AndhraPradeshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WelfareFundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OvertimeComputationSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFAttendanceRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form16FY1112ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeSalaryVoucherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeewiseAttendanceSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeWiseAttendanceRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalaryControlStatementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MusterRollCumWagesRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaySheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GratuityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormJToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormKToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
