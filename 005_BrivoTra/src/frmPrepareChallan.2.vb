' Declares the challan preparation form's state, which is datasets paired with SQL data adapters
' and two double fields starting at zero, and a constructor that builds the designer controls and
' then opens the form inside the main window.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports TaxProCommon
Imports FarPoint.Win.Spread
Imports System.IO.StringReader
Imports TaxPro
Imports BrivoTra.clsEnterPrise
Imports BrivoTra.clsProfessional
Imports System.DateTime
Imports System.Math
Imports System.Web

Partial Public Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    Dim dsESalpaeriod As New DataSet
    Dim dsEmpBasicInfo As New DataSet
    Dim dsChallan As New DataSet
    Dim dsEmployeeDetail As New DataSet

    Dim sqlADSalPeriod As New SqlDataAdapter
    Dim sqladEmpBasicInfo As New SqlDataAdapter
    Dim sqlADEmployeeDetail As New SqlDataAdapter
    Dim sqlAdChallan As New SqlDataAdapter

    Dim lnDed16ii As Double = 0
    Dim lnDed16iii As Double = 0


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' A form class name used as a value refers to its default instance, so this form becomes
        ' an MDI child of that window.
        Me.MdiParent = frmTaxProMainForm

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
