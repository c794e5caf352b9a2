' Designer half of a Windows form that declares the form's state fields and releases its designer
' component container when the form is disposed.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports FarPoint.Win.Spread


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRequestApproval
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private blnLoaded As Boolean
    Private blnRequestChanged As Boolean
    Private strFY As String
    Private InsertRequest As String
    Private UpdateRequest As String
    Public blnShowLeaveSummary As Boolean
    Public intSearchID As Long
    ''' <summary>
    ''' Declared without bounds, so the array stays Nothing until it is dimensioned or assigned.
    ''' </summary>
    Dim strHiddentColumn() As String
    Private strMonthStart As String
    Private strMonthEnd As String
    Private strWeekStartFrom As String
    Private MonthStartStatuas As Integer
    Private intNoOfWeeks As Integer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' With disposing False, as from a finalizer, managed components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub
End Class
