' Declares, for a Windows form, extra input controls, form-level data state and a constructor that
' builds the controls and then attaches the form as an MDI child of frmTaxProMainForm.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlClient
Imports System.Object
Imports System.Windows.Forms
Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so handler methods can attach through Handles clauses; each field stays
    ''' Nothing until a control is assigned to it.
    ''' </summary>
    Friend WithEvents chkUnregisteredEmployee As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmployeeSrNo As System.Windows.Forms.TextBox
    Friend WithEvents picEmployeeDocuments As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblCostCenterName As System.Windows.Forms.Label
    Friend WithEvents txtCostCenterName As System.Windows.Forms.TextBox
    Friend WithEvents lblCostCenterNo As System.Windows.Forms.Label
    Friend WithEvents txtCostCenterNo As System.Windows.Forms.TextBox
    Friend WithEvents lblProbationDate As System.Windows.Forms.Label
    Friend WithEvents mskProbationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblConfrmationDate As System.Windows.Forms.Label
    Friend WithEvents mskConfirmationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAadhaarNo As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtAadhaarName As System.Windows.Forms.TextBox
    Friend WithEvents chkABRYEligible As System.Windows.Forms.CheckBox

    Dim EmployeeAlreadyExistWithName As New ArrayList 'This array list is used for validating the Employee Name
    Dim EmployeeAlreadyExistWithID As New ArrayList 'This array list is used for validating the unique ID of the Employee
    Dim AllowanceCollection As New ArrayList
    Dim SRNoCollection As New ArrayList
    ''' <summary>
    ''' These adapters, datasets and lists are created empty with the form and hold no rows or items
    ''' until other code fills them.
    ''' </summary>
    Dim adPermission As New SqlDataAdapter
    Dim PayScale As New DataSet
    Dim Permissions As New DataSet
    Dim adCodeGeneration As New SqlDataAdapter
    Dim adDocs As New SqlDataAdapter
    Dim CodeGeneration As New DataSet
    Dim CompanyGradePay As New DataSet
    Dim dsWeeklyOffDefinition As New DataSet
    Public dtTempGrade As New DataTable
    Public dtDocs As New DataTable
    ''' <summary>
    ''' Upper bound 10 gives 11 slots, indexes 0 through 10, each Nothing until set.
    ''' </summary>
    Public rGrade(10) As String

    Public Sub New()
        InitializeComponent()
        ' WinForms throws if the parent form is not an MDI container, so frmTaxProMainForm must
        ' have IsMdiContainer set when this runs.
        Me.MdiParent = frmTaxProMainForm
    End Sub
End Class
