' Declares the controls of a Windows Forms dialog, including check boxes, text boxes, labels,
' buttons, group boxes, a picture box, a combo box, a colour dialog, a tooltip and two FarPoint
' Spread grids with their sheet views, along with private Integer, String, Color and Boolean
' fields that hold form state. The DesignerGenerated attribute marks the class as managed by the
' Visual Studio forms designer. The class inherits Form, so it gets the standard window behaviour.
' It shows no methods, so nothing here fixes an order of calls or an initial value beyond each
' type's default.
Imports System.Data
Imports System.Drawing.Color
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as IContainer, the general interface for holding components; as a class-level field
    ''' with no initialiser, it is Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes each control visible anywhere in the assembly, and WithEvents lets methods
    ''' attach to its events through Handles clauses; every control field is Nothing until an
    ''' instance is assigned.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPupulateDeductorAddress As System.Windows.Forms.CheckBox
    Friend WithEvents chkComputeTDSOnEstimateBasis As System.Windows.Forms.CheckBox
    Friend WithEvents chkGenerateEmployeeID As System.Windows.Forms.CheckBox
    Friend WithEvents chkComputeTdsOnYtoDBasis As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEstablishmentPhNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEstablishmentFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkGovtEstt As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkPrivateEstt As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' FpSpread is the FarPoint spreadsheet control, and the SheetView field below is typed for one
    ''' sheet of such a control; sprDesignation follows the same pairing.
    ''' </summary>
    Friend WithEvents sprDefinedEmpClass As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDefinedEmpClass_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents OptionTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents sprDesignation As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDesignation_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkSHowOtherInfoDetailsInMonthlyPayslip As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmployeePrefix As System.Windows.Forms.TextBox
    Friend WithEvents chkSHowLogoinPayslip As System.Windows.Forms.CheckBox
    Friend WithEvents chkSHowHeadOfficeNameinPayslip As System.Windows.Forms.CheckBox
    Friend WithEvents btnLogo As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents chkHideTanBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDefineWorkStatusList As System.Windows.Forms.ComboBox
    Friend WithEvents btnSetColor As System.Windows.Forms.Button
    Friend WithEvents btnUpdateStatus As System.Windows.Forms.Button
    Friend WithEvents btnAddStatus As System.Windows.Forms.Button
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ColorDialog returns the chosen colour through its Color property once the dialog is shown
    ''' and confirmed.
    ''' </summary>
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents chkShowOvertimeColumn As System.Windows.Forms.CheckBox
    Friend WithEvents chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoNotDeductTDSForAllEmployee As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim at class level declares Private fields, so these are not visible outside the form, and
    ''' each Integer starts at 0 until assigned.
    ''' </summary>
    Dim intComputeOnYtoDBasis As Integer
    Dim intComputeTDSOnEstimateBasis As Integer

    Dim intEstablishmentNature As Integer

    Dim intAutoPopulateCommAddr As Integer

    Dim intAutoPupulateEstablishmentAddr As Integer


    Dim intColorCode As Integer
    Dim i As Integer
    Dim intHideTanBarcode As Integer
    Dim intPopulateHeadOfficeName As Integer
    Dim intShowovertimeColumn As Integer
    Dim intShowLogo As Integer
    Dim intPrintOtherInfoDetailsInMonthlyPayslip As Integer
    Dim intPrintYtoDDetailsInMonthlyPayslip As Integer


    ''' <summary>
    ''' String fields start as Nothing rather than an empty string, so calling a member such as
    ''' Length on one before assignment throws a NullReferenceException.
    ''' </summary>
    Dim strStatus As String
    Dim strColor As String

    Dim strPhotoPathToSave As String
    Dim strLogopath As String
    Dim strPrefix As String

    ''' <summary>
    ''' Color is a structure, so this field starts as Color.Empty rather than Nothing, and its
    ''' IsEmpty property reports True until a colour is assigned.
    ''' </summary>
    Dim clColor As System.Drawing.Color
    ''' <summary>
    ''' These Boolean fields start as False until assigned.
    ''' </summary>
    Dim blnCustomiseListChanged As Boolean
    Dim blnRecruitementDetailChanged As Boolean

    Dim intCustomiseStatus As Integer

    Dim blnBankDetailsChanged As Boolean

    Dim blnLevelChanged As Boolean
    Dim blnDepartmentChanged As Boolean
    Dim blnDesignationChanged As Boolean


End Class
