' Declares the controls of a Windows Forms window for weekly payment details: filter combo boxes,
' date labels, a spreadsheet grid, action buttons and a context menu with modify, delete, print
' and export items. It also releases the designer component container on disposal. Class-level
' fields hold date strings, grid column indexes and flags, which every method of this partial
' class shares.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web.Mail
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Color
Imports System.Data
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWeeklyPaymentDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, not during finalization, and
        ' it stays Nothing when the designer added no components, hence the null check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when there is no container, so the form's own resources
        ' are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers, and assigning a new control to one of
    ''' these fields moves its handlers to that control.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblDeductorPayName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboWeek As System.Windows.Forms.ComboBox
    Friend WithEvents cboWorkingAT As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboPFStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The grid control and its sheet view are declared separately, so cells are reached through
    ''' the sheet object.
    ''' </summary>
    Friend WithEvents sprAttaindenceReg As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAttaindenceReg_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblDateTo As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    ''' <summary>
    ''' One context menu carries the modify, delete, print and export items declared below it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModifyPaymentDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeletePaymentDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrint As System.Windows.Forms.Button

    ''--GLOBAL DECLARATION
    Dim strFinancialYear, strAllowances As String

    ''' <summary>
    ''' Date values are kept as strings, and each one is Nothing until it is assigned.
    ''' </summary>
    Dim strWeekStartDate, strWeekEndDate, strYearStart, strMonthStart, strMonthEnd, strColor, strFromDate, strToDate, strWeekStartFrom, strWeekEndAt As String
    ''' <summary>
    ''' Column index fields start at 0 until set, which is the same as the grid's first column.
    ''' </summary>
    Dim intGrossSalaryColumn, intPTColumn, intESICColumn, intPFColumn, intSalaryAfterDeduction As Integer
    Dim intSpecialAllowance, intSpecialDeduction, intAdvanceColumn, intOvertimeColumn As Integer
    Dim intPfRegDateCol, intPfAmountCol, intESICRegDateCol, MonthStartStatus As Integer
    ''' <summary>
    ''' Until assigned, these hold Date's default value, 1 January 0001.
    ''' </summary>
    Dim dtWeekStartDate, dtWeekEndDate As Date
    ''' <summary>
    ''' Every flag starts as False.
    ''' </summary>
    Dim blnFormLoading, blnPerformESICComputation, blnWeeklyPaymentDetailsChanged As Boolean
End Class
