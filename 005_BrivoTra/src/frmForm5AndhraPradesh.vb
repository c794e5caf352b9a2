Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

''' <summary>
''' Form 5 (Andhra Pradesh PT return) for one deductor, in the shape of frmForm5AKarnataka. Selecting
''' FY, month and branch forms a chain: the FY handler runs the month handler, and the month handler
''' runs the branch handler. Each return is keyed by DeductorAssesseeNo, FY start year, upper-cased
''' branch and PTMonth in [Form5AndhraPradesh] and [Form5AndhraPradesh_Details].
''' </summary>
Public Class frmForm5AndhraPradesh
    ''' <summary>
    ''' Compared with branch-grid state text that is trimmed and upper-cased, and with Upper(State)
    ''' in SQL, so it must stay upper case.
    ''' </summary>
    Const PT_STATE As String = "ANDHRA PRADESH"
    ''' <summary>
    ''' A bracketed SQL column expression of the PT-applicable salary heads, such as "[Basic] + [DA]".
    ''' When it is empty, the grid is never filled from payroll.
    ''' </summary>
    Dim strPTApplicableAllowance As String
    ''' <summary>
    ''' The selected month's last day, set by cboMonths_SelectedIndexChanged; the print takes the slabs in force then.
    ''' </summary>
    Dim dtDueDate As DateTime

    ''' <summary>
    ''' Copies the on-screen fields into the report's text objects and binds the saved slab rows.
    ''' crAndrPradForm must already hold a new report.
    ''' </summary>
    Private Sub PopulateForm5()
        ' The user name and password are used only when the report connects with a SQL login
        ' instead of integrated security.
        Dim strUName As String, strPwd As String

        SetCrText(crAndrPradForm, "txtEmployerName", txtEmployerName.Text)
        SetCrText(crAndrPradForm, "txtEmployerAdd1", txtEmployerAdd1.Text)
        SetCrText(crAndrPradForm, "txtEmployerAdd2", txtEmployerAdd2.Text)
        SetCrText(crAndrPradForm, "txtMonthEnding", txtMonthEnding.Text)
        SetCrText(crAndrPradForm, "txtCertNo", txtCertNo.Text)
        SetCrText(crAndrPradForm, "txtCircleNo", txtCircleNo.Text)
        SetCrText(crAndrPradForm, "txtTotalAmt", txtTotAmt.Text)
        SetCrText(crAndrPradForm, "txtInterest", txtInterest.Text)
        SetCrText(crAndrPradForm, "txtGrandTot", txtGrandTot.Text)
        SetCrText(crAndrPradForm, "txtChkNo", txtChkNo.Text)
        ' A date is printed only when its masked text parses as a date; an empty mask prints
        ' blank.
        SetCrText(crAndrPradForm, "txtDated", IIf(IsDate(mskDated.Text), mskDated.Text, ""))
        SetCrText(crAndrPradForm, "txtBankName", txtBankName.Text)
        SetCrText(crAndrPradForm, "txtEmployerName1", txtEmployerName1.Text)
        SetCrText(crAndrPradForm, "txtPlace", txtPlace.Text)
        SetCrText(crAndrPradForm, "txtDate", IIf(IsDate(mskDate.Text), mskDate.Text, ""))
        SetCrText(crAndrPradForm, "txtStatus", txtStatus.Text)

        ' Mode 1 connects the report with integrated security. Any other value, including a
        ' missing setting that Val reads as 0, uses the user name and password decrypted from the
        ' same settings.
        Dim intAuthenticationMode As Integer = CInt(Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "AuthenticationMode")))
        strUName = DecryptString(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "UserName"))
        strPwd = DecryptString(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "Password"))
        Select Case intAuthenticationMode
            Case 1
                crAndrPradForm.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
            Case Else
                crAndrPradForm.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                crAndrPradForm.DataSourceConnections.Item(0).SetLogon(strUName, strPwd)
        End Select

        ' Only slabs with saved detail rows for this FY, branch and month are printed.
        Dim dsForm5 As New DataSet
        ' Saved detail rows are joined to slabs on SrNo = intRowNo. Slabs are limited to the
        ' latest PTWEF on or before dtDueDate, the same rule cboMonths_SelectedIndexChanged uses,
        ' so row numbers line up with the grid rows that were saved.
        StrSql = "Select A.* ,B.* From [PT Slabs Details] A Inner Join " & _
        "(Select EmpNo,Cess,TaxDeducted,SrNo from [Form5AndhraPradesh_Details] Where " & _
        "DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth) B  " & _
        "On A.intRowNo=B.SrNo Where A.DeductorAssesseeNo=@DedAssNo And Upper(A.State)=@State And A.PTWEF=(Select Max(PTWEF) From [PT Slabs Details] Where DeductorAssesseeNo=@DedAssNo And Upper(State)=@State And PTWEF<=@DueDate)"
        Dim sqlDAForm5 As New SqlDataAdapter(StrSql, cnTpForms)
        ' AddKeyParameters supplies @DedAssNo, @FY, @UBranch and @PTMonth; the state and due date
        ' are added separately.
        AddKeyParameters(sqlDAForm5.SelectCommand)
        sqlDAForm5.SelectCommand.Parameters.AddWithValue("@State", PT_STATE)
        sqlDAForm5.SelectCommand.Parameters.AddWithValue("@DueDate", dtDueDate)
        sqlDAForm5.Fill(dsForm5, "PTDetails")
        crAndrPradForm.SetDataSource(dsForm5.Tables("PTDetails"))
    End Sub

    ''' <summary>
    ''' The key of a return: deductor, FY start year, upper-cased branch and month.
    ''' </summary>
    Private Sub AddKeyParameters(ByVal cmd As SqlCommand)
        ' Every load, save and delete of a return uses these four values, so they must be taken
        ' from the controls in the same way each time.
        With cmd.Parameters
            .AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            ' Only the start year of the FY text is stored, for example "2023".
            .AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            ' Branch is upper-cased here and compared with Upper(Branch) in SQL, so case
            ' differences in stored branch names still match. "ALL" is a key like any other
            ' branch.
            .AddWithValue("@UBranch", UCase(cboBranch.Text))
            .AddWithValue("@PTMonth", cboMonths.Text)
        End With
    End Sub

    ''' <summary>
    ''' One batch: delete and insert the header, delete the details, then one detail row per grid row.
    ''' SrNo is the 1-based grid row, which the report joins to the slab's intRowNo.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Deletes and reinserts the header, deletes the details, and inserts one detail row per
        ' grid row, all in a single batch. The Branch column stores cboBranch.Text in its original
        ' case, while lookups match it upper-cased. Slabs with no employees are saved too.
        Try
            Cursor = Cursors.WaitCursor
            StrSql = "Delete From [Form5AndhraPradesh] Where DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth"
            StrSql = StrSql & vbCrLf & "Insert Into [Form5AndhraPradesh] (DeductorAssesseeNo,FY,EmployerName,EmployerAdd1,EmployerAdd2,MonthEnding,CertNo,CircleNo,TotalAmt,Interest, " & _
            "ChkNo,ChkDated,BankName,EmployerName1,Date,Place,Status,Branch,PTMonth) " & _
            "Values (@DedAssNo,@FY,@EmployerName,@EmployerAdd1,@EmployerAdd2,@MonthEnding,@CertNo,@CircleNo,@TotalAmt,@Interest," & _
            "@ChkNo,@ChkDated,@BankName,@EmployerName1,@Date,@Place,@Status,@Branch,@PTMonth)"
            StrSql = StrSql & vbCrLf & "Delete From [Form5AndhraPradesh_Details] Where DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth"

            ' The command is created after the header text is written; per-row parameters are
            ' added as the detail inserts are appended.
            sqlCmdTPForms = New SqlCommand
            Dim iRow As Integer
            For iRow = 0 To SprPFTax_Sheet1.RowCount - 1
                ' SrNo is written as a number literal, iRow + 1, so row 0 is saved as SrNo 1.
                ' EmpNo goes through CInt(Val), so a non-numeric count becomes 0.
                StrSql = StrSql & vbCrLf & "Insert Into [Form5AndhraPradesh_Details] (DeductorAssesseeNo,FY,EmpNo,Cess,TaxDeducted,SrNo,Branch,PTMonth) " & _
                "Values (@DedAssNo,@FY,@EmpNo" & iRow & ",@Cess" & iRow & ",@TaxDeducted" & iRow & "," & (iRow + 1).ToString & ",@Branch,@PTMonth)"
                sqlCmdTPForms.Parameters.AddWithValue("@EmpNo" & iRow, CInt(Val(SprPFTax_Sheet1.Cells(iRow, 1).Text)))
                sqlCmdTPForms.Parameters.AddWithValue("@Cess" & iRow, Val(SprPFTax_Sheet1.Cells(iRow, 3).Text).ToString)
                sqlCmdTPForms.Parameters.AddWithValue("@TaxDeducted" & iRow, Val(SprPFTax_Sheet1.Cells(iRow, 4).Text).ToString)
            Next iRow

            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            sqlCmdTPForms.CommandTimeout = 0
            ' Key parameters are added after the row parameters; SqlClient binds by name, so their
            ' order does not matter.
            AddKeyParameters(sqlCmdTPForms)
            With sqlCmdTPForms.Parameters
                ' @Branch is the original-case text for the insert, while @UBranch from
                ' AddKeyParameters is used in the WHERE clauses.
                .AddWithValue("@Branch", cboBranch.Text)
                .AddWithValue("@EmployerName", txtEmployerName.Text)
                .AddWithValue("@EmployerAdd1", txtEmployerAdd1.Text)
                .AddWithValue("@EmployerAdd2", txtEmployerAdd2.Text)
                .AddWithValue("@MonthEnding", txtMonthEnding.Text)
                .AddWithValue("@CertNo", txtCertNo.Text)
                .AddWithValue("@CircleNo", txtCircleNo.Text)
                .AddWithValue("@TotalAmt", Val(txtTotAmt.Text).ToString)
                .AddWithValue("@Interest", Val(txtInterest.Text).ToString)
                .AddWithValue("@ChkNo", txtChkNo.Text)
                .AddWithValue("@ChkDated", mskDated.Text)
                .AddWithValue("@BankName", txtBankName.Text)
                .AddWithValue("@EmployerName1", txtEmployerName1.Text)
                .AddWithValue("@Date", mskDate.Text)
                .AddWithValue("@Place", txtPlace.Text)
                .AddWithValue("@Status", txtStatus.Text)
            End With
            sqlCmdTPForms.ExecuteNonQuery()
            ' Saved values replace the computed ones, so the "Filled From Computation" label is
            ' hidden.
            labReadOnly.Visible = False
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens as an MDI child of the main form.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Defaults come from frmOrganisationIndex's controls: employer, the branches in Andhra Pradesh
    ''' and the FY; the certificate and circle numbers from [Deductor PT Reg Details].
    ''' </summary>
    Private Sub frmForm5AndhraPradesh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If blnApplyColorTheme Then
                Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                Panel2.BackgroundImageLayout = ImageLayout.Stretch
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If

            ' These defaults stay unless cboBranch_SelectedIndexChanged finds a saved header for
            ' the key; ClearForm does not reset them.
            txtEmployerName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            txtEmployerAdd1.Text = frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            txtEmployerAdd2.Text = frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text

            ' Office type 0 lists branches, 1 sub-branches; only those in the state are offered.
            Dim i As Integer
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0
                    ' Items.Contains keeps a branch listed twice in the source grid from being
                    ' added twice.
                    For i = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                        If Not cboBranch.Items.Contains(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 0).Text) And Trim(UCase(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 3).Text)) = PT_STATE Then
                            cboBranch.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 0).Text)
                        End If
                    Next i
                Case 1
                    For i = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                        If Not cboBranch.Items.Contains(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 0).Text) And Trim(UCase(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 3).Text)) = PT_STATE Then
                            cboBranch.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 0).Text)
                        End If
                    Next i
            End Select
            ' "ALL" goes in at index 0 after the branches are listed, which the branch handler
            ' reads as every branch in the state.
            cboBranch.Items.Insert(0, "ALL")
            cboFY.Items.Clear()
            cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)

            ' The state's registration row is preferred; otherwise any row of the deductor.
            StrSql = "Select Top 1 ProffessionalTaxRegNo,BSTRCNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=@DedAssNo " & _
                     "Order By Case When Upper(PTState)=@State Then 0 Else 1 End"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@State", PT_STATE)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read Then
                txtCertNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                txtCircleNo.Text = IIf(IsDBNull(sqlReaderTPForms("BSTRCNo")), "", sqlReaderTPForms("BSTRCNo"))
            End If
            sqlReaderTPForms.Close()
            mskDate.Text = Format(Today, "dd/MM/yyyy")

            ' The order matters. Selecting the FY runs its handler, which calls the month handler,
            ' which exits because no month is selected yet. Selecting the month lists the slabs
            ' and calls the branch handler, which clears the form and exits because no branch is
            ' selected. Selecting the branch finally loads or computes the return.
            cboFY.SelectedIndex = 0
            cboMonths.SelectedIndex = 0
            cboBranch.SelectedIndex = 0
        Catch ex As Exception
            LogError(ex.Message, "frmForm5AndhraPradesh_Load", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Only the current key (deductor, FY, branch and month) is deleted, and only after the
            ' user confirms.
            If MsgBox("Are you sure you want to delete the PT Return details of " & txtEmployerName.Text & " for " & cboMonths.Text & " F.Y." & cboFY.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.Yes Then
                StrSql = "DELETE FROM dbo.[Form5AndhraPradesh] WHERE DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth"
                StrSql = StrSql & vbCrLf & "DELETE FROM dbo.[Form5AndhraPradesh_Details] WHERE DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                AddKeyParameters(sqlCmdTPForms)
                sqlCmdTPForms.ExecuteNonQuery()
                ' ClearForm leaves the slab labels and rates in place, ready for new counts.
                ClearForm()
            End If
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Blocked only when the trial has expired and neither the corporate nor the salary TDS
            ' module flag is set.
            If blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired Then
                MsgBox("Trail Version Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' The default frmRepPreview instance is reused, so an open preview is replaced by this
            ' report.
            frmRepPreview.Text = "Form No.5 Preview For - " & UCase(txtEmployerName.Text)
            ' PopulateForm5 fills whatever crAndrPradForm holds, so a new report is created first.
            crAndrPradForm = New Form5AndhraPradesh
            Call PopulateForm5()

            ' Margins come from the application's settings, multiplied by 56.7 and rounded: a
            ' setting of 10 gives 567, and a missing one gives 0. They are applied on preview
            ' only; the print path sets none here.
            Dim myPageMargins As PageMargins = crAndrPradForm.PrintOptions.PageMargins
            myPageMargins.topMargin = CInt(Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Form No 5AP Top Margin")) * 56.7)
            myPageMargins.leftMargin = CInt(Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Form No 5AP Left Margin")) * 56.7)
            crAndrPradForm.PrintOptions.ApplyPageMargins(myPageMargins)

            frmRepPreview.crsReportViewer.ReportSource = crAndrPradForm
            frmRepPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Cursor = Cursors.WaitCursor
            If blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired Then
                MsgBox("Trail Version Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If

            crAndrPradForm = New Form5AndhraPradesh
            Call PopulateForm5()

            ' The report is populated before bytePrintForm is set and frmPrint is shown.
            bytePrintForm = Print_Forms.PT_AndraPradesh
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPrint_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub txtTotAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotAmt.TextChanged, txtInterest.TextChanged
        ' Both fields raise this handler, so the grand total follows either: 1500 and 30 give
        ' 1530, and blank text counts as 0.
        txtGrandTot.Text = Val(txtTotAmt.Text) + Val(txtInterest.Text)
    End Sub

    ''' <summary>
    ''' Shows the saved return of the selected key. With none saved, the employee counts per slab are
    ''' computed from [Monthly Salary Details] and "Filled From Computation" is shown.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        Try
            Cursor = Cursors.WaitCursor
            ' Clearing first keeps values of the previous key from mixing with this one. The exit
            ' for no branch still runs Finally.
            ClearForm()
            If cboBranch.SelectedIndex = -1 Then Exit Sub

            StrSql = "Select * From [Form5AndhraPradesh] Where DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            AddKeyParameters(sqlCmdTPForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Header fields are overwritten only when a saved header exists; otherwise the Load
            ' defaults remain.
            If sqlReaderTPForms.Read Then
                txtEmployerName.Text = sqlReaderTPForms("EmployerName").ToString
                txtEmployerAdd1.Text = sqlReaderTPForms("EmployerAdd1").ToString
                txtEmployerAdd2.Text = sqlReaderTPForms("EmployerAdd2").ToString
                txtMonthEnding.Text = sqlReaderTPForms("MonthEnding").ToString
                txtCertNo.Text = sqlReaderTPForms("CertNo").ToString
                txtCircleNo.Text = sqlReaderTPForms("CircleNo").ToString
                ' Amounts pass through Val, so a NULL or blank stored value shows as 0.
                txtTotAmt.Text = Val(sqlReaderTPForms("TotalAmt").ToString)
                txtInterest.Text = Val(sqlReaderTPForms("Interest").ToString)
                txtChkNo.Text = sqlReaderTPForms("ChkNo").ToString
                mskDated.Text = sqlReaderTPForms("ChkDated").ToString
                txtBankName.Text = sqlReaderTPForms("BankName").ToString
                txtEmployerName1.Text = sqlReaderTPForms("EmployerName1").ToString
                mskDate.Text = sqlReaderTPForms("Date").ToString
                txtPlace.Text = sqlReaderTPForms("Place").ToString
                txtStatus.Text = sqlReaderTPForms("Status").ToString
            End If
            sqlReaderTPForms.Close()

            ' Rows are placed by SrNo: SrNo 3 goes to grid row 2. Rows beyond the current slab
            ' count are ignored, which happens when the slab list has fewer rows than when the
            ' return was saved. Column 2, the rate, keeps its value from the slab list.
            StrSql = "Select * From [Form5AndhraPradesh_Details] Where DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth And SrNo Is Not Null Order By SrNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            AddKeyParameters(sqlCmdTPForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            Dim iRow As Integer
            ' Detail rows, not the header, decide the source of the grid. A key with a header but
            ' no details falls through to computation, which runs only when PT-applicable salary
            ' heads exist for the FY.
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read
                    iRow = sqlReaderTPForms("SrNo") - 1
                    If iRow <= SprPFTax_Sheet1.RowCount - 1 Then
                        SprPFTax_Sheet1.Cells(iRow, 1).Text = Val(sqlReaderTPForms("EmpNo").ToString)
                        SprPFTax_Sheet1.Cells(iRow, 3).Text = Val(sqlReaderTPForms("Cess").ToString)
                        SprPFTax_Sheet1.Cells(iRow, 4).Text = Val(sqlReaderTPForms("TaxDeducted").ToString)
                    End If
                End While
                sqlReaderTPForms.Close()
            ElseIf Not Trim(strPTApplicableAllowance) = "" Then
                sqlReaderTPForms.Close()
                Dim dsPayments As New DataSet
                ' Each salary record's PT-applicable heads are added together as PFAllowance. The
                ' month matches on upper-cased text at both ends.
                StrSql = "Select " & strPTApplicableAllowance & " As PFAllowance From [Monthly Salary Details] Where DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(SalMonth)=@USalMonth"
                ' Index 0 is "ALL"; index -1 has already exited above.
                If cboBranch.SelectedIndex <= 0 Then
                    ' ALL: every employee of a branch in the state.
                    StrSql = StrSql & " And EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=@DeductorId And Branch In (Select BranchName From " & _
                        IIf(frmOrganisationIndex.cboOfficeType.SelectedIndex = 1, "[Deductor Sub Branch List]", "[Employee Branch Info]") & " Where DeductorAssesseeNo=@DedAssNo And Upper(State)=@State))"
                Else
                    StrSql = StrSql & " And EmployeeID In (Select EmployeeID From [EmployeeInfo] Where DeductorId=@DeductorId And Upper(Branch)=@UBranch)"
                End If
                ' AddKeyParameters also supplies @UBranch here, which only the single-branch query
                ' uses.
                Dim sqlDAPayments As New SqlDataAdapter(StrSql, cnTpForms)
                AddKeyParameters(sqlDAPayments.SelectCommand)
                sqlDAPayments.SelectCommand.Parameters.AddWithValue("@USalMonth", UCase(cboMonths.Text))
                sqlDAPayments.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
                sqlDAPayments.SelectCommand.Parameters.AddWithValue("@State", PT_STATE)
                sqlDAPayments.Fill(dsPayments, "PaymentDetails")

                ' The slab range is kept in the first column's Tag as "From-To"; an open slab has a
                ' non-numeric upper end ("Above").
                Dim strSlab() As String, strFilter As String
                ' Each slab counts the salary records within its range. A Tag of "10001-15000"
                ' gives "PFAllowance>=10001 And PFAllowance <=15000", while "20001-Above" gives
                ' only the lower bound.
                For iRow = 0 To SprPFTax_Sheet1.RowCount - 1
                    strSlab = Split(SprPFTax_Sheet1.Cells(iRow, 0).Tag, "-")
                    ' The filter is applied twice per slab, once to test for matches and once to
                    ' count them.
                    strFilter = "PFAllowance>=" & Val(strSlab(0)).ToString
                    If IsNumeric(strSlab(strSlab.Length - 1)) And strSlab.Length > 1 Then strFilter = strFilter & " And PFAllowance <=" & Val(strSlab(1)).ToString
                    If dsPayments.Tables(0).Select(strFilter).Length > 0 Then
                        ' The count goes to column 1 and the tax to column 4, count times the rate
                        ' Tag: 12 people at 150 give 1800, added to the total that ClearForm reset
                        ' to 0. Slabs with no matches stay blank.
                        SprPFTax_Sheet1.Cells(iRow, 1).Text = dsPayments.Tables(0).Select(strFilter).Length
                        SprPFTax_Sheet1.Cells(iRow, 4).Text = Val(SprPFTax_Sheet1.Cells(iRow, 1).Text) * Val(SprPFTax_Sheet1.Cells(iRow, 2).Tag)
                        txtTotAmt.Text = Val(txtTotAmt.Text) + Val(SprPFTax_Sheet1.Cells(iRow, 4).Text)
                    End If
                Next iRow
                ' Marks the figures as computed rather than saved.
                labReadOnly.Visible = True
            End If
        Catch ex As Exception
            LogError(ex.Message, "cboBranch_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ClearForm()
        txtMonthEnding.Text = ""
        ' Clears only the count column and the cess and tax columns; slab text and rate, with
        ' their Tags, stay for the current month.
        SprPFTax_Sheet1.ClearRange(0, 1, SprPFTax_Sheet1.RowCount, 1, True)
        SprPFTax_Sheet1.ClearRange(0, 3, SprPFTax_Sheet1.RowCount, 2, True)
        ' Setting these texts raises txtTotAmt_TextChanged, which resets the grand total to 0.
        txtTotAmt.Text = 0
        txtInterest.Text = 0
        txtChkNo.Text = ""
        mskDated.Text = ""
        txtBankName.Text = ""
        txtEmployerName1.Text = ""
        labReadOnly.Visible = False
    End Sub

    ''' <summary>
    ''' Collects the PT-applicable salary heads of the FY, then reloads the month.
    ''' </summary>
    Private Sub cboFY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        Try
            If cboFY.SelectedIndex = -1 Then Exit Sub
            ' Reset before rebuilding, so heads from a previously selected FY never carry over.
            strPTApplicableAllowance = ""
            StrSql = "Select Distinct SalaryDetails From [Deductor Salary Structure] Where AssesseeNo=@DedAssNo And DeductorId=@DeductorId And FinancialYear=@FY And PTApplicable = 1 And SalaryDetails Is Not Null And SalaryDetails <> ''"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Heads are joined with " + ": heads Basic and DA give "[Basic] + [DA]", and a single
            ' head gives just "[Basic]".
            While sqlReaderTPForms.Read
                ' Head names are bracketed with any "]" doubled, so they are safe as column names.
                strPTApplicableAllowance = strPTApplicableAllowance & IIf(strPTApplicableAllowance = "", "", " + ") & "[" + Replace(sqlReaderTPForms(0), "]", "]]") + "]"
            End While
            sqlReaderTPForms.Close()
            ' Reloads the slabs and the return for the new FY through the month handler.
            cboMonths_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "cboFY_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the state's PT slabs in force at the month's last day (the latest PTWEF only), then
    ''' reloads the branch. APR..DEC fall in the FY's first year, JAN..MAR in its second.
    ''' </summary>
    Private Sub cboMonths_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonths.SelectedIndexChanged
        Dim iRow As Integer
        Try
            Cursor = Cursors.WaitCursor
            If cboMonths.SelectedIndex = -1 Or cboFY.SelectedIndex = -1 Then Exit Sub

            ' The month number is parsed from the combo text with a fixed day and year, so "JAN"
            ' reads as 01/JAN/1999 and gives 1.
            Dim intMonth As Integer = Month(DateValue("01/" & cboMonths.Text & "/1999"))
            ' Indexes 0 to 8 are April to December and take the first four characters of the FY
            ' text. January to March take the last four: with "2023-2024", JAN gives 2024 and JUN
            ' gives 2023.
            Dim intYear As Integer = Val(IIf(cboMonths.SelectedIndex <= 8, Strings.Left(cboFY.Text, 4), Strings.Right(cboFY.Text, 4)))
            ' The due date is the month's last day, so FEB 2024 gives 29/02/2024.
            dtDueDate = New DateTime(intYear, intMonth, DateTime.DaysInMonth(intYear, intMonth))

            ' "-1" means no PTWEF has been seen yet.
            Dim strDate As String = "-1"
            StrSql = "Select * From [PT Slabs Details] Where DeductorAssesseeNo=@DedAssNo And PTWEF <=@DueDate And Upper(State)=@State Order By PTWEF Desc, intRowNO"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@DueDate", dtDueDate)
            sqlCmdTPForms.Parameters.AddWithValue("@State", PT_STATE)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            SprPFTax_Sheet1.RowCount = 0
            While sqlReaderTPForms.Read
                ' Rows arrive newest PTWEF first. The first row's date is kept, and reading stops
                ' at the first row with an older date, so only the latest effective set is listed,
                ' in intRowNo order. With no slabs the grid ends with 0 rows.
                If strDate = "-1" Then strDate = Format(sqlReaderTPForms("PTWEF"), "dd/MM/yyyy")
                If strDate <> Format(sqlReaderTPForms("PTWEF"), "dd/MM/yyyy") Then Exit While
                SprPFTax_Sheet1.RowCount = iRow + 1

                ' A NULL bound becomes "0". A non-numeric upper bound is shown as is, without
                ' "/-": 10001 and 15000 show as "Rs.10001/- to 15000/-".
                Dim strFrom As String = IIf(IsDBNull(sqlReaderTPForms("FromRs")), "0", sqlReaderTPForms("FromRs").ToString)
                Dim strTo As String = IIf(IsDBNull(sqlReaderTPForms("ToRs")), "0", sqlReaderTPForms("ToRs").ToString)
                SprPFTax_Sheet1.Cells(iRow, 0).Text = "Rs." & strFrom & "/- to " & IIf(IsNumeric(strTo), strTo & "/-", strTo)
                SprPFTax_Sheet1.Cells(iRow, 0).Tag = strFrom & "-" & strTo
                ' A NULL rate shows as "Rs.0"; any rate except NIL gets the "Rs." prefix.
                SprPFTax_Sheet1.Cells(iRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("PtPayable")), "0", sqlReaderTPForms("PtPayable").ToString)
                If UCase(SprPFTax_Sheet1.Cells(iRow, 2).Text) <> "NIL" Then SprPFTax_Sheet1.Cells(iRow, 2).Text = "Rs." & SprPFTax_Sheet1.Cells(iRow, 2).Text
                ' The rate itself is kept in the Tag; NIL counts as 0.
                SprPFTax_Sheet1.Cells(iRow, 2).Tag = IIf(SprPFTax_Sheet1.Cells(iRow, 2).Text = "NIL", 0, Val(sqlReaderTPForms("PtPayable").ToString))
                iRow += 1
            End While
            sqlReaderTPForms.Close()
            ' The branch handler is called directly so the return reloads against the new slab
            ' rows.
            cboBranch_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "cboMonths_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Editing a count recomputes that row's tax (count x rate) and the total.
    ''' </summary>
    Private Sub SprPFTax_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles SprPFTax.EditChange
        Dim iRow As Integer
        ' Only edits to the count column recompute a row's tax: 5 people at a rate of 200 give
        ' 1000.
        If e.Column = 1 Then
            SprPFTax_Sheet1.Cells(e.Row, 4).Text = Val(SprPFTax_Sheet1.Cells(e.Row, 1).Text) * Val(SprPFTax_Sheet1.Cells(e.Row, 2).Tag)
        End If
        ' The total is rebuilt from column 4 of every row on any edit, and EditChange fires while
        ' typing, so the total follows each keystroke.
        txtTotAmt.Text = 0
        For iRow = 0 To SprPFTax_Sheet1.RowCount - 1
            txtTotAmt.Text = Val(txtTotAmt.Text) + Val(SprPFTax_Sheet1.Cells(iRow, 4).Text)
        Next iRow
    End Sub
End Class
