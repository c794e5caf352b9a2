' Declares the Windows Forms designer half of a form that lays out a monthly register, with
' FarPoint Spread grids, month, class and branch pickers, week-off and day-off selectors,
' working-hour text boxes, action buttons and a context menu. The Crystal Reports, SqlClient and
' FarPoint imports bring those namespaces into scope for the class's other partial parts. Dispose
' releases the designer component container before the base form cleans up. The fields at the end
' hold form-level state that every method of the class can read and change.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Data
Imports System.Data.SqlClient
Imports System.DateTime
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmManualAttendanceRegister
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only managed components are released, and only when disposing is True; on the finalizer
        ' path (False) other managed objects must not be touched. The container is Nothing when
        ' the designer created no components that need it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always frees its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events, and assigning a
    ''' new object to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents sprMonthlyRegister As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' The sheet view is the active sheet model of the grid above, so cell-level work on that grid
    ''' goes through this field.
    ''' </summary>
    Friend WithEvents sprMonthlyRegister_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sprCodeSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCodeSheet_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnSaveCodes As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MarkSelectedColumnAsHolidayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkSelectedColumnAsWeekdayOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblReadOnly As System.Windows.Forms.Label
    Friend WithEvents cboWeekoffDay As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboWeekOffday2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboDayOff As System.Windows.Forms.ComboBox
    Friend WithEvents cmdFillLeave As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RefreshFromLeaveManagemntToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFullDayHrs As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtHalfDayWorkingHrs As System.Windows.Forms.TextBox
    Friend WithEvents mnuMarkWeekdayCumHoliday As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImportAttendance As System.Windows.Forms.Button
    Friend WithEvents RefreshEmployeeAttendenceAsErToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These are instance fields, so their values persist between event handlers. The strings start
    ''' as Nothing, the integers as 0 and the Boolean as False until code assigns them.
    ''' </summary>
    Dim strFY As String
    Dim strYearStart As String
    Dim strMonthStart As String
    Dim strMonthEnd As String
    Dim strColor As String
    Dim strFromDate As String
    Dim strToDate As String
    Dim MonthStartStatus As Integer
    Dim I As Integer
    Dim J As Integer
    Dim blnFormLoadInProgress As Boolean
    Dim strCode As String
    Dim FromDateString As String
    ''' <summary>
    ''' The array is Nothing until it is assigned or ReDim'd, so reading an element before then
    ''' throws.
    ''' </summary>
    Dim FromDate() As String
    Dim WeekOffDay As Integer
    Dim FirstDay As String
End Class
