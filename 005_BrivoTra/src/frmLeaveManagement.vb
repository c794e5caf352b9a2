' Defines the designer-side half of a Windows Forms form that adds or subtracts employee leave. It
' declares the controls: branch, department, employee and month combo boxes, employee detail text
' boxes, two FarPoint spreadsheets, save and F5 buttons, and a modify/delete/print context menu.
' It also holds the form's private state: loading flags, SQL data adapters with their datasets,
' date bounds and string fields. Dispose releases the designer's component container before the
' base form tears down its controls.
Imports System.Windows.Forms
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLeaveManagement

    'LEAVES ADDITION/SUBTRACTION

#Region " Windows Form Designer generated code "
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, when disposing is True; on the
        ' finalizer path other managed objects may already be gone. The Nothing check covers a
        ' form that never created any components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's window handle and child controls are
        ' released even when there is no components container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private strFY As String

    ''' <summary>
    ''' Friend WithEvents fields let Handles clauses bind event handlers; assigning a new control to
    ''' a field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sprEChallan As FarPoint.Win.Spread.FpSpread

    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents cnxtHoliday As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LeaveToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblReadOnly As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLevel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEmpCode As System.Windows.Forms.TextBox
    Friend WithEvents sprLeaveHistory_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprLeaveHistory As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriodFrom As System.Windows.Forms.Label
    Friend WithEvents lblPeriodTo As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorname As System.Windows.Forms.Label
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents cboEmployeeName As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDisplayPeriod As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents chkDoNotShowLeftEmpoyee As System.Windows.Forms.CheckBox
    Friend WithEvents lblJoinDate As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' These flags start as False and stay that way until code sets them.
    ''' </summary>
    Private blnFormLoading As Boolean
    Private blnLoadFromCode As Boolean
    Private blnLoadFromID As Boolean
    Private blnModifyLeave As Boolean
    Private blnInitializingForm As Boolean
    ''' <summary>
    ''' The adapters and datasets are Nothing until assigned, so any use before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private adLeaves As SqlClient.SqlDataAdapter
    Private adMonthRange As SqlClient.SqlDataAdapter
    Private Leaves As DataSet
    Private dsMonthRange As DataSet
    Private I As Integer
    ''' <summary>
    ''' Both dates hold the Date type's default value until assigned.
    ''' </summary>
    Private FYMaxDate As Date
    Private FYMinDate As Date
    ''' <summary>
    ''' intEID is declared Long (64-bit) despite its prefix.
    ''' </summary>
    Private intEID As Long
    Private strEmpJoiningFY As String
    Private strLeaveDateRange As String
    Private strFromDate As String

#End Region

End Class
