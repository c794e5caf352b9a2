' Partial Windows Forms class that releases its designer component container on disposal and
' declares the form's controls: two spreadsheet grids, date masks, combo boxes, buttons, a save
' dialog and a context menu. It also holds form-level state shared across its methods: month
' bounds, a week count, a load flag, a message flag and a data set with its adapter. Disposal runs
' through the base Form after the container is released.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports FarPoint.Win.Spread.CellType
Imports TaxPro
Imports System.ComponentModel
Imports System.IO.StringWriter
Imports FarPoint.Win.Spread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPFeReturn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call; during finalization
        ' disposing is False, and the check also covers a form whose designer never created the
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called on every path so the base Form always releases its window handle and child
        ' controls, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, handlers bound with Handles clauses follow whatever
    ''' object is assigned to each field.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sprPFOpeningBalance As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPF_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents blbHeading As System.Windows.Forms.Label
    Friend WithEvents mskDateTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents mskDateFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents sprPF As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnFillfrmSalary As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnPrepareFile As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cntmenustrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpNote As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnklblNotes As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboRegionOffice As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label

    Dim strMonthStart As String
    Dim strMonthEnd As String
    Dim strWeekStartFrom As String
    Dim MonthStartStatuas As Integer
    Dim intNoOfWeeks As Integer
    Dim strPFApplicableAllowance As String
    Dim blnFormLoad As Boolean

    Dim MsgStatus As Boolean

#Region "Page Load"

    ''' <summary>
    ''' Kept at form level so the adapter, and the data set it fills, persist between method calls
    ''' rather than ending with one procedure.
    ''' </summary>
    Private dsDedPFDet As DataSet
    Private daDedPFDet As SqlDataAdapter

    Dim strFYear As String
    Dim strSTMonth As String

#End Region

End Class
