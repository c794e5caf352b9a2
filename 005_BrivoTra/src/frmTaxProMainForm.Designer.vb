Partial Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Public Sub New()

        m_ChildFormNumber = 0

        ' This call is required by the MDI child form designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TPEMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuPayroll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAttendance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSalaryTDS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefineTDSDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployersRegistrationFormToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallanToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyChallanToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNo12AToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNo5ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNo10ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNo3AToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNo6AToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNo10CToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNo19ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfessionalTaxReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttendanceCodesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttendanceManagerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailyAttendanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RequestApprovalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeaveManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttendanceRegisterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportAttendanceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefineTDSDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LetterFormatsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
