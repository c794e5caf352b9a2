' Declares the Windows Forms side of an attendance register screen: a spread grid with its sheet,
' buttons, a status label and two label-and-progress-bar pairs, plus private state the form's code
' shares. SqlDataAdapter fields sit beside the DataSet fields they fill for attendance codes,
' weekly offs, holidays, shift rules, overtime limits and monthly attendance. Plain fields keep
' strFY, load and change flags, hidden-object values and month bounds. Dispose frees the
' designer's component container before the base form cleans up.
Imports CrystalDecisions.CrystalReports.Engine
Imports TaxPro.modGlobal
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports System.Collections.Generic
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports System.Drawing.Color
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose when it exists; the base call runs
        ' in every case so the form's own resources are still released.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sprHorizontalCustomize As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprHorizontalCustomize_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnCloseHorizontal As System.Windows.Forms.Button
    Friend WithEvents btnHorizontalOK As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents grpProgBar As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ProgressBarl As System.Windows.Forms.ProgressBar
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents grpProgrBar As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents progrbar As System.Windows.Forms.ProgressBar

    Private strFY As String
    Private blnFormLoad As Boolean
    Private adAttenCodes As SqlDataAdapter
    Private adEmployeeWiseWeeklyOff As SqlDataAdapter
    Private AttendanceCodes As DataSet
    Private dsEmployeeWiseWeeklyOff As DataSet
    ''' <summary>
    ''' One statement declares seven string fields, and each stays Nothing until assigned.
    ''' </summary>
    Private Present, Absent, FirstHalfPresent, SecondHalfPresent, WeeklyOFF, Holiday, WeeklyOFFCumHoliday As String
    Private dsAttendanceCode As DataSet
    Private dsHolidays As DataSet
    Private dsShiftRule As DataSet
    Private dsShiftDayHrsBifurcation As DataSet
    Private daShiftRule As SqlDataAdapter
    Private adShiftDayHrsBifurcation As SqlDataAdapter
    Private dsAttRegister As DataSet
    Private daAttRegister As SqlDataAdapter

    ''' <summary>
    ''' Boolean fields start False, so no change is flagged until code sets it.
    ''' </summary>
    Private blnAttendanceChange As Boolean

    Private adOvertimeLimit As SqlDataAdapter
    Private OvertimeLimit As DataSet

    Private HiddenObjects As Object
    Private strHiddenObjects As String

    Private adMonthlyAttenadance As SqlDataAdapter
    Private dsMonthlyAttendance As DataSet
    Private dtEmployeeList As DataTable

    ''' <summary>
    ''' Month bounds are kept as strings, not dates; the two Int32 fields below start at 0.
    ''' </summary>
    Private strMonthStart As String
    Private strMonthEnd As String
    Private strWeekStartFrom As String
    Private MonthStartStatuas As Int32
    Private intNoOfWeeks As Int32

End Class
