' Holds the Windows Forms declarations for an attendance register form: a FarPoint Spread grid
' with its sheet, masked date boxes, combo boxes for branch, department, class, month, financial
' year and working location, action buttons, a status label and a context menu. Dispose releases
' the designer component container before the base form. The private fields at the end are
' form-level state, so every member of the class reads and writes the same values.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPFAttendRegister
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call, not during finalization, and
        ' a container that was never created is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose runs in both cases, so the window handle and the child controls
        ' are released after the component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, handlers that use Handles clauses stay
    ''' attached when a control is assigned to the field.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Two separate FpSpread fields are declared, so code must use the right one when reading or
    ''' filling the grid.
    ''' </summary>
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPFAttendRegister_Sheet1 As FarPoint.Win.Spread.SheetView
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
    Friend WithEvents sprPFAttendRegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    ''' <summary>
    ''' This context menu offers printing, export to Excel, and hiding rows or columns.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExptoExlStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideRowStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HidecolumnStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFillFromComputaion As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button

    ''' <summary>
    ''' These private fields start with the language defaults: Nothing for the strings, 0 for the
    ''' integers and False for blnFormLoad, until code assigns them.
    ''' </summary>
    Private strFY As String

    Private strMonthStart As String
    Private strMonthEnd As String
    Private strWeekStartFrom As String
    Private MonthStartStatuas As Integer
    Private intNoOfWeeks As Integer
    Private blnFormLoad As Boolean
End Class
