' Partial form class that declares the challan screen's controls (cheque, bank, BSR code, date and
' fee fields plus action buttons) and the state fields its other parts read and write. Dispose
' releases the designer's component container before handing off to the base form. The public
' fields can be set from outside the class before or while the form is shown.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is only created when the designer adds container-owned components, so it
        ' can be Nothing. It is only disposed when disposing is True, not on the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whether or not components existed, so the form's own controls are still
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this partial class bind event handlers to these controls.
    ''' Friend makes them reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents txtBSRCode As System.Windows.Forms.TextBox
    Friend WithEvents cboPymentbank As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrintCheque As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents mskChallanDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cboDrawnBank As System.Windows.Forms.ComboBox
    Friend WithEvents mskDateOfCheque As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPrepareNewChallan As System.Windows.Forms.Button
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents butPrintCheque As System.Windows.Forms.Button
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents butPreview As System.Windows.Forms.Button
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents btnEPayment As System.Windows.Forms.Button
    Friend WithEvents cboCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboChallanList1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFees As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' These public fields carry no validation or defaults beyond the type defaults: Nothing, 0 or
    ''' False.
    ''' </summary>
    Public strChallanNo As String
    Public intChallanId As Long
    Public strAY As String
    Public strTypeOfPayment As String
    Public ByteTaxApplicable As Byte
    Public strSectionCode As String
    Public blnChallan As Boolean
    Public intTypeOfTDS As Integer
    ''' <summary>
    ''' This flag starts False because it has no initializer.
    ''' </summary>
    Private blnFormLoadInprogress As Boolean
    ''' <summary>
    ''' A single As clause types both names as Boolean, so both start False.
    ''' </summary>
    Private blnNewChallan, blnFormCHanged As Boolean

End Class
