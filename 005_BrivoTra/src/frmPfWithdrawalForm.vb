' Declares a designer-generated Windows form's controls (labels, a group box, a member combo box,
' and text boxes for remarks, bank and branch names) plus integer, string and boolean state
' fields, and releases its component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPfWithdrawalForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls.
    ''' </summary>
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents cboMemberList As System.Windows.Forms.ComboBox
    Friend WithEvents txtBranchName As System.Windows.Forms.TextBox
    Friend WithEvents txtBankName As System.Windows.Forms.TextBox

    Dim intRemittanceMode As Integer
    Dim strFinacialYear As String
    Dim blnFormLoadInprogress As Boolean
    Dim blnFormChanged As Boolean
    Dim blnContributionChange As Boolean
    Dim blnForm5Change As Boolean
    Dim blnForm10Changed As Boolean
    ''' <summary>
    ''' Declared Long, so it holds 64-bit values despite its prefix.
    ''' </summary>
    Dim intEmpAssesseeNo As Long

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' AndAlso skips the container when disposing is False or no components exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so the base form still releases its resources if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
