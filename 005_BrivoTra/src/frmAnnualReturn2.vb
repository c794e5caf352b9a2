' Windows Forms designer half of a form class, holding its controls, its disposal logic and a few
' private state fields. Dispose releases the designer's component container before handing off to
' the base Form. The declared controls and fields start empty and take values only when other code
' assigns them.
Imports BrivoTra.TaxPro_Reports
Imports TeamNet.Data.FileExport
Imports FarPoint.Excel
Imports FarPoint.CalcEngine
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form still disposes even if releasing the component
        ' container throws.
        Try
            ' Managed components are released only when disposing is True, and the Nothing check
            ' skips this when the container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs last, so the form's own handle and child controls are released
            ' after the container.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and Friend
    ''' makes the controls reachable from the rest of the assembly.
    ''' </summary>
    Friend WithEvents cmdBulkPrint As System.Windows.Forms.Button
    Friend WithEvents Form3ATollTip As System.Windows.Forms.ToolTip
    Friend WithEvents txtEsttAddr3 As System.Windows.Forms.TextBox
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboEmployeeList As System.Windows.Forms.ComboBox
    Friend WithEvents ExportSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBulkMonPayDet As System.Windows.Forms.Button
    Friend WithEvents cboStartMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboEndMonth As System.Windows.Forms.ComboBox
    Friend WithEvents NumLeftMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents NumTopMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnCreatedbf As System.Windows.Forms.Button
    Friend WithEvents btnCreateReturnFile As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cboRegionOffice As System.Windows.Forms.ComboBox
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtCodeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtGroupCode As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblOfficeCode As System.Windows.Forms.Label
    Friend WithEvents lblRegionCode As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtAcNoPrefix As System.Windows.Forms.TextBox

#Region "Declarations"
    ''' <summary>
    ''' A class-level Dim is Private, and each of these flags starts as False until code sets it.
    ''' </summary>
    Dim blnFOrmLoadInprogress As Boolean
    Dim blnFormChanged As Boolean
    Dim BlnContributionChanged As Boolean

    ''' <summary>
    ''' rdbf starts as Nothing, so it must be assigned before any of its columns are read.
    ''' </summary>
    Private rdbf As DataRow

#End Region

End Class
