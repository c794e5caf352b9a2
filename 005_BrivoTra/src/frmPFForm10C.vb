' Declares, as part of a partial Windows Forms form class, the controls the form holds and a set
' of private Boolean flags. Each control field is Friend and WithEvents, so code in the same
' assembly can reach the control, and any handler declared with a Handles clause on that field
' attaches automatically when a control is assigned to it. The Boolean flags start as False, since
' Visual Basic initialises Boolean fields that way.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPFForm10C
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtMONo As System.Windows.Forms.TextBox
    Friend WithEvents txtPINo As System.Windows.Forms.TextBox
    Friend WithEvents txtCommissionerRs As System.Windows.Forms.TextBox
    Friend WithEvents txtAdvancedRsInWords As System.Windows.Forms.TextBox
    Friend WithEvents txtAdvancedRs As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents txtNetAmountPaidBtMo As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtMOCommission As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtPassPaymentInWords As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txtPassedPaymentRS As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MaskedTextBox accepts typed characters only where its Mask permits, so its Text can still
    ''' hold prompt or literal characters when read back.
    ''' </summary>
    Friend WithEvents mskPensionIssued As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents txtPensionControlNo As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents mskCashDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCashCequeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenuStrip appears only when shown explicitly or when assigned to a control's
    ''' ContextMenuStrip property, and the three menu item fields below raise Click through their
    ''' WithEvents declarations.
    ''' </summary>
    Friend WithEvents cnxtSpread As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new ComboBox to it detaches Handles-based
    ''' handlers from the old one and attaches them to the new one.
    ''' </summary>
    Friend WithEvents cboMemberName As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' These flags are private and not WithEvents, so only code inside this class can read or set
    ''' them, and each stays False until that code changes it.
    ''' </summary>
    Private blnClaimantsChanged As Boolean
    Private blnFamilydetailsChanged As Boolean
    Private blnFormChanged As Boolean
    Private blnNomineeDetailsChanged As Boolean
    Private blnClaimant58changed As Boolean
    Private blnFormLoadInprogress As Boolean
End Class
