' Declares the controls of a Windows Forms window for ESIC employer registration: FarPoint spreads
' for proprietor, office, employee-count and wages grids, text and masked boxes for EPF and
' verification details, save, preview, print and close buttons, and a row-editing context menu.
' Because the class is Partial, these WithEvents fields, the Dispose override and the private flag
' merge with the form's other partial declarations into one class. Dispose frees the designer's
' component container first, then hands off to the base Form.
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmESICEmployerRegistration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call and only if one was created;
        ' finalizer-time calls skip it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the Form still releases its window and child
        ' controls even when no container exists.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sprNoofEmployees_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtEPFissuingAuthority As System.Windows.Forms.TextBox
    Friend WithEvents txtEPFCodeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents FpSpread3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprwages_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents mskFirstDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtVerificationName As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtVerificationDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtEmployerCode As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents sprPropriterDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprOfficeDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprNoofEmployees As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprwages As FarPoint.Win.Spread.FpSpread
    Friend WithEvents txtVerificationPlace As System.Windows.Forms.TextBox
    Friend WithEvents mskVerificationDate As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' WithEvents lets Handles clauses bind these menu items' Click events for adding or deleting
    ''' rows and for previewing or exporting a sheet.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Form Specific Variables & Events"
    ''' <summary>
    ''' A Boolean field starts as False until the form assigns it.
    ''' </summary>
    Private blnDataChanged As Boolean
#End Region
End Class
