Partial Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents EmployeeManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportMasterDataFromExcelSheetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServerSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MailSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SQLServerUserManagementToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MISReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TDSReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MasterDataTemplatesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblLoginTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lnl1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lnl2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Separator As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrganisation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrganisationDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrganisationMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrganisationSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalaryStructToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PTRegDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TDSAuthorityDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDeductee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeducteeDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TurnOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
End Class
