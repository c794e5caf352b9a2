' Runs an MIS report form inside the main MDI window. On load it fills the organisation, year and
' branch pickers, reads the selected organisation's financial-year month range, and caches that
' organisation's report structure and grouping settings in the form-level datasets.
' FormDisplaySetting then styles the header, button and dialog panels with one shared background
' image and hides every filter control, leaving a report routine to reveal only the filters it
' uses. ReportHeaderPanelSetting centres a heading above the grid. The organisation chosen while
' the form is open lives in SelectedDeductorID and SelectedDeductorAssesseeNo, and these are
' written back to the global ids when the form closes.
Imports System
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports FarPoint.Win.Spread.Model

Partial Public Class frmMISReportNew
  Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Each dataset has a matching adapter. The structure and grouping pairs are filled in Load,
   ''' keyed by the organisation's assessee number.
   ''' </summary>
   Dim dsReportStructure As New DataSet
   Dim adReportStructure As New SqlDataAdapter
   Dim dsReportGrouping As New DataSet
   Dim adReportGrouping As New SqlDataAdapter
   Dim dsAllowance As New DataSet
   Dim adAllowance As New SqlDataAdapter
   Dim dsPayScale As New DataSet
   Dim adPayScale As New SqlDataAdapter
   Dim dsLeaves As New DataSet
   Dim adLeaves As New SqlDataAdapter
   Dim dtEmp As New DataTable
   ''' <summary>
   ''' One border object is created per form instance, so cells that need it can share it.
   ''' </summary>
   Dim SprCellBorder As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))

   Public Sub New()
      InitializeComponent()
      ' The form opens as a child of the main window rather than as a separate top-level window.
      Me.MdiParent = frmTaxProMainForm
   End Sub

   ''' <summary>
   ''' Whatever the Selected values hold at close becomes the current organisation again, because
   ''' they are copied back into the globals here.
   ''' </summary>
   Private Sub frmMISReportNew_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
      intDeductorId = SelectedDeductorID
      intDeductorAssesseeNo = SelectedDeductorAssesseeNo
   End Sub

   Private Sub frmMISReportNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

      ' Any error jumps to L1, which logs it and resumes at L0. The remaining setup steps after
      ' the failing one are then skipped, but the reader is still closed and the cursor is reset.
      On Error GoTo L1
      If blnApplyColorTheme = True Then
         Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
         Me.BackgroundImageLayout = ImageLayout.Stretch
         Panel6.BackgroundImage = Me.BackgroundImage
         Panel6.BackgroundImageLayout = ImageLayout.Stretch
      End If

      lblDeductorName.Text = frmOrganisationIndex.lblOrganisationName.Text
      ' Centres the label horizontally. For example, with a form width of 1000 and a label width
      ' of 200, the label's x becomes 400.
      lblDeductorName.Location = New Point((Me.Size.Width / 2) - (lblDeductorName.Size.Width / 2), lblDeductorName.Location.Y)
      cboOrganizationName.Location = New Point((Me.Size.Width / 2) - (cboOrganizationName.Size.Width / 2), cboOrganizationName.Location.Y)

      ' The bonus payment menu is shown only for the three listed licence numbers or the one
      ' listed user id.
      If LicenseTPCRN = "1559821910" Or LicenseTPCRN = "1548951908" Or LicenseTPCRN = "1512381907" Or LicenseUserId = "sales@vendor.example" Then
         BonusPaymentSheetToolStripMenuItem.Visible = True
      Else
         BonusPaymentSheetToolStripMenuItem.Visible = False
      End If

      ' Snapshots the current globals at open time, so the values written back in FormClosing
      ' start from the same organisation.
      SelectedDeductorID = intDeductorId
      SelectedDeductorAssesseeNo = intDeductorAssesseeNo

      StrSql = "Select DeductorId, AssesseeNo, FirstName, MiddleName, LastName From [DeductorInfo] "
      ' ADMIN sees every organisation. Other users see only the assessee numbers granted to them
      ' in [User Permissions], matched on their upper-cased login name.
      If UCase(strLoginUserName) = "ADMIN" Then
         StrSql = StrSql & ""
      Else
         StrSql = StrSql & " Where AssesseeNo In (Select Distinct DeductorAssesseeNo From [User Permissions] Where Upper(UserID)=@UserID)"
      End If
      StrSql = StrSql & " Order By FirstName"

      CheckDatabaseConnection()

      sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
      sqlCmdTPForms.CommandTimeout = 0
      sqlCmdTPForms.Parameters.AddWithValue("@UserID", UCase(strLoginUserName) & "")

      sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
      ' The arrays are filled in step with cboOrganizationName, so combo position i maps to
      ' DeductorId(i) and DeductorAssesseeNo(i).
      ReDim DeductorId(frmOrganisationIndex.lstAssesseeDisplay.Items.Count)
      ReDim DeductorAssesseeNo(frmOrganisationIndex.lstAssesseeDisplay.Items.Count)
      Dim lngYear As Long
      Dim i As Integer = 0
      Dim intSelectedIndex = 0
      If sqlReaderTPForms.HasRows Then
         Do While sqlReaderTPForms.Read()
            DeductorId(i) = sqlReaderTPForms.Item("DeductorId")
            DeductorAssesseeNo(i) = sqlReaderTPForms.Item("AssesseeNo")
            ' Remembers the combo position of the current organisation. If no row matches, the
            ' index stays 0 and the first organisation is selected.
            If SelectedDeductorID = sqlReaderTPForms.Item("DeductorId") Then
               intSelectedIndex = i
            End If
            ' The three name parts are joined with tabs, and a null middle or last name becomes an
            ' empty string.
            cboOrganizationName.Items.Add(sqlReaderTPForms.Item("FirstName").ToString + vbTab + IIf(IsDBNull(sqlReaderTPForms.Item("MiddleName")) = True, "", sqlReaderTPForms.Item("MiddleName")) + vbTab + IIf(IsDBNull(sqlReaderTPForms.Item("LastName")) = True, "", sqlReaderTPForms.Item("LastName")))
            i = i + 1
         Loop
      End If
      sqlReaderTPForms.Close()

      sqlCmdTPForms = Nothing
      If cboOrganizationName.Items.Count > 0 Then cboOrganizationName.SelectedIndex = intSelectedIndex

      ' These defaults stay in force when no financial-year range row is found for the
      ' organisation.
      blnExcludeFraction = False
      strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text
      strMonthStart = "01"
      strMonthEnd = "Month End"
      MonthStartStatus = 1


      ' Takes the first four characters of the financial year, so "2023-24" becomes "2023". The
      ' descending order makes the first row read the most recent setting no later than that year.
      StrSql = "Select StartingYear,MonthStartFrom,MonthEndAT,MonthOF From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear<=@FinancialYear Order By FinancialYear DESC"

      CheckDatabaseConnection()

      sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)

      sqlCmdTPForms.CommandTimeout = 0
      sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(strFinancialYear, 4))

      sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
      If sqlReaderTPForms.Read() Then
         strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")) = True, "01", sqlReaderTPForms("MonthStartFrom"))
         strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")) = True, "Month End", sqlReaderTPForms("MonthEndAT"))
         ' A null MonthOF falls back to MonthStart.From_Cureent_Month.
         MonthStartStatus = IIf(IsDBNull(sqlReaderTPForms("MonthOF")) = True, MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
         ' Only "MAR" in the first column gives a March start; any other value, including null,
         ' gives APR. When no row is found, strFYStartMonth keeps its earlier value.
         If IIf(IsDBNull(sqlReaderTPForms(0)) = True, "", sqlReaderTPForms(0)) = "MAR" Then
            strFYStartMonth = "MAR"
         Else
            strFYStartMonth = "APR"
         End If
      End If
      sqlReaderTPForms.Close()
      StrSql = Nothing
      sqlCmdTPForms = Nothing

      ' Lists each year from 2006 through the current year. Selecting index 0 therefore preselects
      ' 2006.
      For lngYear = 2006 To Microsoft.VisualBasic.Year(Today) Step 1
         cboYear.Items.Add(lngYear)
      Next

      cboYear.DropDownStyle = ComboBoxStyle.DropDownList
      cboYear.SelectedIndex = 0

      ' When payroll attendance is active, toolstrip items 2 to 4 are hidden by position, so
      ' reordering the toolstrip changes which buttons disappear.
      If PayrollAttendanceActivated = True Then
         ToolStrip1.Items(2).Visible = False
         ToolStrip1.Items(3).Visible = False
         ToolStrip1.Items(4).Visible = False
      End If

      ' Branch names come from the sub-branch sheet when it is visible, otherwise from the main
      ' branch sheet. Blank and duplicate names are skipped.
      If frmOrganisationIndex.sprSubBranchDetails.Visible = True Then
         For LoopIndex As Integer = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
            If Trim(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(LoopIndex, 0).Text) <> "" And Not cboBranch.Items.Contains(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(LoopIndex, 0).Text) Then
               ' Non-admin users get only the branches that have a PermittedBranch row for this
               ' organisation. Quotes are doubled for the Select filter expression, so O'Neil
               ' becomes O''Neil.
               If UCase(strLoginUserName) <> "ADMIN" And PermittedBranch.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Branchpermitted='" & Replace(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(LoopIndex, 0).Text, "'", "''") & "'").Length = 0 Then
                  Continue For
               Else
                  cboBranch.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(LoopIndex, 0).Text)
               End If
            End If
         Next LoopIndex
      Else
         For LoopIndex As Integer = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
            If Trim(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(LoopIndex, 0).Text) <> "" And Not cboBranch.Items.Contains(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(LoopIndex, 0).Text) Then
               If UCase(strLoginUserName) <> "ADMIN" And PermittedBranch.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Branchpermitted='" & Replace(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(LoopIndex, 0).Text, "'", "''") & "'").Length = 0 Then
                  Continue For
               Else
                  cboBranch.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(LoopIndex, 0).Text)
               End If
            End If
         Next LoopIndex
      End If
      ' "All Branches" is inserted after filling so it is always item 0. Setting the index to -1
      ' leaves nothing selected.
      cboBranch.Items.Insert(0, "All Branches")
      cboBranch.SelectedIndex = -1
      ' The branch picker takes the employee picker's position, so the two occupy the same spot on
      ' screen.
      lblBranch.Location = lblEmployee_Deductee.Location
      cboBranch.Location = cboEmp_Ded_Purchaser.Location

      ' Clears the row filters left over from any earlier report before a new one is built.
      intRowFilterDeductee = Nothing
      intRowFilterResult = Nothing
      intRowFilterOtherClient = Nothing
      intRowFilterSalaryIncrement = Nothing
      intRowFilterTransaction = Nothing

      ' Fill adds rows into the named tables of the form-level datasets, which stay available for
      ' the rest of the form's life.
      StrSql = "Select * From [Report Structure Settings] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
      CheckDatabaseConnection()
      adReportStructure = New SqlDataAdapter(StrSql, cnTpForms)
      adReportStructure.Fill(dsReportStructure, "ReportStructureSettings")

      StrSql = "Select * From [Report Grouping Conditions] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
      CheckDatabaseConnection()
      adReportGrouping = New SqlDataAdapter(StrSql, cnTpForms)
      adReportGrouping.Fill(dsReportGrouping, "ReportGrouping")

      Call SetMenuIndex()

' Cleanup shared by the normal and error paths. The reader is closed only if one was ever
' assigned.
L0:
      StrSql = Nothing
      sqlCmdTPForms = Nothing
      If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()

      Me.Cursor = Cursors.Default
      Exit Sub
L1:
      Me.Cursor = Cursors.Default
      ' Logs the error under the name frmMISReports_Load before resuming at the cleanup.
      Call LogError(Err.Description, "frmMISReports_Load", True)
      Resume L0
   End Sub

   Private Sub FormDisplaySetting()

      ' Once the header and grid are both visible, the styling is not redone and the filters are
      ' not hidden or cleared again.
      If pnlHeader.Visible = True And sprReport.Visible = True Then
         Exit Sub
      End If

      ' The shared button image is taken from another form's button, so this form matches its
      ' look.
      BackImage = frmAttaindenceRegForm.Button6.BackgroundImage

      pnlHeader.Visible = True
      btnClose.Visible = True
      Panel5.Visible = True

      btnCustomize.BackgroundImage = BackImage
      btnCustomize.BackgroundImageLayout = ImageLayout.Stretch

      btnPrint.BackgroundImage = BackImage
      btnPrint.BackgroundImageLayout = ImageLayout.Stretch

      btnExport1.BackgroundImage = BackImage
      btnExport1.BackgroundImageLayout = ImageLayout.Stretch

      btnFormat.BackgroundImage = BackImage
      btnFormat.BackgroundImageLayout = ImageLayout.Stretch

      butPrintSetting.BackgroundImage = BackImage
      butPrintSetting.BackgroundImageLayout = ImageLayout.Stretch

      btnSaveSettings.BackgroundImage = BackImage
      btnSaveSettings.BackgroundImageLayout = ImageLayout.Stretch

      pnlHeader.BackgroundImage = BackImage
      pnlHeader.BackgroundImageLayout = ImageLayout.Stretch

      Panel2.BackgroundImage = BackImage
      Panel2.BackgroundImageLayout = ImageLayout.Stretch

      sprReport_Sheet1.GrayAreaBackColor = Color.LightCyan

      pnlReportGroupingCriteria.BackgroundImage = Me.BackgroundImage
      pnlReportGroupingCriteria.BackgroundImageLayout = ImageLayout.Stretch
      ' Centres the grouping panel over the report grid, both horizontally and vertically.
      pnlReportGroupingCriteria.Location = New Point(sprReport.Width / 2 - pnlReportGroupingCriteria.Width / 2, sprReport.Height / 2 - pnlReportGroupingCriteria.Height / 2)
      btnSaveG.BackgroundImage = BackImage
      btnSaveG.BackgroundImageLayout = ImageLayout.Stretch
      btnCLoseGruping.BackgroundImage = BackImage
      btnCLoseGruping.BackgroundImageLayout = ImageLayout.Stretch

      pnlFormatCells.BackgroundImage = Me.BackgroundImage
      pnlFormatCells.BackgroundImageLayout = ImageLayout.Stretch
      ' The format panel is centred horizontally on the form and keeps its designed vertical
      ' position.
      pnlFormatCells.Location = New Point(Me.Width / 2 - pnlFormatCells.Width / 2, pnlFormatCells.Location.Y)
      btnFormatOK.BackgroundImage = BackImage
      btnFormatOK.BackgroundImageLayout = ImageLayout.Stretch
      btnFormatClose.BackgroundImage = BackImage
      btnFormatClose.BackgroundImageLayout = ImageLayout.Stretch

      pnlCustomize.Location = New Point((Me.Size.Width / 2) - (pnlCustomize.Size.Width / 2), pnlCustomize.Location.Y)
      pnlCustomize.BackgroundImage = Me.BackgroundImage
      pnlCustomize.BackgroundImageLayout = ImageLayout.Stretch
      btbApplyReportSettings.BackgroundImage = BackImage
      btbApplyReportSettings.BackgroundImageLayout = ImageLayout.Stretch
      btnExitReportSettings.BackgroundImage = BackImage
      btnExitReportSettings.BackgroundImageLayout = ImageLayout.Stretch

      pnlPrintSetting.Location = New Point((Me.Size.Width / 2) - (pnlCustomize.Size.Width / 2), pnlCustomize.Location.Y)
      pnlPrintSetting.BackgroundImage = Me.BackgroundImage
      pnlPrintSetting.BackgroundImageLayout = ImageLayout.Stretch
      cmdOk.BackgroundImage = BackImage
      cmdOk.BackgroundImageLayout = ImageLayout.Stretch
      btnPrintCancel.BackgroundImage = BackImage
      btnPrintCancel.BackgroundImageLayout = ImageLayout.Stretch

      ' Hides every filter control and clears the date range, so each report routine shows only
      ' the filters it uses. The include-left-employee box is shown but starts unchecked.
      filterPanel.Visible = False
      lblEmployee_Deductee.Visible = False
      cboEmp_Ded_Purchaser.Visible = False
      lblMonth.Visible = False
      cboMonth.Visible = False
      lblYear.Visible = False
      cboYear.Visible = False
      lblPeriod.Visible = False
      cboPeriod.Visible = False
      lblBranch.Visible = False
      cboBranch.Visible = False
      pnlLeftJoin.Visible = False
      mskFromDate.Text = ""
      mskToDate.Text = ""
      chkIncludeLeftEmployee.Visible = True
      chkIncludeLeftEmployee.Checked = False
   End Sub

   Private Sub ReportHeaderPanelSetting(ByVal ReportHeadingText As String)
      lblHeading.Text = ReportHeadingText
      ' Centring runs after the text is set, so it uses the label's width at that moment.
      lblHeading.Location = New Point(Me.Size.Width / 2 - lblHeading.Size.Width / 2, lblHeading.Location.Y)
   End Sub

End Class
