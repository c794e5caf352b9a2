Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Office.Interop
Imports TaxProUpdate

Partial Public Class frmForm15
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting MdiParent makes this form a child window of frmTaxProMainForm. WinForms throws
    ''' ArgumentException if that form's IsMdiContainer is not True. It runs after
    ''' InitializeComponent, so the controls already exist when the form is attached.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

End Class
