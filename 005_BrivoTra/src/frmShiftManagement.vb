' Declares the controls and private state of a Windows Forms window for shift management, and
' disposes its component container when the form is closed. The controls include a branch
' selector, department and holiday-pattern combo boxes, and an hourly-basis checkbox. There are
' also three FarPoint spreadsheets, each paired with its sheet view, two context menus, and save
' and copy buttons. Private flags, a row index and SQL-style strings hold the form's editing
' state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmShiftManagement
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True); a
        ' finalizer call leaves them alone. The null check covers a form whose container was never
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base form still frees its window handle and other base
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to each control's events, and Friend makes
    ''' the controls reachable anywhere in the assembly.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModifySHiftDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteShift As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewShiftDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' The FpSpread control and its SheetView are held separately, so sheet-level code can use the
    ''' view field directly.
    ''' </summary>
    Friend WithEvents sprShiftRules As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprShiftRules_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents snxtShiftRule As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddShiftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteShiftRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintShiftRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sprShiftDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprShiftDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnSaveRule As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblShiftStatus As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents chkHourlyBasisCalculation As System.Windows.Forms.CheckBox
    Friend WithEvents sprHrBIfurcation As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprHrBIfurcation_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDepartmentLevel1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboHoliDayPattern1 As System.Windows.Forms.ComboBox

#Region "VariableDeclarations"

    ''' <summary>
    ''' These flags start False and RuleRow starts at 0 until code assigns them.
    ''' </summary>
    Private blnModifyShift As Boolean
    Private blnRuleChanged As Boolean
    Private RuleRow As Integer
    ''' <summary>
    ''' All four strings are declared in one statement and start as Nothing, not as empty strings.
    ''' </summary>
    Private UpdateString, UpdateShift, InsertString, InsertShift As String

    Private blnCopyFromPreviousBranch As Boolean
    Private blnShowNext As Boolean
    Private blnFormLoadInProgress As Boolean
    Private blnHourDayBifurcationChanged As Boolean

#End Region

End Class
