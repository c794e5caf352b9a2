' Holds the designer-declared controls and form-level fields of a Windows form showing salary,
' surcharge, TDS and balance-tax figures. Option Explicit On makes every variable require a
' declaration before use.
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient
Imports System.Drawing.Size


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm16New
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this form bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents txtTotalSal As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents txtSurcharge As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents txtTDSCurrEmployer As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents txtTDSPrevEmployer As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalTDS As System.Windows.Forms.TextBox
    Friend WithEvents txtBalanceTaxPayable As System.Windows.Forms.TextBox
    Friend WithEvents cboPayeeList1 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Dim at class level makes Private instance fields, visible across all partial files of
    ''' frmForm16New.
    ''' </summary>
    Dim strPrevEmployeeName As String
    Dim strPrevFormSrNo As String
    Dim strAY As String
    Dim strUnderSection As String


    ''' <summary>
    ''' Any method using i or J as a counter shares one value per form instance rather than getting
    ''' a fresh local.
    ''' </summary>
    Dim i As Integer
    Dim J As Integer
    ''' <summary>
    ''' A Boolean field starts as False until code sets it.
    ''' </summary>
    Dim blnNewForm As Boolean

End Class
