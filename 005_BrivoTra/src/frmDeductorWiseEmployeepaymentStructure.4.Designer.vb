Partial Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    Friend WithEvents ProgressBarl As System.Windows.Forms.ProgressBar
    Friend WithEvents ESICTemplateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblstmsg As System.Windows.Forms.Label
    Friend WithEvents chkApplyPTChange As System.Windows.Forms.CheckBox
    Friend WithEvents lnkPTChange As System.Windows.Forms.LinkLabel
    Friend WithEvents txtEmpCode As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpCode As System.Windows.Forms.Label
    Friend WithEvents DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImportAllowanceAndDeductionTemplate As System.Windows.Forms.Button
    Friend WithEvents grpPayslipMargin As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ResetMailStatusForSelectedEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetMailStatusForAllEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents btnViewAllABRYEmployee As System.Windows.Forms.Button
    Friend WithEvents chkApplyPTChange2023 As System.Windows.Forms.CheckBox
    Friend WithEvents lnkPTChange2023 As System.Windows.Forms.LinkLabel
End Class
