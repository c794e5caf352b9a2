' Prepares the MIS report screen when the form loads. It reads the deductor's financial-year month
' settings, fills the year and branch pickers, and stacks every result grid in one spot with only
' sprResult showing. It also loads the report structure and grouping settings into datasets.
' FormSettings runs first: it maximizes the form, optionally applies background images taken from
' frmAttaindenceRegForm, and overlays the condition panels. Any error is logged, and control
' resumes at a cleanup label that releases the command and any open reader before restoring the
' cursor.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmMISReports
    Inherits System.Windows.Forms.Form

#Region "Form Load Settings"
    ''' <summary>
    ''' Any failure jumps to L1, which logs it and resumes at L0, so the steps after the failing one
    ''' are skipped and the form can open with controls only partly filled.
    ''' </summary>
    Private Sub frmMISReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1
        ' FormSettings runs before anything else, so the condition panels are already overlaid and
        ' the sprResult columns hidden before the grids are placed below.
        Call FormSettings()

        sprSalaryIncrementDetails.Width = MaxWidth - (TreeView1.Width + 10 + 20)

        cboSalaryMonth.Items.Clear()
        blnExcludeFraction = False

        ' Only the first four characters of this text are sent as the query parameter, so a
        ' selected year whose text starts with "2023" is compared as "2023".
        strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text

        ' These defaults stay in force when no range row is found for the deductor.
        strMonthStart = "01"
        strMonthEnd = "Month End"
        MonthStartStatuas = 1

        ' Rows for years up to the selected one are sorted newest first, and only the first row is
        ' read, so the latest settings in force for that year win.
        StrSql = "Select StartingYear,MonthStartFrom,MonthEndAT,MonthOF From [Deductor FY Range Info]" & _
        " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear<=@FinancialYear Order By FinancialYear DESC"

        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(strFinancialYear, 4))
        ' A timeout of 0 lets the query run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()

        If sqlReaderTPForms.Read() Then
            ' Each NULL column falls back to the same default set above. A StartingYear that is
            ' NULL or anything other than "MAR" gives "APR". If no row is read, strFYStartMonth
            ' keeps its earlier value.
            strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")), "01", sqlReaderTPForms("MonthStartFrom"))
            strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")), "Month End", sqlReaderTPForms("MonthEndAT"))
            MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms("MonthOF")), MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
            If IIf(IsDBNull(sqlReaderTPForms("StartingYear")), "", sqlReaderTPForms("StartingYear")) = "MAR" Then
                strFYStartMonth = "MAR"
            Else
                strFYStartMonth = "APR"
            End If
        End If

        ' The reader is closed here so the later adapter fills on the same connection are not
        ' blocked by an open reader.
        sqlReaderTPForms.Close()

        StrSql = Nothing
        sqlCmdTPForms = Nothing

        cboTransactionFY.Items.Clear()
        ' The list is the same one the index form uses, and its selected index is copied, so both
        ' forms must hold the years in the same order.
        cboTransactionFY.Items.AddRange(frmOrganisationIndex.FinancialYearRange)

        cboTransactionFY.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex

        ' cboFY lists each calendar year from 2006 through the current year; for example, 20
        ' entries when the current year is 2025.
        Dim currentYearInteger As Long = Year(Today)
        For intfinancialyear As Long = 2006 To currentYearInteger
            cboFY.Items.Add(intfinancialyear)
        Next
        cboFY.DropDownStyle = ComboBoxStyle.DropDownList

        TreeView1.Nodes(0).Expand()
        ' Count is read again on each call, so the four calls remove the last four top-level nodes
        ' one after another.
        If PayrollAttendanceActivated = True Then
            TreeView1.Nodes(TreeView1.Nodes.Count - 1).Remove()
            TreeView1.Nodes(TreeView1.Nodes.Count - 1).Remove()
            TreeView1.Nodes(TreeView1.Nodes.Count - 1).Remove()
            TreeView1.Nodes(TreeView1.Nodes.Count - 1).Remove()
        End If

        ' The sub-branch grid supplies the names when it is visible; otherwise the main branch
        ' grid does. The two loops are otherwise identical.
        If frmOrganisationIndex.sprSubBranchDetails.Visible = True Then
            For M As Integer = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                ' Blank names and duplicates are skipped. Users other than ADMIN (compared
                ' case-insensitively) only get branches with a PermittedBranch row for this
                ' deductor. Apostrophes are doubled so a name containing one does not break the
                ' filter expression.
                If Trim(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(M, 0).Text) <> "" And Not cboBranch.Items.Contains(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(M, 0).Text) Then
                    If UCase(strLoginUserName) <> "ADMIN" And PermittedBranch.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Branchpermitted='" & Replace(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(M, 0).Text, "'", "''") & "'").Length = 0 Then
                        Continue For
                    End If
                    cboBranch.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(M, 0).Text)
                End If
            Next
        Else
            For M As Integer = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                If Trim(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(M, 0).Text) <> "" And Not cboBranch.Items.Contains(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(M, 0).Text) Then
                    If UCase(strLoginUserName) <> "ADMIN" And PermittedBranch.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Branchpermitted='" & Replace(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(M, 0).Text, "'", "''") & "'").Length = 0 Then
                        Continue For
                    End If
                    cboBranch.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(M, 0).Text)
                End If
            Next
        End If

        ' The catch-all entry is inserted at the top only after the real branches are added, and
        ' it is selected as the default.
        cboBranch.Items.Insert(0, "All Branches")
        cboBranch.SelectedIndex = 0

        ' Every grid shares sprResult's position, and only one of them is visible at a time;
        ' below, sprResult is the one shown.
        sprDeductee.Location = sprResult.Location
        sprTransactionDetails.Location = sprResult.Location
        sprTransactionDetails.Location = sprResult.Location
        sprSalaryIncrementDetails.Location = sprResult.Location
        sprOtherClient.Location = sprResult.Location

        sprDeductee.Visible = False
        sprSalaryIncrementDetails.Visible = False
        sprTransactionDetails.Visible = False
        sprOtherClient.Visible = False
        sprResult.Visible = True

        sprResult_Sheet1.Columns(1).ResetCellType()

        lblReportHeading.Text = "Branchwise Employee List"
        pnlEmployeeConditions.Visible = False
        pnlTransferCondition.Visible = False
        pnlDeducteeCondition.Visible = False

        ' The filter state of each grid is cleared, so the form starts with no filter applied.
        intRowFilterDeductee = Nothing
        intRowFilterResult = Nothing
        intRowFilterOtherClient = Nothing
        intRowFilterSalaryIncrement = Nothing
        intRowFilterTransaction = Nothing

        ' The structure and grouping settings for this deductor are loaded into named tables of
        ' their datasets for later report building.
        StrSql = "Select * From [Report Structure Settings] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
        adReportStructure = New SqlDataAdapter(StrSql, cnTpForms)
        adReportStructure.Fill(dsReportStructure, "ReportStructureSettings")

        StrSql = "Select * From [Report Grouping Conditions] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
        adReportGrouping = New SqlDataAdapter(StrSql, cnTpForms)
        adReportGrouping.Fill(dsReportGrouping, "ReportGrouping")

        Panel4.BackColor = Color.Transparent
        ' Panel4 fills the width to the right of the tree less a 30-pixel margin; for example, a
        ' MaxWidth of 1366 and a tree 250 wide give 1086, and the grids get 1076. Every grid takes
        ' the same size, so switching between them does not change the layout.
        Panel4.Width = (MaxWidth - (TreeView1.Width + 10 + 20))
        sprSalaryIncrementDetails.Width = Panel4.Width - 10
        sprResult.Size = sprSalaryIncrementDetails.Size
        sprDeductee.Size = sprSalaryIncrementDetails.Size
        sprTransactionDetails.Size = sprSalaryIncrementDetails.Size
        sprOtherClient.Size = sprSalaryIncrementDetails.Size

        sprSalaryIncrementDetails_Sheet1.GrayAreaBackColor = Color.Transparent
        sprResult_Sheet1.GrayAreaBackColor = Color.Transparent
        sprDeductee_Sheet1.GrayAreaBackColor = Color.Transparent
        sprTransactionDetails_Sheet1.GrayAreaBackColor = Color.Transparent
        sprOtherClient_Sheet1.GrayAreaBackColor = Color.Transparent

        ' The checkbox is aligned to Panel4's right edge and placed 20 pixels above it.
        chkIncludeLeftEmployee.Location = New System.Drawing.Point(Panel4.Location.X + Panel4.Width - chkIncludeLeftEmployee.Width, Panel4.Location.Y - 20)
' Cleanup point reached on both the normal path and the error path.
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing

        ' Reached on both the normal and the error path, so the reader may already be closed or never created.
        If sqlReaderTPForms IsNot Nothing AndAlso sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub

' The error is logged with the routine's name. Resume L0 then clears the error and runs the
' cleanup.
L1:
        Me.Cursor = Cursors.Default
        Call LogError(Err.Description, "frmMISReports_Load", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Sets window state, optional theme images, the deductor name label, the panel layout and the
    ''' sprResult column options. It is called from Load before the data is read.
    ''' </summary>
    Private Sub FormSettings()
        Me.WindowState = FormWindowState.Maximized

        ' When theming is on, each control copies a background image from buttons on
        ' frmAttaindenceRegForm: Button5 for the form and group boxes, btnbackGround for the
        ' panels, and Button6 for the buttons.
        If blnApplyColorTheme = True Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch

            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage

            pnlDeducteeCondition.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            pnlDeducteeCondition.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            pnlTransferCondition.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            pnlEmployeeConditions.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage

            btnExport1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            butExportII.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Button1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            butPrintSetting.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCustomizeReportStructure.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btbApplyReportSettings.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnExitReportSettings.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnSaveG.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCLoseGruping.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Button2.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Button3.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnFormat.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

            grpReportSettings.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            grpReportGroupingCriteria.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            grpReportGroupingCriteria.BackgroundImageLayout = ImageLayout.Stretch
            grpReportSettings.BackgroundImageLayout = ImageLayout.Stretch
            grpPrintSetting.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            grpPrintSetting.BackgroundImageLayout = ImageLayout.Stretch
            grpReportSettings.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage

            cmdOk.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrintCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Button4.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

        End If

        ' Ampersands are doubled so the label shows them literally instead of treating them as
        ' mnemonic markers. The name parts are joined with single spaces, so an empty middle name
        ' leaves two spaces.
        lblDeductorName.Text = Replace(frmOrganisationIndex.txtFirstName.Text & " " & frmOrganisationIndex.txtMiddleName.Text & " " & frmOrganisationIndex.txtLastName.Text, "&", "&&")

        pnlEmployeeConditions.BorderStyle = BorderStyle.None
        pnlTransferCondition.BorderStyle = BorderStyle.None
        pnlDeducteeCondition.BorderStyle = BorderStyle.None

        ' The transfer and deductee panels take the employee panel's location and size, so all
        ' three occupy one slot; Load then hides all of them.
        pnlTransferCondition.Location = pnlEmployeeConditions.Location
        pnlTransferCondition.Size = pnlEmployeeConditions.Size
        pnlDeducteeCondition.Location = pnlEmployeeConditions.Location
        pnlDeducteeCondition.Size = pnlEmployeeConditions.Size

        ' Columns 1 and 21 of the result grid are hidden, and column 12 gets an auto filter.
        sprResult_Sheet1.Columns(1).Visible = False
        sprResult_Sheet1.Columns(21).Visible = False
        sprResult_Sheet1.Columns(12).AllowAutoFilter = True
        cboBranch.Visible = True
    End Sub
#End Region

End Class
