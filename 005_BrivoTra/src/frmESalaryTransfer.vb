' Declares the controls of a Windows form with several FarPoint Spread grids, format radio
' buttons, an amount box, two combo boxes and a context menu with export and print items, plus two
' private fields. Dispose releases the designer's component container before the base form cleans
' up its own resources.
Imports System
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmESalaryTransfer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, not finalization, so managed
        ' components are released just then; components stays Nothing when the form has no
        ' container-owned components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always frees its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any handler with a Handles clause attach to these controls.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprEtransferFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEtransferFile_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents sprFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprFile_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sprFile2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprFile2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents optFormat1 As System.Windows.Forms.RadioButton
    Friend WithEvents optFormat2 As System.Windows.Forms.RadioButton
    Friend WithEvents optFormat3 As System.Windows.Forms.RadioButton
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents sprFile3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprFile3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cboOperator As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents sprSaraswatBank As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSaraswatBank_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cboBankList1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' These short type names resolve through the Imports of System.Windows.Forms and
    ''' FarPoint.Win.Spread.
    ''' </summary>
    Friend WithEvents optFormat4 As RadioButton
    Friend WithEvents sprFile4 As FpSpread
    Friend WithEvents sprFile4_Sheet1 As SheetView

    ''' <summary>
    ''' Dim at class level makes this Private per instance; it is Nothing until assigned.
    ''' </summary>
    Dim strBranchPrefix As String
    ''' <summary>
    ''' Starts as False until assigned.
    ''' </summary>
    Dim blnIncludeHeaderAndTotalRow As Boolean

End Class
