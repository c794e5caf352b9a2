' Holds the designer-side declarations of the attendance import form. Dispose releases the
' designer's component container and then always hands off to the base Form. The WithEvents fields
' are the form's controls, so event handlers in the class can attach to them through Handles
' clauses. They are grouped into three group boxes (grpFixFormat, grpTABDelimited, grpMachine)
' beside shared pickers, date masks and a Spread grid. Four plain fields at the end hold
' form-level state shared by the class's other members.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports Microsoft.Office.Interop.Excel
Imports DALC
Imports CLogin
Imports Microsoft.VisualBasic.DateAndTime

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportAttendance
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container exists only when the designer placed components that need disposal, so it
        ' may be Nothing. When disposing is False (the finalizer path), managed objects are left
        ' alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, whether or not components existed, so the base Form still frees its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkBrowseTextFile As System.Windows.Forms.LinkLabel
    Friend WithEvents toolTipImport As System.Windows.Forms.ToolTip
    Friend WithEvents txtTextFilePath As System.Windows.Forms.TextBox
    Friend WithEvents cboOrganisationList As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents mskToDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskFromDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cboAttendanceType As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboFileType As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents grpFixFormat As System.Windows.Forms.GroupBox
    Friend WithEvents txtATTDateTo As System.Windows.Forms.TextBox
    Friend WithEvents txtATTDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeIDTo As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployeeIDFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtATTTimeTo As System.Windows.Forms.TextBox
    Friend WithEvents txtATTTimeFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' Grid control whose single sheet view is exposed separately below, so code can address the
    ''' sheet directly instead of going through the control's Sheets collection.
    ''' </summary>
    Friend WithEvents sprLoadTextFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprLoadTextFile_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpTABDelimited As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboEmployeeID As System.Windows.Forms.ComboBox
    Friend WithEvents cboATTTime As System.Windows.Forms.ComboBox
    Friend WithEvents cboATTDate As System.Windows.Forms.ComboBox
    Friend WithEvents butViewFile As System.Windows.Forms.Button
    Friend WithEvents butSaveSetting As System.Windows.Forms.Button
    Friend WithEvents butImportAttendanceData As System.Windows.Forms.Button
    ''' <summary>
    ''' Placed beside the separate in and out time pickers declared just below; any link between
    ''' them lives in handlers not declared here.
    ''' </summary>
    Friend WithEvents chkSeparateInOutTime As System.Windows.Forms.CheckBox

    Friend WithEvents cboOutTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboIntime As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents grpMachine As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A plain TextBox, so whatever the user types is shown as entered on screen.
    ''' </summary>
    Friend WithEvents txtConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnMachineLogs As System.Windows.Forms.Button

    ''' <summary>
    ''' Declared Long despite the int prefix, so values beyond the 32-bit Integer range still fit.
    ''' Both this and the next field start at 0 until the class assigns them.
    ''' </summary>
    Dim intOrganisationAssesseeNo As Long
    Dim intOrganisationID As Long

    ''' <summary>
    ''' Starts as Nothing, not an empty string, until assigned.
    ''' </summary>
    Dim strAppendFileName As String
    ''' <summary>
    ''' Defaults to False when the form is constructed; the class decides when it changes.
    ''' </summary>
    Dim blnFormLoad As Boolean
End Class
