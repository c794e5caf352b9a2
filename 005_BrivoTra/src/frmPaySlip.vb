' Declares the fields and the Dispose override for the designer-generated part of a Windows Forms
' form. The form holds three spread grids and the text boxes, check boxes, combo box, picture
' boxes and two context menus around them. Dispose first releases the components container when
' managed cleanup is requested, then always hands off to the base form. The one field here that is
' not a control, blnCopy, is a private flag shared with the form's other partial code.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPaySlip
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing when the form has no container-owned components, and disposing
        ' is False on the finalizer path, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both paths, so the form's own handle and child controls are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the other partial part bind to these controls, and Friend
    ''' makes them reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents sprResult As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPayslip_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' These settings are TextBox controls, so their values are strings and must be parsed before
    ''' any numeric use.
    ''' </summary>
    Friend WithEvents txtRowHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFontSize As System.Windows.Forms.TextBox
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents butPrintPayslip As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPageBreak As System.Windows.Forms.TextBox
    Friend WithEvents sprPayslip As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuHideRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowHiddenRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBrowseLogo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTopMargin As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPaperSize As System.Windows.Forms.ComboBox
    Friend WithEvents txtLeftMargin As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mnuLoadDefaultPayslip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkShowPaidLeaveDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowSignature As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents lnkCopyData As LinkLabel
    Friend WithEvents Label16 As Label
    Friend WithEvents picPhotoPath As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents picSignature As PictureBox
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents txtPaidLeavesHeading As TextBox
    Friend WithEvents txtPaidLeavesLabel1 As TextBox
    Friend WithEvents txtPaidLeavesLabel2 As TextBox
    Friend WithEvents txtPaidLeavesLabel3 As TextBox
    Friend WithEvents chkShowLoanDetails As CheckBox
    Friend WithEvents txtLoanPaid As TextBox
    Friend WithEvents txtLoanAmt As TextBox
    Friend WithEvents txtLoanDate As TextBox
    Friend WithEvents txtLoanHead As TextBox
    Friend WithEvents txtLoanBal As TextBox
    Friend WithEvents txtLoanDescrp As TextBox
    Friend WithEvents txtLoanAcctNo As TextBox
    Friend WithEvents sprPayslipOther As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPayslipOther_Sheet1 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' A Boolean field starts as False until code in a partial part of this class sets it.
    ''' </summary>
    Private blnCopy As Boolean

End Class
