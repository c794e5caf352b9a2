' Declares the form-level state of a Crystal Reports form: data adapters and datasets for report
' structure, grouping, allowances, pay scales and leaves, plus month-range and filter strings,
' row-index arrays and change flags.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMISReports
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Dim SprCellBorder As FarPoint.Win.ComplexBorder
    Dim intEmployeeCount As Integer
    Dim intGroupingOrder As Integer
    Dim strEmployeeIDCollection As String
    Dim strSelectLeavesQuery As String
    ''' <summary>
    ''' These two datasets are created with the form, so they are never Nothing, unlike dsAllowance,
    ''' dsPayScale and dsLeaves, which stay Nothing until assigned.
    ''' </summary>
    Dim dsReportStructure As New DataSet, dsReportGrouping As New DataSet
    Dim adReportStructure, adReportGrouping As SqlClient.SqlDataAdapter
    Dim adAllowance, adPayScale As SqlClient.SqlDataAdapter
    Dim adLeaves As SqlClient.SqlDataAdapter
    Dim dsAllowance, dsPayScale As DataSet
    Dim dsLeaves As DataSet
    Dim strMonthStart As String
    Dim strMonthEnd As String
    Dim strFilter As String
    Dim MonthStartStatuas As Integer
    Dim strFilterStrings As String
    ''' <summary>
    ''' These arrays stay Nothing until assigned, so reading Length first would throw.
    ''' </summary>
    Dim intRowFilterDeductee As Integer()
    Dim intRowFilterResult As Integer()
    Dim intRowFilterOtherClient As Integer()
    Dim intRowFilterSalaryIncrement As Integer()
    Dim intRowFilterTransaction As Integer()
    Dim blnReportStructureChange As Boolean
    Dim blnFillColorChangeD As Boolean
    Dim blnFontChanged As Boolean
    Dim blnAlignmentChanged As Boolean
    Dim blnBorderChanged As Boolean
    Dim blnExcludeFraction As Boolean
    Dim strFYStartMonth As String
    ''' <summary>
    ''' Declared as Double, so fractional values are kept despite the prefix.
    ''' </summary>
    Dim intage As Double
End Class
