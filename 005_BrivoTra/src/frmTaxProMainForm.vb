' Declares part of a Windows Forms main window: menu items, a background worker and status bar
' labels held as WithEvents fields, plus state fields that default to Nothing, False or zero until
' code assigns them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the partial class attach through Handles clauses, and assigning
    ''' a new item to one of these fields moves those handlers to that item.
    ''' </summary>
    Friend WithEvents FormLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormQToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFEReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuickLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MISReportsNewToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan280ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFKYCDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MAHARASHTRANewReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeWiseLeaveStructureTemplateToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFEReturnNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFBulkFileCreation As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DoWork handlers for this worker run on a thread-pool thread, so they must not touch the
    ''' form's controls directly.
    ''' </summary>
    Friend WithEvents bgUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblLicenseUsedID As System.Windows.Forms.ToolStripStatusLabel

#Region "Fields"

    ''' <summary>
    ''' Shared, so each of these two fields holds one value for the class as a whole, not one per
    ''' form object.
    ''' </summary>
    Private Shared m_FormDefInstance As frmTaxProMainForm
    Private Shared m_InitializingDefInstance As Boolean
    Private FormLoaded As Boolean
    ''' <summary>
    ''' dtInstallationDate and the public String InstallationDate are separate fields, and nothing
    ''' here keeps them in step.
    ''' </summary>
    Private dtCurrentDate As Date
    Private dtInstallationDate As Date
    Public InstallationDate As String
    Public TrailVersionDays As Integer
    Private blnDisplayMassage As Boolean
    Private strMassageToDisplay As String
    Private strOnlineVersion As String
    Private strOnlineAlertPage As String

    Private m_ChildFormNumber As Integer
#End Region

End Class
