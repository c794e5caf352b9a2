' Declares the controls and class-level state of a Windows Forms form whose class is split across
' partial files. The controls are grids, buttons, masked date boxes, combo boxes, a timer and a
' background worker. SQL Server data adapters, datasets and tables are held as fields, so every
' part of the class shares them. The Dispose override releases the designer's component container
' before the base form cleans up.
Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook
Imports System.Net.Mail
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTimeTrackInterface
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class attach event handlers to
    ''' these controls, and Friend makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents pnlInterfacedDevices As System.Windows.Forms.Panel
    Friend WithEvents sprDevice As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDevice_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnDownLoad As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnClearLog As System.Windows.Forms.Button
    Friend WithEvents sprLog As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprLog_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnDownLoadLogs As System.Windows.Forms.Button
    Friend WithEvents mskDateTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskDateFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboOrganisationList As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents butStartAutoDownload As System.Windows.Forms.Button
    Friend WithEvents butStopAutoDownload As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblMachineStatus As System.Windows.Forms.Label
    Friend WithEvents butExportToExcel As System.Windows.Forms.Button
    Friend WithEvents butTransferData As System.Windows.Forms.Button
    Friend WithEvents btnLastDownlogs As System.Windows.Forms.Button

    ''' <summary>
    ''' Form-level flags keep their value between event handlers and start out False.
    ''' </summary>
    Dim blnDeviceChnages As Boolean
    Dim blnTimeTrackFormLoad As Boolean

    ''' <summary>
    ''' These Long fields hold 0 until some code assigns them.
    ''' </summary>
    Dim intOrganisationAssesseeNo As Long
    Dim intOrganisationID As Long

    ''' <summary>
    ''' Each adapter starts as Nothing, while its DataSet and DataTable are created with New; the
    ''' containers exist from construction, but calling into an unassigned adapter throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim adEmployeeInfo As SqlClient.SqlDataAdapter
    Dim dsEmployeeInfo As New DataSet
    Dim dtEmployeeInfo As New DataTable

    Dim adEmpDailyAttendance As SqlClient.SqlDataAdapter
    Dim adDailyAttendance As SqlClient.SqlDataAdapter
    Dim adShiftMaster As SqlClient.SqlDataAdapter
    Dim dsEmpDailyAttendance As New DataSet
    Dim dsDailyAttendance As New DataSet
    Dim dsShiftMaster As New DataSet
    Dim strAppendFileName As String
    Dim blnLogDownloaded As Boolean

    Dim adLastAttendance As SqlClient.SqlDataAdapter
    Dim dsLastAttendance As New DataSet
    Dim dtLastAttendance As New DataTable

    ''' <summary>
    ''' One command and one reader are shared by all code in the class and stay Nothing until
    ''' assigned.
    ''' </summary>
    Dim sqlCmd As SqlClient.SqlCommand
    Dim sqlReader As SqlClient.SqlDataReader

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components field is Nothing when no container-owned components were added, and
        ' disposing is False when called from the finalizer, where managed objects must not be
        ' touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form itself is released whether or not a
        ' container existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
