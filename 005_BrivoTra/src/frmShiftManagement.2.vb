' Holds SQL adapters, datasets and a spread combo cell type, and opens the form as an MDI child.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmShiftManagement
    Inherits System.Windows.Forms.Form

    Dim adPreviousData As New SqlDataAdapter
    Dim adShiftMaster As New SqlDataAdapter
    Dim dsPreviousData As New DataSet
    Dim dsShiftMaster As New DataSet
    Dim cboShift As New FarPoint.Win.Spread.CellType.ComboBoxCellType

    Sub New()
        InitializeComponent()
        ' The main form must be an MDI container, or this assignment throws.
        Me.MdiParent = frmTaxProMainForm

    End Sub

End Class
