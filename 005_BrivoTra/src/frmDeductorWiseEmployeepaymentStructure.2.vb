' Holds the per-instance state of an MDI child form: SqlDataAdapter fields paired by name with
' DataSet fields, standalone DataTables, ArrayLists, a few scalar flags and counters, and a
' constructor that builds the designer controls and then attaches the form to the main MDI window.
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports Microsoft.VisualBasic.FileIO
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    Dim dblGrossSalaryForOvertimeFormula As Double = 0.0
    Dim intCompOffColumn As Integer = 0
    ''' <summary>
    ''' One black LineBorder is created per form instance, so every cell that uses it shares the
    ''' same object.
    ''' </summary>
    Dim SprCellBorder As LineBorder = New LineBorder(Color.Black)
    Dim lstLoanMonthList As New ListBox
    ''' <summary>
    ''' These ArrayLists are untyped and store items as Object, so readers must cast each item back.
    ''' </summary>
    Dim Allowances As New ArrayList
    Dim Deductions As New ArrayList
    Dim PTAllowances As New ArrayList
    Dim LeaveEncashmentAllowances As New ArrayList
    Dim ESICAllowances As New ArrayList
    ''' <summary>
    ''' The parameterless SqlDataAdapter has no SelectCommand, so each adapter needs a command and
    ''' connection before Fill is called.
    ''' </summary>
    Dim adBranchList As New SqlDataAdapter
    Dim adAllowanceSlab As New SqlDataAdapter
    Dim adAllowanceFormulae As New SqlDataAdapter
    Dim adTDSToDeduct As New SqlDataAdapter
    Dim adPTSlab As New SqlDataAdapter
    Dim adOvertimeRate As New SqlDataAdapter
    Dim adPayScale As New SqlDataAdapter
    Dim adAdvance As New SqlDataAdapter
    Dim adLoadInstallMent As New SqlDataAdapter
    Dim adArrears As New SqlDataAdapter
    Dim BranchList As New DataSet
    Dim dsAllowanceSlab As New DataSet
    Dim dsAllowanceFormulae As New DataSet
    Dim dsTDSToDeduct As New DataSet
    Dim dsPTSLab As New DataSet
    Dim dsOvertimeRate As New DataSet
    Dim dsPayScale As New DataSet
    Dim dsAdvance As New DataSet
    Dim dsLoanInstallment As New DataSet
    Dim dsArrears As New DataSet
    Dim dsLeavesOpeningBalance As New DataSet
    Dim dsMonthlyTarget As New DataSet
    Dim adEmployee As New SqlDataAdapter
    Dim dsEmployee As New DataSet
    Dim adAttendanceAllowance As New SqlDataAdapter
    Dim dsAttendanceAllowance As New DataSet
    Dim dsLeaveSchema As New DataSet
    Dim dsLeaveUtilised As New DataSet
    Dim dsLeaveEncashment As New DataSet
    Dim dsSalaryStructure As New DataSet
    Dim adLeaveSchema As New SqlDataAdapter
    Dim adLeaveUtilised As New SqlDataAdapter
    Dim adLeaveEncashment As New SqlDataAdapter
    Dim adSalHiddenCols As New SqlDataAdapter
    ''' <summary>
    ''' These DataTables start with no columns or rows.
    ''' </summary>
    Dim dtADDetails As New DataTable
    Dim dtLastMonthSalary As New DataTable
    Dim dtHiddenCols As New DataTable
    Dim dsSalaryDetails As New DataSet
    Dim daSalaryDetails As New SqlDataAdapter
    Dim blnSalaryInstanceForESICFund As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first. Setting MdiParent through My.Forms uses or creates the
    ''' default main form instance, and throws unless that form has IsMdiContainer set to True.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = My.Forms.frmTaxProMainForm
    End Sub

End Class
