' Declares the controls of a Windows Forms form as one part of a partial class, and a
' designer-generated part builds and lays those controls out. It also declares four private fields
' that hold per-instance state for the form's logic. Every control is held in a Friend WithEvents
' field. Handlers elsewhere in the class can attach to them with Handles clauses, and other code
' in the same assembly can read or set the controls directly. The Imports line brings the Crystal
' Reports engine types into scope for code in this file.
Imports CrystalDecisions.CrystalReports.Engine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because this field is WithEvents, any method that names it in a Handles clause is attached
    ''' to whatever TextBox the field currently holds. Assigning a new control to the field detaches
    ''' those handlers from the old control and attaches them to the new one. The same holds for
    ''' every WithEvents field below.
    ''' </summary>
    Friend WithEvents txtPart2Total3 As System.Windows.Forms.TextBox
    Friend WithEvents txtESS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEER3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPart2Total2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPart2Total1 As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents txtIntOnSecu1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEER2 As System.Windows.Forms.TextBox
    Friend WithEvents txtESS1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEER1 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPart2AmtInRs As System.Windows.Forms.TextBox
    Friend WithEvents txtpart2Total As System.Windows.Forms.TextBox
    Friend WithEvents txtTatalPart2 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' One ToolTip component serves all controls on the form, so each control's tip text is set
    ''' through this component rather than on the control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdClose1 As System.Windows.Forms.Button
    Friend WithEvents cmdPrint1 As System.Windows.Forms.Button
    Friend WithEvents cmdPreview1 As System.Windows.Forms.Button
    Friend WithEvents cmdSave1 As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Code can change a combo box's selection as well as the user. Selection-change events raised
    ''' by the ComboBox fire in both cases, so handlers must tolerate being triggered while code
    ''' fills or resets the list.
    ''' </summary>
    Friend WithEvents cboAY As System.Windows.Forms.ComboBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblDeductorname As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtInterestTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest22 As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest21 As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest10 As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest2 As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest1 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckedListBox tracks checked state per item separately from the current selection, so
    ''' code that wants the ticked items should read CheckedItems or CheckedIndices rather than
    ''' SelectedItems.
    ''' </summary>
    Friend WithEvents chklstBranchList As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnFromComputation As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtChallanBranch As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents chkStateWise As System.Windows.Forms.CheckBox
    Friend WithEvents chkRegistrationNoWise As System.Windows.Forms.CheckBox
    Friend WithEvents cboRegistrationNo As System.Windows.Forms.ComboBox
    Friend WithEvents cboChallanList1 As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' No initializer here, so the field starts at 0 for each new form instance until code in the
    ''' class assigns it.
    ''' </summary>
    Private intPaidStatus As Integer
    ''' <summary>
    ''' These flags start as False on every new instance, because that is the default Visual Basic
    ''' gives Boolean fields.
    ''' </summary>
    Private blnNewChallan As Boolean
    Private blnPrintForFirstTime As Boolean
    ''' <summary>
    ''' Unlike the fields above, this one has an explicit initializer, which runs while each form
    ''' instance is constructed. Every new form therefore starts from 12, whatever value an earlier
    ''' instance ended with. Being a Double, it can also hold a fractional rate.
    ''' </summary>
    Private dblBranchPFContributionRate As Double = 12
End Class
