' Declares the designer side of a Windows Forms form: a few controls marked WithEvents, a block of
' private integer, boolean and string fields shared across the partial class, and the Dispose
' override. Dispose frees the components container only when disposing explicitly, and it always
' passes control to the base form afterwards.
Imports System.Data.SqlClient
Imports System.Math
Imports TaxPro_DependencyInjection_Class
Imports TaxPro_DependencyInjection_Interface
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Net.Mail
Imports TaxProUpdate
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach through Handles clauses; each
    ''' control stays Nothing until something assigns it.
    ''' </summary>
    Friend WithEvents btnCloseHistory As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboFontFamily As System.Windows.Forms.ComboBox
    Friend WithEvents txtFontSize As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These integer fields start at 0, so code that reads one before it is assigned gets zero.
    ''' </summary>
    Private intRow, intCol As Integer
    Private intLoanEmployeeID As Integer
    Private intLoanNo As Integer
    Private intPaidLeavesbalanceColumn, intSalaryColumn, intOtherIncomeColumn, intDeductionColumn As Integer
    Private intFBPColumn, intSalaryModifiedByColumn As Integer
    Private intAdvanceColumn, intPTColumn, intLoanColumn, intOtherDeductionColumn As Integer
    Private intPaidLeaveColumn As Integer
    Private intGradePayColumn As Integer
    Private intTDSTypeColumn As Integer
    Private intSpecialCommissionColumn, intSurchargeApplicableColumn As Integer
    Private intClassColumn, intIDColumn As Integer
    Private intRentedHouseColumn, intRentPaidColumn As Integer
    Private intHRAApplicable As Integer
    Private intSalaryIncrementColumn As Integer
    Private intBranchColumn As Integer
    ''' <summary>
    ''' Boolean flags start as False until code sets them.
    ''' </summary>
    Private blnPayStructureChanged As Boolean
    Private blnFormLoading As Boolean
    Private blnSchemaNotFound As Boolean
    Private blnRegisteredForPF As Boolean
    Private blnFBPAllPresent As Boolean
    Private strPFEmployeeIDCollection As String
    Private intEditedRow As Integer
    Private SpecialCommissionApplicable As Boolean
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string.
    ''' </summary>
    Private strMonthEndDate, strMonthStartDate As String
    Private strSelectPayStructure As String
    Private strSelectPayStructureToIncrement As String
    Private blnApplyPayscaleRangetoAll As Boolean
    Private strMonthStart As String
    Private strMonthEnd As String
    Private MonthStartStatuas As Integer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, as on a finalizer call, managed members such as components
            ' are left alone; the IsNot Nothing check covers a form that never created its
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being inside Finally, the base Form cleanup still runs even if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
