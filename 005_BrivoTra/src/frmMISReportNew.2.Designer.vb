Partial Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Friend WithEvents EmployeeWiseYToDSalarySummaryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearlySalarySummaryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlySalaryControlStatementToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalaryProjectionReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlexiblePlanDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForSelectedMonthOfFYToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForSelectedEmployeeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaymentDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalaryIncrementDetailsToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeWiseSalaryIncrementDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterOfPaymentOfWagesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNoXToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNoIVToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttendanceRegisterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyReportOfSelectedEmployeeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyReportOfAllEmployeesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EarlyLateCountReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeWiseAdvanceSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeWiseLoanSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeInvestmentDeclarationReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeServiceBookToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShiftDetailsOfEmployeeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DeducteeReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupWiseToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CityWiseToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkStatusWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionDetailsToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FYWiseToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeducteeWiseForAnyPeriodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallanReportToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallanSummaryReportToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaserDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupWiseToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
End Class
