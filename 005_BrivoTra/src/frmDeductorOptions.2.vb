' Holds the form's state, the SQL adapters paired with the tables they fill for bank, class,
' department and designation lists, and a constructor that makes the form an MDI child.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Partial Public Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    Private blnExecption As Boolean = False
    Private intPreviousIndex As Integer = -1

    Private intPreviousStatus As Integer = -1
    Private intPreviousOption As Integer = -1

    Private dsBankList As New DataSet
    Private adBankList As New SqlDataAdapter
    Private dtClass As New DataTable
    Private dtDepartment As New DataTable
    Private dtDesignation As New DataTable
    Private adClass As New SqlDataAdapter
    Private adDepartment As New SqlDataAdapter
    Private adDesignation As New SqlDataAdapter

    ''' <summary>
    ''' The MDI parent is set only after InitializeComponent has built the form's controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub
End Class
