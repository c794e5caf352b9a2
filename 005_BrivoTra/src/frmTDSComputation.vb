' Declares a Windows Forms form's controls and class-level state, and overrides Dispose to release
' the designer's component container before the base form. The controls include three FarPoint
' spreads, each paired with a sheet view, plus filter combo boxes, buttons and a context menu. The
' fields below the controls are shared by every part of this partial class and start at their type
' defaults until assigned.
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports TaxPro.classTaxProDB
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components stays Nothing when no designer component needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call releases the window handle and child controls, so it must run on
            ' every path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and Friend
    ''' exposes them across the assembly.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTDSCaption As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveTDSDetails As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpTDSDetails As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each FpSpread is paired with its SheetView field, which holds the rows and columns the
    ''' spread displays.
    ''' </summary>
    Friend WithEvents sprTDSBifurcations As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTDSBifurcations_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnHideTDS As System.Windows.Forms.Button
    ''' <summary>
    ''' This menu holds the delete, print and add row items declared in the fields after it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TDSComputationToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents pnlMiddlepanel As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mnuAddRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblReadOnly As System.Windows.Forms.Label
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboWorkingAT As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents sprTaxRate As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTaxRate_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblTDSCOmputationMonth As System.Windows.Forms.Label
    Friend WithEvents grpTDSAdjustment As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalMonthlyTDS As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalEC As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalSc As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalTDS As System.Windows.Forms.TextBox
    Friend WithEvents btnTDSAdjustmentCancel As System.Windows.Forms.Button
    Friend WithEvents btnTDSAdjustmentOK As System.Windows.Forms.Button
    Friend WithEvents sprTDSAdjustment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTDSAdjustment_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnAutocalculateTDSForAllEmployees As System.Windows.Forms.Button
    Friend WithEvents lblTDS As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private, and the integers start at zero.
    ''' </summary>
    Dim intRow, intCol, intRowToLoad As Integer
    Dim strName As String
    Dim lnAssesseeNo As Long
    Dim intLastMonth As Integer
    Dim blnTDSAdjustmentChanged As Boolean
    ''' <summary>
    ''' All three flags start False until code sets them.
    ''' </summary>
    Dim blnFormLoadinProgress, blnDataLoading, blnSingleEmployeeCalculation As Boolean
    Dim blnSaveTDSFromPayScale As Boolean

    ''' <summary>
    ''' A String field starts as Nothing, not an empty string, until assigned.
    ''' </summary>
    Dim strMonthStart As String
    ''' <summary>
    ''' Unlike the Dim fields, these Public flags can be read and set from outside the form.
    ''' </summary>
    Public blnActualTDSOnGrossSalary As Boolean
    Public blnFBPActivated As Boolean
    ''' <summary>
    ''' An unassigned DateTime holds DateTime.MinValue, so these dates are meaningless until set.
    ''' </summary>
    Dim dtYearEndDate As DateTime
    Dim dtYearStartDate As DateTime

End Class
