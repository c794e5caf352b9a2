' Declares a Windows Forms report window as a designer-generated partial class: its toolstrip menu
' items, FarPoint Spread grids, panels, buttons, combo boxes, a check box and a tooltip, followed
' by private form-level state for dates, row filters, grouping, ordering, formatting flags and
' selections. Every control field is declared WithEvents, so any handler with a Handles clause
' naming one of them follows whichever object is currently assigned to that field. The Imports
' make SqlClient, Spread cell types, Office interop and printing types available by short name
' throughout the class.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one detaches Handles-bound
    ''' handlers from the old object and attaches them to the new one; setting one to Nothing leaves
    ''' its handlers unbound.
    ''' </summary>
    Friend WithEvents CityWiseToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkStatusWiseToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionDetailsToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FYWiseToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaserWiseForAnyPeriodToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallanReportToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallanSummaryReportToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton4 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ClientReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupWiseToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WardWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReturnFiledToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReturnNotFiledToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblEmployee_Deductee As System.Windows.Forms.Label
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents butPrintSetting As System.Windows.Forms.Button
    Friend WithEvents btnCustomize As System.Windows.Forms.Button
    Friend WithEvents btnFormat As System.Windows.Forms.Button
    Friend WithEvents btnExport1 As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkIncludeLeftEmployee As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' sprReport_Sheet1 is typed as a separate SheetView field, so code can reach that sheet's rows
    ''' and columns directly without indexing into the grid's sheet collection.
    ''' </summary>
    Friend WithEvents sprReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprReport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHiddenColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeReportStructureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EMailEalryLateReportToAllEmployeesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatCellsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowAmountWithoutDecimalDigitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlCustomize As System.Windows.Forms.Panel
    ''' <summary>
    ''' sprColumnList is a second Spread grid, declared with its own SheetView field in the same way
    ''' as sprReport.
    ''' </summary>
    Friend WithEvents sprColumnList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprColumnList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblCustomizeReportText As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlLeftJoin As System.Windows.Forms.Panel
    Friend WithEvents cboOrganizationName As System.Windows.Forms.ComboBox
    Friend WithEvents BonusPaymentSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboPaperSize1 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Class-level Dim fields are Private and start at their type defaults: Nothing for Image,
    ''' String and arrays, False for Boolean and 0 for Integer, until some code assigns them.
    ''' </summary>
    Dim BackImage As Image
    Dim blnExcludeFraction As Boolean
    Dim strMonthStart As String
    Dim strMonthEnd As String
    Dim strFYStartMonth As String
    Dim MonthStartStatus As Integer
    Dim strFromDate As String
    Dim strToDate As String
    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing until a ReDim or assignment
    ''' sizes it; calling UBound or indexing before then throws, so readers must check for Nothing
    ''' first.
    ''' </summary>
    Dim intRowFilterDeductee() As Integer
    Dim intRowFilterResult() As Integer
    Dim intRowFilterOtherClient() As Integer
    Dim intRowFilterSalaryIncrement() As Integer
    Dim intRowFilterTransaction() As Integer
    ''' <summary>
    ''' intGroupingOrder starts at 0 and ParentTag, ChildTag, StringToCheck and strOrderBy start as
    ''' Nothing, so string code that reads them before assignment must allow for Nothing.
    ''' </summary>
    Dim intGroupingOrder As Integer
    Dim ParentTag As String
    Dim ChildTag As String
    Dim StringToCheck As String
    Dim strOrderBy As String
    ''' <summary>
    ''' Each of these change flags starts False when the form is created and stays so until code
    ''' sets it.
    ''' </summary>
    Dim blnReportStructureChange As Boolean
    Dim blnFillColorChangeD As Boolean
    Dim blnFontChanged As Boolean
    Dim blnAlignmentChanged As Boolean
    Dim blnBorderChanged As Boolean
    ''' <summary>
    ''' Both arrays stay Nothing until sized, and SelectedDeductorID and SelectedDeductorAssesseeNo
    ''' start at 0 until code assigns them.
    ''' </summary>
    Dim DeductorId() As Integer
    Dim DeductorAssesseeNo() As Integer
    Dim SelectedDeductorID As Integer
    Dim SelectedDeductorAssesseeNo As Integer
End Class
