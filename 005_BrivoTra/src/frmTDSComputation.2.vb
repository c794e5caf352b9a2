Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    Private blnBifurcate As Boolean = False
    Dim blnTDSComputaedproperly As Boolean = False

    Dim btnCellType As New ButtonCellType
    ''' <summary>
    ''' -1 lies outside the zero-based sheet row range, so it can never be mistaken for a real row.
    ''' </summary>
    Dim intUpdatedRow As Integer = -1

    ''' <summary>
    ''' This is an untyped ArrayList, so items must be cast when they are read back.
    ''' </summary>
    Private EmpForThoseTaxComputedFromPayScale As ArrayList = New ArrayList()

    Dim adTDSDeducted As New SqlClient.SqlDataAdapter
    Dim adPAYScale As New SqlClient.SqlDataAdapter
    Dim adSalaryStructure As New SqlClient.SqlDataAdapter
    Dim adSalaryCalculated As New SqlClient.SqlDataAdapter
    Dim adFormula As New SqlClient.SqlDataAdapter

    Dim dsTDSDeducted As New DataSet
    Dim dsPAYScale As New DataSet
    Dim dsSalaryStructure As New DataSet
    Dim dsSalaryCalculated As New DataSet
    Dim dsFormula As New DataSet
    Dim dsOtherDeduction As New DataSet
    Dim dsEmployeeDeclaration As New DataSet

    ''' <summary>
    ''' The builder starts with no DataAdapter, so it generates no insert, update or delete commands
    ''' until one is assigned. Even then, it needs a single-table select that returns a primary key.
    ''' </summary>
    Dim sqlQBuilder As New SqlClient.SqlCommandBuilder

    ''' <summary>
    ''' Every instance opens as a child window of the main form, so this form can never be shown on
    ''' its own as a top-level window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' This runs after InitializeComponent and before any Show call, because the MDI parent
        ' must be set before the form is displayed. The target form must have IsMdiContainer set
        ' to True, or this assignment throws an ArgumentException.
        MdiParent = frmTaxProMainForm

    End Sub

End Class
