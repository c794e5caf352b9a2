Partial Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HolidayControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShiftControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShiftRotattionCOntrolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChallanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan281ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan282ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CertificatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents MenuHR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeCodeGenerationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuModules As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualAttendanceEntryFormToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MAHARASHTRAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KARNATAKAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtendDemoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportLicenseFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayslipSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdditionInFamilyMembers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdvanceOfPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsicDeclaration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuESICFamilyDeclaration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnnualFactoryInformation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuESICEmployeeRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReturnOfDeclaration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReturnOfContributions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBonusForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMonthlyPaymentDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWeeklyPaymentDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLeaveEncashment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetThemeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeewiseLeaveStructureToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuBonusSheet As ToolStripMenuItem
    Friend WithEvents EmployeesFullFinalSettlementStatementsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExploreApplicationFolderToolStripMenuItem As ToolStripMenuItem
End Class
