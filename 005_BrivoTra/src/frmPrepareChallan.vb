' Holds the designer-managed half of the challan preparation form. It has a Dispose override that
' releases the component container before the base form cleans up. It declares the Friend
' WithEvents controls: buttons, combo boxes, text boxes, labels, context menus and two FarPoint
' spreads, each paired with its sheet view. A Declarations region adds private form-level fields
' that every method of one form instance shares, each starting at its type default (Nothing, 0 or
' False) until assigned.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.CellType
Imports TaxProCommon
Imports Microsoft.Office.Interop.Excel
Imports CrystalDecisions.Shared
Imports AxSendSMS
Imports System.Security.Cryptography
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws,
        ' so the form's own resources are still released.
        Try
            ' When disposing is False the call comes from finalization, and managed components
            ' must not be touched. The Nothing check covers a form whose designer created no
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and the controls in the Controls
            ' collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and Friend exposes them to
    ''' other code in the same assembly.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cnxtMnuChallan As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPrepareChallan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenCalculator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGenerate24Q As System.Windows.Forms.Button
    Friend WithEvents ChallanToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents mnuPrintTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboChallanStaus As System.Windows.Forms.ComboBox
    Friend WithEvents cboQuarter As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The spread control and its sheet view are separate fields, so cell data and formatting are
    ''' reached through the sheet object and not the control itself.
    ''' </summary>
    Friend WithEvents sprChallanDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChallanDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents cnxtChallanMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnusaveChallan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteChalla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreviewChallan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintChallan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtAckNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalTax As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalEC As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalSurcharge As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalTDS As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The second spread follows the same control-plus-sheet pairing as the first.
    ''' </summary>
    Friend WithEvents sprEChallan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprEChallan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotalChallan As System.Windows.Forms.TextBox
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents mnuGenerateFVU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteEmpRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents mnuPrepareChallanForAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdjustChallan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnF6 As System.Windows.Forms.Button
    Friend WithEvents btnF11 As System.Windows.Forms.Button
    Friend WithEvents btnF10 As System.Windows.Forms.Button
    Friend WithEvents btnF9 As System.Windows.Forms.Button
    Friend WithEvents btnChangeQuarter As System.Windows.Forms.Button
    Friend WithEvents btnF2 As System.Windows.Forms.Button
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents lblTANName As System.Windows.Forms.Label

#Region "Declarations"
    ''' <summary>
    ''' An ADO.NET adapter, dataset and table trio. All three are Nothing until assigned, so using
    ''' them earlier raises a NullReferenceException.
    ''' </summary>
    Dim daEmp As SqlDataAdapter
    Dim dsEmp As DataSet
    Dim dtEmp As DataTable
    Dim lnTransactionID As Long
    Dim intFileSqNo As Integer
    ''' <summary>
    ''' In VB.NET a single As clause types every name in the list, so intRow, i and j are all
    ''' Integer. Because they are form-level, loops that use them share one copy per form.
    ''' </summary>
    Dim intRow, i, j As Integer
    Dim strToSalaryPeriod, strQuarterEndedDate, strQuarterStartedDate As String
    Dim strTDSDepositedBybookEntry As String
    Dim strChallanIDCollection As String
    Dim strPRRemark As String
    Dim strPRPAN As String
    Dim strPIN As String
    Dim strEmail As String
    Dim strWriteline As String
    Dim strBranch As String
    Dim strDeductorName As String
    Dim strAssYear As String
    Dim strFromSalaryPeriod As String
    Dim strReasonForNonDeduction As String
    Dim strTelephone As String
    Dim strStd As String
    ''' <summary>
    ''' Every name in this list is a String whose default is Nothing, not an empty string.
    ''' </summary>
    Dim strState, strCity, strAddr4, strADDr3, strAddr2, strAddr1 As String
    Dim strPRDesignation As String
    Dim strPRName As String
    ''' <summary>
    ''' Long is 64-bit, so sums such as 3,000,000,000 stay exact where a 32-bit Integer would
    ''' overflow at 2,147,483,647.
    ''' </summary>
    Dim lnEmpID, lnEmployeeCountForChallan, lnTotSalaryofEmp, lnGrossTotalIncome As Long
    Dim lnEmpSrNo, lnPrevipusEmpSrNo, lnEmployeeSrNo, lnTotalChallanAmount As Long
    Dim lnTaxableAmount As Long
    ''' <summary>
    ''' Both names are DateTime and hold DateTime.MinValue until assigned.
    ''' </summary>
    Dim dtDOB, dtAYBeginDate As DateTime
    Dim lnStandardDeduction, lnShortFall, lnAgrrTDS, lnNetTaxPayable, lnRelief89, lnEC, lnSurcharge As Long
    Dim lnTaxOnTotalIncome, lnTotalTaxableAmount, lnDeductionTotal, lnOtherDeduction, lnInvestmentof80CCE As Long
    Dim lnGroosOfTotalIncome, lnIncomeUnderHeadSalary, lnLoassFromHP, lnTotalDeduction As Long
    ''' <summary>
    ''' Despite the int prefix, both counters are declared Long.
    ''' </summary>
    Dim intChapVIACount, intSec16Count As Long
    Dim lnGrossSalary As Long
    ''' <summary>
    ''' All three names here are Integer, unlike the Long counters above.
    ''' </summary>
    Dim intChapterVIARecordNo, intS16RecNo, intSec16RowNo As Integer
    Dim lnChallanCount As Long
    Dim strEmployeeIDCollection As String
    Dim strEmployeeIDCollectionForSalaryTDS As String
    Dim lnExemptUs10 As Long
    ''' <summary>
    ''' Boolean fields start False, so these flags read as unset until code sets them.
    ''' </summary>
    Dim blnTDSChanged As Boolean
    Dim blnPrepareChallanForAll As Boolean
#End Region
    ''' <summary>
    ''' Declared outside the region but still form-level, these two flags start False like the ones
    ''' above.
    ''' </summary>
    Dim blnFormLoaded, blnBranchLoading As Boolean
End Class
