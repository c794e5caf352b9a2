' Prepares the PF attendance register form, shown inside the main form. On load, the form
' optionally copies theme images from another form and fills its filter combos. The financial year
' is copied from the organisation index form. The grid is sized to the form, and the wait cursor
' is shown until loading finishes.
Imports Microsoft.Office.Interop

Partial Public Class frmPFAttendRegister
    Inherits System.Windows.Forms.Form

    Private adBranchList As New SqlClient.SqlDataAdapter
    Private adAllowanceSlab As New SqlClient.SqlDataAdapter
    Private adAllowanceFormulae As New SqlClient.SqlDataAdapter
    Private adTDSToDeduct As New SqlClient.SqlDataAdapter
    Private adPTSlab As New SqlClient.SqlDataAdapter
    Private adOvertimeRate As New SqlClient.SqlDataAdapter
    Private adPayScale As New SqlClient.SqlDataAdapter
    Private adAdvance As New SqlClient.SqlDataAdapter
    Private adLoadInstallMent As New SqlClient.SqlDataAdapter
    Private adArrears As New SqlClient.SqlDataAdapter

    Private BranchList As New DataSet
    Private dsAllowanceSlab As New DataSet
    Private dsAllowanceFormulae As New DataSet
    Private dsTDSToDeduct As New DataSet
    Private dsPTSLab As New DataSet
    Private dsOvertimeRate As New DataSet
    Private dsPayScale As New DataSet
    Private dsAdvance As New DataSet
    Private dsLoanInstallment As New DataSet
    Private dsArrears As New DataSet
    Private dsLeavesOpeningBalance As New DataSet
    Private dsMonthlyTarget As New DataSet

    Dim strPFApplicableAllowance As String = String.Empty

    Dim MsgStatus As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Assigning MdiParent in the constructor makes every new instance open as a child of the
        ' main form's default instance.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmPFAttendRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        ' Theme images are borrowed from controls on frmAttaindenceRegForm rather than loaded
        ' here.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnFillFromComputaion.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            sprPFAttendRegister.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
        End If

        ' The flag stays True only while the combos below are filled and preselected, and is
        ' cleared before the grid is sized.
        blnFormLoad = True

        strFY = frmOrganisationIndex.cboFinancialYear.Text

        cboFinancialYear.Items.Clear()
        cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)

        LoadBranchCombo()

        ' The year list holds the same FinancialYearRange as the index form, so copying its
        ' SelectedIndex selects the same year.
        cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex

        ' Each of these combos must already hold at least one item, or setting index 0 throws.
        cboBranch.SelectedIndex = 0
        cboClass.SelectedIndex = 0
        cboDepartment.SelectedIndex = 0
        cboWorkingAT.SelectedIndex = 0
        cboMonth.SelectedIndex = 0
        lblStatus.Visible = False

        blnFormLoad = False

        '--- Width and Height resize as far as found ---

        sprPFAttendRegister.Width = Me.Width - 70
        ' Sized once at load with fixed margins: a 1000×700 form with a 100-high Panel1 gives a
        ' 930×550 grid.
        sprPFAttendRegister.Height = Me.Height - Panel1.Height - 50

        Me.Cursor = Cursors.Default
    End Sub

End Class
