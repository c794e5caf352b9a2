Imports System.Data.SqlClient

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmShiftRotation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Dispose(True) comes from an explicit Dispose call, and only then may other managed
        ' objects be touched. The component container stays Nothing when the designer added no
        ' components that need it, so both checks are required.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path so the window handle and child controls are released
        ' even when there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnModifyDatewisePattern As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnDeleteAll As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents cboRotationPattern1 As ComboBox
    Friend WithEvents cboRotationPeriod As ComboBox
    Friend WithEvents cboDatewiseRotationPattern1 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' A class-level Dim is Private, and these strings start as Nothing rather than an empty string
    ''' until code assigns them.
    ''' </summary>
    Dim InsertRotation As String
    Dim UpdateRotation As String
    Dim InserRotationDetails As String
    Dim UpdateRotationDetails As String
    Dim InsertDatewiseRotation As String
    Dim EmployeeIDCollection As String
    Dim InsertShift As String
    Dim UpdateShift As String
    Dim blnFormLoadInProgress As Boolean
    ''' <summary>
    ''' In VB.NET the single As clause types all three names, so each is a Boolean and starts as
    ''' False.
    ''' </summary>
    Dim blnFixedRotationChanged, blnDatewiseRotationChanged, blnAssignShiftChanged As Boolean

End Class
