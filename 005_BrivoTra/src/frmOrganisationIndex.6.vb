' Sets up the organisation index form. On load it fills the financial-year and search controls,
' picks a company-list filter from feature flags and reads the group name. It also hides buttons
' and main-menu items according to licence and feature settings. When feature 6 is present,
' Ctrl+Alt with R, U or L sets varRUSDA and then calls LoadCompanyList to re-filter the list, and
' F12 opens the about box. Load runs with a wait cursor and blnFormLoadInprogress set, and its
' cleanup block resets both even after a logged error.
Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reapplied on each activation so the form is filled and maximised again after another window
    ''' had focus.
    ''' </summary>
    Private Sub frmOrganisationIndex_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Dock = DockStyle.Fill
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmOrganisationIndex_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F12 is handled first and exits, so it works whatever modifiers are held.
            Case Keys.F12
                frmAbout.DefInstance.ShowDialog()
                Exit Sub
        End Select
        Select Case e.Modifiers
            ' Only the exact Ctrl+Alt combination matches; adding Shift makes the modifiers differ
            ' and nothing happens.
            Case Keys.Control Or Keys.Alt
                ' Feature IDs are stored encrypted, so the plain ID is encrypted before matching;
                ' with no matching row the shortcuts do nothing.
                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString((6).ToString()) & "'").Length > 0 Then
                    Select Case e.KeyCode
                        Case Keys.R
                            ' varRUSDA has to be set before LoadCompanyList runs, because the
                            ' reload uses the new filter.
                            varRUSDA = RUSDA.Show_R
                            LoadCompanyList()
                        Case Keys.U
                            varRUSDA = RUSDA.Show_U
                            LoadCompanyList()
                        Case Keys.L
                            varRUSDA = RUSDA.Show_A
                            LoadCompanyList()
                    End Select
                End If
        End Select
    End Sub

#Region "DECLARATION"

#End Region

    Private Sub frmOrganisationIndex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Any error jumps to ErrHandlerMain, which logs it and resumes at ErrHandler, so the
        ' cleanup below always runs.
        On Error GoTo ErrHandlerMain
        Me.Cursor = Cursors.WaitCursor
        Me.Dock = DockStyle.Fill
        Me.WindowState = FormWindowState.Maximized
        ' Cleared only in the cleanup block at the end of this method.
        blnFormLoadInprogress = True
        If PayrollAttendanceActivated Then
            Me.picDeductee.Visible = False
            Me.btnSalaryTDS.Visible = False
        End If
        lstAssesseeDisplay.Size = New Size(279, 337)
        cboStateList.ListControl = lstState
        ' Without feature 6 the list starts in Show_A mode and the Ctrl+Alt shortcuts stay
        ' inactive.
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString((6).ToString()) & "'").Length > 0 Then
            varRUSDA = RUSDA.Show_R
        Else
            varRUSDA = RUSDA.Show_A
        End If
        UpdateTableInfo()
        ' The years must be added before SelectedIndex is set from GetFYFromdate, or that index
        ' would fall outside an empty list.
        Me.cboFinancialYear.Items.AddRange(FinancialYearRange)
        Me.cboFinancialYear.SelectedIndex = GetFYFromdate()
        Me.cboSearchBy.SelectedIndex = 0
        Me.cboSearchOfficeType.SelectedIndex = 0
        LoadCompanyList()
        cboSEarchGroup.SelectedIndex = 0
        lblGroupName.Text = ""
        StrSql = "Select GroupName,GroupCode From [GroupDetails] Where GroupName Is Not Null And GroupName <> ''"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        ' Only the first row is used; with no rows the label stays empty and strGroupCode keeps
        ' its previous value.
        If sqlReaderTPForms.Read Then
            ' Doubled apostrophes in the stored name are turned back into single ones for display.
            lblGroupName.Text = Replace(CStr(IIf(IsDBNull(sqlReaderTPForms.Item(0)), "", sqlReaderTPForms.Item(0))), "''", "'")
            strGroupCode = CStr(IIf(IsDBNull(sqlReaderTPForms.Item(1)), "", sqlReaderTPForms.Item(1)))
        End If
        sqlReaderTPForms.Close()
        ' When no group name was found, the organisation heading is shown on top in its place.
        If Trim(lblGroupName.Text) = "" Then
            lblOrgHeading.Visible = True
            lblOrgHeading.BringToFront()
        End If

        ' -1 means no code generation type. It stays -1 unless feature 1 is present, and a NULL
        ' from the table also maps to -1.
        EmployeeCodeGenerationType = -1
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(Convert.ToInt16(1).ToString()) & "'").Length > 0 Then
            StrSql = "Select CodeGenerationType From [Employee Code Generation Type]"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            EmployeeCodeGenerationType = CShort(IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), -1, sqlCmdTPForms.ExecuteScalar))
        End If

        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString((4).ToString()) & "'").Length > 0 Then
            CheckCustomizeParametersForAllowanceEvaluation = True
        End If
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(CStr(24)) & "'").Length > 0 Then
            Me.btnAttendanceAllowanceSlab.Visible = True
        Else
            Me.btnAttendanceAllowanceSlab.Visible = False
        End If
        LockOrganizationIndex(True)

        radCorpOfficeAndBranchDetails.Checked = True

        ' The attendance-log button is shown only for the listed licence CRNs or user id, and in
        ' that case the auto-download checkbox is hidden.
        If LicenseTPCRN = "1548951908" Or LicenseTPCRN = "1512381907" Or LicenseUserId = "sales@vendor.example" Then
            Me.btnLoadAttendanceMachineLogs.Visible = True
            Me.chkAutoDownloadAttendance.Visible = False
        Else
            Me.btnLoadAttendanceMachineLogs.Visible = False
        End If

        ' Licence types other than these two lose the challan, report and related menus and the
        ' salary TDS button; the certificates menu is hidden in both branches.
        If LicenseType <> License_Type.LIC_MULTICO_VER And LicenseType <> License_Type.LIC_VER Then
            frmTaxProMainForm.ChallanToolStripMenuItem.Visible = False
            frmTaxProMainForm.CertificatesToolStripMenuItem.Visible = False
            frmTaxProMainForm.ToolStripMenuItem12.Visible = False
            frmTaxProMainForm.MISReportsToolStripMenuItem.Visible = False
            frmTaxProMainForm.TDSReportsToolStripMenuItem.Visible = False
            Me.btnSalaryTDS.Visible = False
        Else
            frmTaxProMainForm.CertificatesToolStripMenuItem.Visible = False
        End If

        If blnApplyColorTheme Then
            Dim Ctrlname
            ' Only top-level controls are walked. Containers go to InitializeFormSettings and are
            ' then put back at their original index in the collection.
            For Ctrlname = 0 To Me.Controls.Count - 1
                If Me.Controls.Item(Ctrlname).HasChildren Then
                    Dim ctrl As Control
                    ctrl = Me.Controls.Item(Ctrlname)
                    InitializeFormSettings(ctrl, Me)
                    Me.Controls.SetChildIndex(ctrl, Ctrlname)
                Else

                    If TypeOf Me.Controls.Item(Ctrlname) Is Button Then
                        Select Case Me.Controls.Item(Ctrlname).Name
                            ' Buttons named here keep their own background, while every other
                            ' top-level button takes Button6's image.
                            Case "but24Q1", "but24Q2", "but24Q3", "but24Q4", "but26Q1", "but26Q2", "but26Q3", "but26Q4", "but27Q1", "but27Q2", "but27Q3", "but27Q4", "but27EQ1", "but27EQ2", "but27EQ3", "but27EQ4"

                            Case Else
                                Me.Controls.Item(Ctrlname).BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                                Me.Controls.Item(Ctrlname).BackgroundImageLayout = ImageLayout.Stretch
                        End Select

                    End If
                End If
            Next
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch
        End If
' Reached both when the load completes normally and through Resume after an error.
ErrHandler:
        StrSql = Nothing

        sqlCmdTPForms = Nothing
        ' Closes a reader left open when an error struck between ExecuteReader and its Close.
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        blnFormLoadInprogress = False
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandlerMain:
        Call LogError(Err.Description, "frmOrganisationIndex_Load", True)
        ' Resume clears the error and continues at ErrHandler for cleanup.
        Resume ErrHandler
    End Sub


End Class
