' Prepares a form for a master roll and wages register. It holds form-level data adapters and
' datasets for branch, allowance, tax, shift and layout data. On load it shows a wait cursor,
' calls loadfromComputation and optionally applies a colour theme. It then fills shift details for
' the current deductor, reads the spread layout settings and sets up the filter combos under the
' shared blnFormLoad flag. Finally it sizes both grids to the form.
Imports System.Data.SqlClient
Partial Public Class frmMasterRollCumWagesRegister
    Inherits System.Windows.Forms.Form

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
    Dim strPFApplicableAllowance As String = System.String.Empty
    Dim MsgStatus As Boolean = False
    Dim daShiftdet As New SqlDataAdapter
    Dim dsShiftdet As New DataSet
    Dim dsReportStructure As New DataSet
    Dim adReportStructure As New SqlDataAdapter


    ''' <summary>
    ''' Sets the form's MDI parent to frmTaxProMainForm, so the form opens as a child of that
    ''' window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmMasterRollCumWagesRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        loadfromComputation()

        ' The theme borrows background images from controls on frmAttaindenceRegForm instead of
        ' holding its own.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnSaveSetting.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' blnFormLoad stays True while the combos below get their starting values, and goes back
        ' to False once they are all set.
        blnFormLoad = True

        StrSql = Nothing
        ' The left join keeps employees with no matching shift, and their shift times come back
        ' null. Matching on DeductorAssesseeNo as well keeps shift codes from other deductors out.
        StrSql = "select A.EmployeeID, A.RotationID,B.InTime,B.OutTime,B.HalfDayIn,B.HalfDayOut,B.LunchTimeFrom,B.LunchTimeTo,B.WeekDayOff1 from EmployeeShiftDetails as A Left Join ShiftMaster as B on A.ShiftCode = B.ShiftCode And B.DeductorAssesseeNo = A.DeductorAssesseeNo where A.DeductorAssesseeNo = @DeductorAssesseeNo"
        daShiftdet = New SqlDataAdapter(StrSql, cnTpForms)
        daShiftdet.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo.ToString)
        ' Clear removes any rows already in the dataset, so Fill does not append to them.
        dsShiftdet.Clear()
        daShiftdet.Fill(dsShiftdet, "ShiftDetails")

        StrSql = "Select * From [Spread Settings] Where DeductorAssesseeNo = @DeductorAssesseeNo"
        adReportStructure = New SqlDataAdapter(StrSql, cnTpForms)
        adReportStructure.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo.ToString)
        adReportStructure.Fill(dsReportStructure, "SpreadSettings")
        SpreadSettingLoad()

        ' The year list, its selected index and strFY are all copied from frmOrganisationIndex, so
        ' this form starts on the same financial year.
        strFY = frmOrganisationIndex.cboFinancialYear.Text
        cboFinancialYear.Items.Clear()
        cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)

        chkAttendSheet.Checked = True
        LoadBranchCombo()
        cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
        ' Setting SelectedIndex to 0 needs each combo to hold at least one item. Otherwise it
        ' throws ArgumentOutOfRangeException.
        cboBranch.SelectedIndex = 0
        cboClass.SelectedIndex = 0
        cboDepartment.SelectedIndex = 0
        cboWorkingAT.SelectedIndex = 0
        cboMonth.SelectedIndex = 0
        blnFormLoad = False

        ' Grid size follows the form. For example, a 1000×700 form with a 100-high Panel1 gives
        ' 930×550 grids.
        sprMasterCumWagReg.Width = (Me.Width) - 70
        sprMasterCumWagReg.Height = (Me.Height) - Panel1.Height - 50
        fpSalarySheet.Width = (Me.Width) - 70
        fpSalarySheet.Height = (Me.Height) - Panel1.Height - 50
        ' The spread settings are read again after the grids are sized and are then applied a
        ' second time.
        StrSql = "Select * From [Spread Settings] Where DeductorAssesseeNo = @DeductorAssesseeNo"
        adReportStructure = New SqlDataAdapter(StrSql, cnTpForms)
        adReportStructure.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo.ToString)
        adReportStructure.Fill(dsReportStructure, "SpreadSettings")
        SpreadSettingLoad()
        Me.Cursor = Cursors.Default
    End Sub

End Class
