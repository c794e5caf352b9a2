' Holds the design-time part of a Windows form: its combo boxes, masked text boxes, labels,
' buttons and two FarPoint Spread grids with their sheets, plus a few per-instance fields and the
' disposal override. Each control is a Friend WithEvents field, so assigning a new control to one
' unhooks any Handles-bound handlers from the old control and hooks them to the new one.
#Region "Imports"
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.xml
Imports System.Data.Common
Imports System.Data.SqlClient
Imports ConsoleApplication1
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Math
Imports BrivoTra.clsCompanyPolicyCreation
Imports BrivoTra.clsUpdateProperty
Imports Newtonsoft.Json
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMultipleInstancesAttendanceCalculation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkRecalculatedAttendance As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaveRegister As System.Windows.Forms.Button
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboAttendanceTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents mskDateTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents butShowResult As System.Windows.Forms.Button
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents mskDateFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents mskAttenDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents sprDatewise As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDatewise_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprMonthlyRegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMonthlyRegister_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

#Region "Public Variable section"

    ''' <summary>
    ''' Dim at class level makes these fields Private despite the region title, so only code inside
    ''' this class reaches them, and each string is Nothing until assigned.
    ''' </summary>
    Dim Present As String
    Dim Absent As String
    Dim FirstHalfPresent As String
    Dim SecondHalfPresent As String
    ''' <summary>
    ''' A class-level Boolean starts as False for every new instance of the form.
    ''' </summary>
    Dim blnDailyAttendanceChanged As Boolean
#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container stays Nothing when no designer component needed it, hence the
        ' null check; testing disposing keeps managed objects untouched when called from
        ' finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every call, after the container, so the base form still releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
