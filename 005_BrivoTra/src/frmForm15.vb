' Declares the controls and cleanup for frmForm15, a designer-generated partial Windows Forms
' class. It holds establishment name, address and code text boxes; year, month, state, region
' office and challan combo boxes; a branch checked list; and a FarPoint Spread grid with its sheet
' and a right-click menu. Buttons cover save, preview, print, delete, new, fill from master and
' file creation. Dispose releases the designer's component container before the base form releases
' its own window and child controls.
Imports BrivoTra.clsFormFunctions
Imports TaxPro_PASForms
Imports TeamNet.Data.FileExport
Imports TaxProUpdate
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports RestSharp


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm15
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's handle and controls are still released.
        Try
            ' disposing is False on the finalizer path, where managed objects must not be touched.
            ' components stays Nothing until it is assigned, hence the null check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of the class bind to these controls' events with a Handles
    ''' clause. Friend exposes them to other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGroupCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCodeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEstablishmentAddr As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sprEmpInfo As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' Rows, columns and cell types of the grid are reached through this sheet view, not through
    ''' the FpSpread control itself.
    ''' </summary>
    Friend WithEvents sprEmpInfo_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents mskVerificationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtMonth As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboAY As System.Windows.Forms.ComboBox
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cnxtSpread As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtEstablishmentAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEstablishmentAdrr3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBranchList As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chklstBranchList As System.Windows.Forms.CheckedListBox
    Friend WithEvents butFillFromMaster As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboRegionOffice As System.Windows.Forms.ComboBox
    Friend WithEvents btnCreateFile As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cboChallanList1 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Private to frmForm15 and False until some member sets it.
    ''' </summary>
    Private blnNewForm As Boolean
    ''' <summary>
    ''' Nothing until assigned, so any reader must allow for a missing value.
    ''' </summary>
    Private strFYY As String
End Class
