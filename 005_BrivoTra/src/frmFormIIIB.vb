' Holds the designer-side half of a Windows Forms form, declaring its text boxes, masked date
' boxes, labels, a group box and a button as WithEvents fields. The constructor calls
' InitializeComponent before anything else, and Dispose releases the component container before
' passing control to the base form.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFormIIIB
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles on these controls receive their events, and
    ''' assigning a new control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtExcessPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtVerName As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPTRCNo As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtTaxPayerName As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents btnFillFromSalary As System.Windows.Forms.Button
    Friend WithEvents mskPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtGRN As System.Windows.Forms.TextBox

    Private strPTApplicableAllowance As String
    Private blnFormLoad As Boolean

    ''' <summary>
    ''' InitializeComponent must run first so the control fields are set before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' The disposing argument is False on a finalizer call, when managed objects must be
            ' left alone, and the Nothing check skips a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
