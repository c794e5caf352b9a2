Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Collections
Imports System.IO.Directory

Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

    Dim sqlAdEmployeeList As New SqlDataAdapter
    Dim sqlDSEmployeeLIst As New DataSet

    Dim lstIncrement As New ListBox

    Dim ad As New SqlDataAdapter
    ''' <summary>
    ''' Each name gets its own DataSet, because a multi-name Dim with As New creates a separate
    ''' instance for every variable.
    ''' </summary>
    Dim PayScale, PayFormula, PaySlab As New DataSet
    Dim dt, dt1 As New DataTable

    Dim Allowances, Deductions As New ArrayList
    Dim InrementToGiveManually As New DataTable
    Dim IncrementFlag As New DataColumn


    Dim dsEmployeeList As New DataSet    'Retreives data from Employee Name Information
    Dim dsPayScaleTillDate As New DataSet

    Dim PFAllowances, ESICAllowances As New ArrayList
    Dim dtPFESICDetails As New DataTable

    ''' <summary>
    ''' MdiParent is set in the constructor so the screen opens inside the main application window,
    ''' whichever code creates it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm


    End Sub

End Class
