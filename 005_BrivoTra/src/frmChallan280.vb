' Declares the controls and state of a Windows Forms window: text boxes for tax, surcharge,
' education cess, challan number and BSR code, a masked date box, combo boxes, labels, group
' boxes, a panel and several action buttons. Public fields let other code hand the form payment
' type, a tax-applicable byte and a challan number and id, while private Boolean flags keep load
' and new-challan state inside the class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not during finalization, and
        ' only if the designer ever created the container, since it can still be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form's own window resources are always freed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers anywhere in this class attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents txtEducationcess As System.Windows.Forms.TextBox
    Friend WithEvents txtSurcharge As System.Windows.Forms.TextBox
    Friend WithEvents txtTax As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtChallanNo As System.Windows.Forms.TextBox
    Friend WithEvents mskDateOfPayment As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtBSRCode As System.Windows.Forms.TextBox
    Friend WithEvents cboPaymentBank As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents butPrintCheque As System.Windows.Forms.Button
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents butPreview As System.Windows.Forms.Button
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnEPayment As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboChallanList1 As System.Windows.Forms.ComboBox

    Public strTypeOfPayment As String
    Public strPaymentType As String

    Public ByteTaxApplicable As Byte
    Public strChallanno As String
    Public intChallanId As Long

    ''' <summary>
    ''' Private, so only this class can set these flags.
    ''' </summary>
    Private blnFormLoadInprogress As Boolean
    Private blnNewChallan As Boolean

End Class
