' Declares the designer half of a Windows Forms employee-update form: the PF/VPF and ESIC panel
' controls, a filter combo box, a tooltip and a context menu, plus form-level SQL adapters and
' datasets for payroll tables. The constructor builds the controls and Dispose releases the
' designer's component container. Option Strict Off permits late binding and implicit narrowing
' conversions throughout the class.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEmployeeInfoUpdate
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnSavePFVPFDet As System.Windows.Forms.Button
    Friend WithEvents pnlESIC As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkESICApplicable As System.Windows.Forms.CheckBox
    Friend WithEvents mskESICDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents txtESICRegNo As System.Windows.Forms.TextBox
    Friend WithEvents lblEsic As System.Windows.Forms.Label
    Friend WithEvents btnSaveESIC As System.Windows.Forms.Button
    Friend WithEvents btnCloseESIC As System.Windows.Forms.Button
    Friend WithEvents btnClosee As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboFilterby As System.Windows.Forms.ComboBox
    Friend WithEvents chkFixPFTo15000 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlwaysClaculatePFOnBasicOnly As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim fields are private to this class and start as False, zero or Nothing until assigned.
    ''' </summary>
    Dim blnFormLoad As Boolean
    ''' <summary>
    ''' Each adapter and dataset is created with New as the form is constructed, so none is Nothing
    ''' before use; dsLeavesOpeningBalance and dsMonthlyTarget have no matching adapter declared
    ''' here.
    ''' </summary>
    Dim adBranchList As New SqlDataAdapter
    Dim adAllowanceSlab As New SqlDataAdapter
    Dim adAllowanceFormulae As New SqlDataAdapter
    Dim adTDSToDeduct As New SqlDataAdapter
    Dim adPTSlab As New SqlDataAdapter
    Dim adOvertimeRate As New SqlDataAdapter
    Dim adPayScale As New SqlDataAdapter
    Dim adAdvance As New SqlDataAdapter
    Dim adLoadInstallMent As New SqlDataAdapter
    Dim adArrears As New SqlDataAdapter
    Dim BranchList As New DataSet
    Dim dsAllowanceSlab As New DataSet
    Dim dsAllowanceFormulae As New DataSet
    Dim dsTDSToDeduct As New DataSet
    Dim dsPTSLab As New DataSet
    Dim dsOvertimeRate As New DataSet
    Dim dsPayScale As New DataSet
    Dim dsAdvance As New DataSet
    Dim dsLoanInstallment As New DataSet
    Dim dsArrears As New DataSet
    Dim dsLeavesOpeningBalance As New DataSet
    Dim dsMonthlyTarget As New DataSet
    Dim strFY As String
    Dim strMonthStart As String
    Dim strMonthEnd As String
    Dim strWeekStartFrom As String
    Dim MonthStartStatuas As Integer
    Dim intNoOfWeeks As Integer
    Dim daEmployeeDet As New SqlDataAdapter
    Dim dtEmployeeDet As New DataTable
    Dim dtEmployeeDett As New DataTable
    Dim dsEmployeeDet As New DataSet
    ''' <summary>
    ''' Declared without New, so this row stays Nothing until a row is assigned.
    ''' </summary>
    Dim rEmployeeDet As DataRow

    ''' <summary>
    ''' Shared, so a single value is common to every instance of this form and is reachable from
    ''' other classes without an instance; it starts at zero.
    ''' </summary>
    Public Shared intPFApplicable As Integer
    Public Shared intVPFApplicable As Integer
    Dim blnPFApplicableDateChanged As Boolean

    ''' <summary>
    ''' The WithEvents controls stay Nothing until InitializeComponent runs, so it must come before
    ''' any code that touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is only disposed on an explicit Dispose call (disposing True), never
        ' during finalization, and MyBase.Dispose still runs in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
