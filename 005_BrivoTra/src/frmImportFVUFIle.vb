' Declares the Windows Forms designer half of an import form: a container-aware Dispose, controls
' including two FarPoint Spread grids and a combo box, and form-level fields. These fields hold
' parsed strings, SQL Server adapters, tables and rows, record IDs, grid row counters, flags and a
' date range, and they keep their values across the form's event handlers.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportFVUFIle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, meaning an explicit Dispose call
        ' rather than finalization, and only if the container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents pnlFVU As System.Windows.Forms.Panel
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtFVUFile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprChallanDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChallanDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents SprTDSDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprTDSDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductor As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTransactionType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

#Region "Declaration"

    ''' <summary>
    ''' All three names are typed Object, so their members are resolved by late binding at run time.
    ''' </summary>
    Dim fs, FVUfile, FVUFields As Object

    Dim strFVULine As String
    Dim strAY As String
    Dim strFY As String
    Dim strQuarter As String
    Dim strNarureOfPayment As String
    Dim strPaymentDescription As String
    Dim strSectionDetails As String

    ''' <summary>
    ''' In a VB multi-name Dim, every name shares the trailing type, so all five are SqlDataAdapter
    ''' and stay Nothing until assigned.
    ''' </summary>
    Dim adChallan, adTransaction, adDeductee, adLinkTable, adSalaryDetails As SqlDataAdapter
    Dim dtChallan, dtTransaction, dtDeductee, dtLinkTable, dtSalaryDetails As DataTable
    Dim rChallan, rTransaction, rDeductee, rLinkRow, rSalaryRow As DataRow
    Dim ds, dsDeductee, dsLinkTable As DataSet

    Dim lnChallanID, lnTransactionID, lnDeducteeID, lnAssesseeNo As Long

    Dim intChallanRow As Integer
    Dim intTransactionRow As Integer

    Dim blnLoadChallanInSpread As Boolean
    ''' <summary>
    ''' A SqlCommandBuilder generates insert, update and delete commands for the adapter it is
    ''' attached to.
    ''' </summary>
    Dim qryBuilder As SqlCommandBuilder
    Dim blnDontDisplayMessage As Boolean

    Dim strSectionCode As String
    Dim dtDateFrom, dtDateTo As DateTime
#End Region

End Class
