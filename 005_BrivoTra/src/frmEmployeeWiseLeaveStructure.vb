' Designer-side part of a Windows form that holds a replace button, two public Long organisation
' ID fields that other code can set, and private Boolean flags that start False.
Imports FarPoint.Win.Spread
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.Model


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEmployeeWiseLeaveStructure
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, and the Nothing check covers a
        ' form with no designer components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form cleanup runs in every case, after the container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnReplaceLeaveStructure As System.Windows.Forms.Button

    Public lnLeaveStructureOrganisationID As Long
    Public lnLeaveStructureOrgID As Long

    Dim blnLeaveMasterChanged As Boolean
    Dim blnEmpLeaveStructureChanged As Boolean
    Dim blnLoading As Boolean

    Dim blnEmployeeLoading As Boolean
    Dim blnFYLoading As Boolean

End Class
