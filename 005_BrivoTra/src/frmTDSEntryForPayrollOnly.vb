' Declares part of a Windows Form class: a Dispose override that frees the designer's component
' container before the base form, and private form-level fields.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTDSEntryForPayrollOnly
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call, not during finalization, and
        ' only if a container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every call, whichever branch ran above.
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

#Region "Variable Declaration.............................."
    Private blnFormLoadInprogress As Boolean
    Dim strMonthStart As String
    Dim intRow As Integer
    Dim blnTDSAdjustmentChanged As Boolean
    Dim dtYearEndDate As Date
    Dim dtYearStartDate As Date

#End Region

End Class
