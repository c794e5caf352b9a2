' Holds the designer-side declarations for a Windows form built from group boxes, FarPoint Spread
' grids with their sheets, a combo box, labels, link labels, buttons and a tooltip. Each control
' is a Friend WithEvents field, so any method in the class can bind to its events with a Handles
' clause. Five Boolean flags give the class shared state, and the Dispose override releases the
' designer's component container before the base form tears down.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEnterPrizePermissionSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents ties handlers to the field itself, so assigning a different control to one of
    ''' these fields moves every Handles-bound handler to the new instance.
    ''' </summary>
    Friend WithEvents grpDefinedUsers As System.Windows.Forms.GroupBox
    Friend WithEvents spr As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprUserpermissions_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboPermissionLevels As System.Windows.Forms.ComboBox
    Friend WithEvents sprUserpermissions As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprLevelPermissions_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprLevelPermissions As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FpSpread2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprUserList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprUserList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents grpuserPermissions As System.Windows.Forms.GroupBox
    Friend WithEvents lblUserHead As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnSaveUser As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSavePermissions As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnAddNewLevel As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpPermittedBranch As System.Windows.Forms.GroupBox
    Friend WithEvents lblBranchHeading As System.Windows.Forms.Label
    Friend WithEvents sprBranchList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBranchList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lnlSelectAllBranch As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCloseBranch As System.Windows.Forms.Button
    Friend WithEvents btnPermit As System.Windows.Forms.Button

    ''' <summary>
    ''' Class-level Dim makes these flags Private, and as Booleans each starts as False when the
    ''' form is constructed.
    ''' </summary>
    Dim blnFormLoadInprogress As Boolean
    Dim blnUserChanged As Boolean
    Dim blnPermissionChanged As Boolean
    Dim blnUserPermissionChanged As Boolean
    Dim blnPermittedBranchChanged As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the call when components is Nothing, and the disposing check keeps the
        ' finalizer path (disposing False) from touching managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
