Partial Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EmployeeReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BranchWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignationWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassLevelWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CityWiseToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StateWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QualificationWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WithTheirCurrentPayScaleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrganisationWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StaffPositionWithTotalPayToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StaffPositionLevelClassWithTotalPayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BranchTransferReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentTransferReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignationTransferReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassLevelTransferReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JoinedLeftDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeesJoinedFromOtherEmployerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeesJoinedBetweenThePeriodToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeesLeftBetweenThePeriodToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFESICReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeePFReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeESICReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ESICSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyPFPTDeductionDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFBalanceReportOfAnEmployeeToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeaveDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeWiseLeaveSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyLeaveReportForAllEmployeeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearlyLeaveSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalaryIncrementDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
