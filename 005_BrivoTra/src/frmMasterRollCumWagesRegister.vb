' Declares the designer-maintained half of a Windows Forms form: its controls, its form-level
' state fields and the cleanup of its component container. The controls include masked date boxes,
' filter combo boxes, FarPoint Spread grids, check boxes, buttons, a context menu and a print
' dialog and document. Every control is a WithEvents field, so handlers declared with Handles
' clauses attach automatically when a control is assigned. Disposal first releases the components
' container and then defers to the base form.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.ControlChars
Imports FarPoint.Win.Spread
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports FarPoint.Win
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMasterRollCumWagesRegister
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A disposing value of True means the call came from Dispose rather than the finalizer, so
        ' only then is it valid to touch other managed objects. Components stays Nothing when
        ' nothing was ever added to the container, and this check keeps that case from throwing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether disposing is True or False, so the form's own window
        ' resources are released on either path.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents gives code elsewhere in the assembly access to each control and lets
    ''' Handles clauses bind to its events; reassigning a field moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskDateTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents mskDateFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents cboWorkingAT As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Both sprPFAttendRegister and sprMasterCumWagReg are FpSpread grids; note which field a
    ''' change targets, since the names differ from the sheet field declared between them.
    ''' </summary>
    Friend WithEvents sprPFAttendRegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMasterCumWagReg_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sprMasterCumWagReg As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkSalarySheet As System.Windows.Forms.CheckBox
    Friend WithEvents chkAttendSheet As System.Windows.Forms.CheckBox
    Friend WithEvents fpSalarySheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpSalarySheet_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' PrintDialog1 and PrintDocument1 are declared separately, so any link between the two must be
    ''' set up when they are initialized.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintFitToPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSaveSetting As System.Windows.Forms.Button
    Friend WithEvents sprColumnList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprColumnList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents HideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnhideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreDefaultSettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshF5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Variable Declaration"
    ''' <summary>
    ''' Dim at class level makes these fields Private. Strings start as Nothing, Integers as 0 and
    ''' Booleans as False until code assigns them.
    ''' </summary>
    Dim strFY As String
    Dim strMonthStart As String
    Dim strMonthEnd As String
    Dim strWeekStartFrom As String
    Dim MonthStartStatuas As Integer
    Dim intNoOfWeeks As Integer
    Dim blnFormLoad As Boolean
    Dim strOrgName As String
    Dim strAddr1 As String
    Dim strAddr2 As String
    Dim strAddr3 As String
    Dim strAddr4 As String
    Dim blnCheckSavedData As Boolean
    Dim blnReportStructureChange As Boolean
    Dim SheetName As String
    Dim intcol As Integer
    Dim introw As Integer

#End Region

End Class
