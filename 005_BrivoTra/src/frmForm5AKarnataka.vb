' Maintains a monthly Karnataka professional-tax return for the current deductor, keyed by
' financial year, branch and month. It keeps one header row in [Form5AKarnataka] and one row per
' tax slab in [Form5AKarnataka_Details], and renders the return through a Crystal report. Choosing
' the year, month and branch triggers a chain of handlers: the year handler builds a salary-sum
' expression, and the month handler lays out the slab grid and calls the branch handler. The
' branch handler then loads the saved figures, or counts payroll rows per slab when none are
' saved. Grid edits keep tax, total and grand total in step. Save and delete replace or remove
' both tables for the selected key, and the handlers that use the shared StrSql, command and
' reader variables reset them in their Finally blocks.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Public Class frmForm5AKarnataka
    ''' <summary>
    ''' SQL expression that adds up every PT-applicable salary column for the year, such as "[Basic]
    ''' + [HRA]". It is empty when the salary structure marks none, and then
    ''' cboBranch_SelectedIndexChanged computes nothing from payroll.
    ''' </summary>
    Dim strPTApplicableAllowance As String
    ''' <summary>
    ''' The selected month's last day, set by cboMonths_SelectedIndexChanged; the print takes the slabs in force then.
    ''' </summary>
    Dim dtDueDate As String
    ''' <summary>
    ''' Fills the report object created just before by the caller. Header text fields come straight
    ''' from the form controls, but slab rows come only from saved detail rows, so unsaved grid
    ''' edits never reach the report. Needs dtDueDate, which is set by
    ''' cboMonths_SelectedIndexChanged.
    ''' </summary>
    Private Sub PopulateForm5A()
        Dim strUName As String, strPwd As String

        SetCrText(crKtkPTForm, "txtEmployerName", txtEmployerName.Text)
        SetCrText(crKtkPTForm, "txtEmployerAdd1", txtEmployerAdd1.Text)
        SetCrText(crKtkPTForm, "txtEmployerAdd2", txtEmployerAdd2.Text)
        SetCrText(crKtkPTForm, "txtMonthEnding", txtMonthEnding.Text)
        SetCrText(crKtkPTForm, "txtCertNo", txtCertNo.Text)
        SetCrText(crKtkPTForm, "txtCircleNo", txtCircleNo.Text)
        SetCrText(crKtkPTForm, "txtTotalAmt", txtTotAmt.Text)
        SetCrText(crKtkPTForm, "txtInterest", txtInterest.Text)
        SetCrText(crKtkPTForm, "txtGrandTot", txtGrandTot.Text)
        SetCrText(crKtkPTForm, "txtChkNo", txtChkNo.Text)

        ' An invalid or half-filled masked date prints as blank instead of as raw mask text.
        SetCrText(crKtkPTForm, "txtDated", IIf(IsDate(mskDated.Text), mskDated.Text, ""))
        SetCrText(crKtkPTForm, "txtBankName", txtBankName.Text)
        SetCrText(crKtkPTForm, "txtEmployerName1", txtEmployerName1.Text)
        SetCrText(crKtkPTForm, "txtPlace", txtPlace.Text)
        SetCrText(crKtkPTForm, "txtDate", IIf(IsDate(mskDate.Text), mskDate.Text, ""))
        SetCrText(crKtkPTForm, "txtStatus", txtStatus.Text)

        ' Reads the authentication mode and stored credentials from the registry. The credentials
        ' are only used when the mode is not 1.
        Dim intAuthenticationMode As Integer = CInt(Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "AuthenticationMode")))
        strUName = DecryptString(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "UserName"))
        strPwd = DecryptString(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "Password"))
        ' Mode 1 connects the report with integrated security. Any other value, including a
        ' missing key that Val turns into 0, logs on with the decrypted user name and password.
        Select Case intAuthenticationMode
            Case 1
                crKtkPTForm.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
            Case Else
                crKtkPTForm.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                crKtkPTForm.DataSourceConnections.Item(0).SetLogon(strUName, strPwd)
        End Select

        Dim sqlDA_31_5 As New SqlDataAdapter
        Dim dsForm5A As New DataSet
        Dim dtForm5A As New DataTable
        ' Joins saved detail rows to the slab definitions on SrNo = intRowNo. The slab set used is
        ' the newest one whose PTWEF is on or before the month's last day, so the printed slab
        ' text matches the grid the rows were saved from.
        StrSql = "Select A.* ,B.* From [PT Slabs Details] A Inner Join " & _
        "(Select EmpNo,Cess,TaxDeducted,SrNo from [Form5AKarnataka_Details] Where " & _
        "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth) B  " & _
        "On A.intRowNo=B.SrNo Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(A.State)='KARNATAKA' And A.PTWEF=(Select Max(PTWEF) From [PT Slabs Details] Where DeductorAssesseeNo=A.DeductorAssesseeNo And Upper(State)='KARNATAKA' And PTWEF<=@DueDate)"
        sqlDA_31_5 = New SqlDataAdapter(StrSql, cnTpForms)
        sqlDA_31_5.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
        sqlDA_31_5.SelectCommand.Parameters.AddWithValue("@UBranch", UCase(cboBranch.Text))
        sqlDA_31_5.SelectCommand.Parameters.AddWithValue("@PTMonth", cboMonths.Text)
        ' DateValue turns the "d/M/yyyy" string built in cboMonths_SelectedIndexChanged into a
        ' Date for the PTWEF comparison.
        sqlDA_31_5.SelectCommand.Parameters.AddWithValue("@DueDate", DateValue(dtDueDate))
        sqlDA_31_5.Fill(dsForm5A, "PTDetails")
        dtForm5A = dsForm5A.Tables("PTDetails")
        ' The report's table is bound to the filled DataTable, so the report shows only the
        ' selected key's rows.
        crKtkPTForm.SetDataSource(dtForm5A)

    End Sub
    ''' <summary>
    ''' Saves the return as one SQL batch: delete the header, insert the header, delete the details,
    ''' then insert one detail row per grid row. Saving again for the same year, branch and month
    ''' therefore replaces the earlier data instead of duplicating it.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Cursor = Cursors.WaitCursor

            ' Deletes match the branch case-insensitively through Upper(Branch)=@UBranch, while
            ' inserts store the branch text as shown (@Branch). A later load with different casing
            ' still finds the row.
            StrSql = "Delete From [Form5AKarnataka] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth"
            ' TotalAmt and Interest are put in as numbers through Val, so non-numeric text saves
            ' as 0. The two dates are stored as the mask text.
            StrSql = StrSql & vbCrLf & "Insert Into [Form5AKarnataka] (DeductorAssesseeNo,FY,EmployerName,EmployerAdd1,EmployerAdd2,MonthEnding,CertNo,CircleNo,TotalAmt,Interest, " & _
            "ChkNo,ChkDated,BankName,EmployerName1,Date,Place,Status,Branch,PTMonth) " & _
            "Values (" & intDeductorAssesseeNo.ToString & "," & _
                "@FY, " & _
                "@EmployerName," & _
                "@EmployerAdd1," & _
                "@EmployerAdd2," & _
                "@MonthEnding," & _
                "@CertNo," & _
                "@CircleNo," & _
                "" & Val(txtTotAmt.Text).ToString & "," & _
                "" & Val(txtInterest.Text).ToString & "," & _
                "@ChkNo," & _
                "@ChkDated," & _
                "@BankName," & _
                "@EmployerName1," & _
                "@Date," & _
                "@Place," & _
                "@Status," & _
                "@Branch," & _
                "@PTMonth)"

            StrSql = StrSql & vbCrLf & "Delete From [Form5AKarnataka_Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY  And Upper(Branch)=@UBranch ANd PTMonth=@PTMonth"

            Dim iRow As Integer
            ' Every grid row is saved, including slabs with no employees (their blank cells become
            ' 0). SrNo is the row index plus 1, the number that cboBranch_SelectedIndexChanged and
            ' PopulateForm5A use to find the row again.
            For iRow = 0 To SprPFTax_Sheet1.RowCount - 1
                StrSql = StrSql & vbCrLf & "Insert Into [Form5AKarnataka_Details] (DeductorAssesseeNo,FY,EmpNo,Cess,TaxDeducted,SrNo,Branch,PTMonth) " & _
                "Values (" & intDeductorAssesseeNo.ToString & "," & _
                "@FY," & _
                "" & Val(SprPFTax_Sheet1.Cells(iRow, 1).Text).ToString & "," & _
                "" & Val(SprPFTax_Sheet1.Cells(iRow, 3).Text).ToString & "," & _
                "" & Val(SprPFTax_Sheet1.Cells(iRow, 4).Text).ToString & "," & _
                "" & (iRow + 1).ToString & "," & _
                "@Branch," & _
                "@PTMonth)"
            Next iRow

            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' A timeout of 0 lets a long batch run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0
            With sqlCmdTPForms.Parameters
                .AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
                ' The same values serve two parameters: @UBranch for the case-insensitive deletes
                ' and @Branch for the stored value.
                .AddWithValue("@UBranch", UCase(cboBranch.Text))
                .AddWithValue("@Branch", cboBranch.Text)
                .AddWithValue("@PTMonth", cboMonths.Text)
                .AddWithValue("@EmployerName", txtEmployerName.Text)
                .AddWithValue("@EmployerAdd1", txtEmployerAdd1.Text)
                .AddWithValue("@EmployerAdd2", txtEmployerAdd2.Text)
                .AddWithValue("@MonthEnding", txtMonthEnding.Text)
                .AddWithValue("@CertNo", txtCertNo.Text)
                .AddWithValue("@CircleNo", txtCircleNo.Text)
                .AddWithValue("@ChkNo", txtChkNo.Text)
                .AddWithValue("@ChkDated", mskDated.Text)
                .AddWithValue("@BankName", txtBankName.Text)
                .AddWithValue("@EmployerName1", txtEmployerName1.Text)
                .AddWithValue("@Date", mskDate.Text)
                .AddWithValue("@Place", txtPlace.Text)
                .AddWithValue("@Status", txtStatus.Text)
            End With
            ' All statements run in one round trip. If one fails, the exception goes to LogError
            ' and the statements before it may already have run.
            sqlCmdTPForms.ExecuteNonQuery()
            ' Hidden once the figures are saved. cboBranch_SelectedIndexChanged shows it when the
            ' grid was filled from payroll instead.
            labReadOnly.Visible = False

        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            ' Clears the shared variables so the next handler starts fresh, and closes any reader
            ' that is still open on the shared connection.
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the form as a child of the main MDI window.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Fills the lists and defaults, then sets the three combo indexes in the order year, month,
    ''' branch. Each handler relies on state left by the one before: the allowance expression, then
    ''' the slab rows and due date.
    ''' </summary>
    Private Sub frmForm5AKarnataka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' With the colour theme on, images are taken from controls on another form so the
            ' buttons match the rest of the program.
            If blnApplyColorTheme Then
                Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                Panel2.BackgroundImageLayout = ImageLayout.Stretch
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If

            ' Employer name and address defaults come from the organisation form's current fields.
            ' Saved values replace them when a return is loaded.
            txtEmployerName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text

            txtEmployerAdd1.Text = frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            txtEmployerAdd2.Text = frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text

            Dim i As Integer
            ' The office type decides which branch sheet is read: index 0 reads the branch list
            ' and index 1 reads the sub-branch list. Only rows whose column 3 is KARNATAKA are
            ' added, and each name is added once.
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0
                    For i = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                        If Not cboBranch.Items.Contains(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 0).Text) And Trim(UCase(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 3).Text)) = "KARNATAKA" Then
                            cboBranch.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 0).Text)
                        End If
                    Next i
                Case 1
                    For i = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                        If Not cboBranch.Items.Contains(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 0).Text) And Trim(UCase(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 3).Text)) = "KARNATAKA" Then
                            cboBranch.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 0).Text)
                        End If
                    Next i
            End Select
            ' "ALL" sits at index 0. cboBranch_SelectedIndexChanged treats that index as every
            ' Karnataka branch when it computes from payroll.
            cboBranch.Items.Insert(0, "ALL")
            cboBranch.ForeColor = Color.BlueViolet
            cboMonths.ForeColor = Color.BlueViolet
            ' Only the year currently chosen on the organisation form is offered, so cboFY always
            ' has exactly one item.
            cboFY.Items.Clear()
            cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
            cboFY.ForeColor = Color.BlueViolet

            ' Prefers the Karnataka registration row. If the deductor has none, any registration
            ' row for the deductor is used.
            StrSql = "Select EnrollmentCertificateNo,ProffessionalTaxRegNo,BSTRCNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And PTState='KARNATAKA'"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read = False Then
                sqlReaderTPForms.Close()
                ' Fallback query without the state filter. When it also finds nothing, the
                ' certificate and circle boxes stay unchanged.
                StrSql = "Select EnrollmentCertificateNo,ProffessionalTaxRegNo,BSTRCNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.Read Then
                    txtCertNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                    txtCircleNo.Text = IIf(IsDBNull(sqlReaderTPForms("BSTRCNo")), "", sqlReaderTPForms("BSTRCNo"))
                End If
            Else
                txtCertNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                txtCircleNo.Text = IIf(IsDBNull(sqlReaderTPForms("BSTRCNo")), "", sqlReaderTPForms("BSTRCNo"))
            End If
            sqlReaderTPForms.Close()
            ' The signing date defaults to today in dd/MM/yyyy, the format the masked box expects.
            mskDate.Text = Format(Today, "dd/MM/yyyy")

            ' Setting the index fires cboFY_SelectedIndexChanged. While no month is selected yet,
            ' the month handler it calls exits at once, and the next two lines complete the chain.
            cboFY.SelectedIndex = 0
            cboMonths.SelectedIndex = 0
            cboBranch.SelectedIndex = 0
        Catch ex As Exception
            LogError(ex.Message, "LoadForm5AInfo()", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the header and detail rows for the selected year, branch and
    ''' month in one batch, then clears the figures. The employer name and address stay in place.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Cursor = Cursors.WaitCursor
            ' The prompt shows the combo texts, but the delete itself uses only the first four
            ' characters of the year text.
            If MsgBox("Are you sure you want to delete the PT Return details of " & txtEmployerName.Text & " for " & cboMonths.Text & " F.Y." & cboFY.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.Yes Then
                StrSql = "DELETE FROM dbo.[Form5AKarnataka] WHERE DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth"
                StrSql = StrSql & vbCrLf & "DELETE FROM dbo.[Form5AKarnataka_Details] WHERE DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(Branch)=@UBranch ANd PTMonth=@PTMonth"

                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
                sqlCmdTPForms.Parameters.AddWithValue("@UBranch", UCase(cboBranch.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@PTMonth", cboMonths.Text)
                sqlCmdTPForms.ExecuteNonQuery()
                ClearForm()
            End If
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new report object each time, fills it, applies margins and shows it in the preview
    ''' window.
    ''' </summary>
    Private Sub txtPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Blocks preview only when neither module flag is set and the trial has expired.
            If blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired Then
                MsgBox("Trail Version Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If

            frmRepPreview.Text = "Form No.5A Preview For - " & UCase(txtEmployerName.Text)

            ' A fresh report object avoids carrying data sources or logon settings over from an
            ' earlier preview or print.
            crKtkPTForm = Nothing
            crKtkPTForm = New Form5AKarnataka

            Call PopulateForm5A()

            Dim myPageMargins As PageMargins

            myPageMargins = crKtkPTForm.PrintOptions.PageMargins

            ' Crystal Reports margins are in twips, and 56.7 twips make a millimetre. A stored top
            ' margin of 10 therefore becomes 567, and a missing key gives 0.
            myPageMargins.topMargin = CInt(Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Form No 5AKTK Top Margin")) * 56.7)
            myPageMargins.leftMargin = CInt(Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Form No 5AKTK Left Margin")) * 56.7)

            ' The edited margin structure has no effect until it is applied back to the print
            ' options.
            crKtkPTForm.PrintOptions.ApplyPageMargins(myPageMargins)

            frmRepPreview.crsReportViewer.ReportSource = crKtkPTForm
            frmRepPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "cmdPreview_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both amount boxes, so the grand total follows either one. Val turns blank or
    ''' non-numeric text into 0, for example 450 + "" gives 450.
    ''' </summary>
    Private Sub txtTotAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotAmt.TextChanged, txtInterest.TextChanged
        On Error Resume Next
        txtGrandTot.Text = Val(txtTotAmt.Text) + Val(txtInterest.Text)
    End Sub

    ''' <summary>
    ''' Reloads the figures for the selected year, branch and month. Saved rows are used when they
    ''' exist; otherwise each slab's employee count and tax are computed from that month's payroll.
    ''' It also runs from cboMonths_SelectedIndexChanged, so it assumes the slab grid is already
    ''' laid out.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        Try
            Cursor = Cursors.WaitCursor
            ' Clears the old figures first, so a key with nothing saved and no allowance
            ' expression shows an empty grid.
            ClearForm()
            If cboBranch.SelectedIndex = -1 Then Exit Sub

            StrSql = "Select * From [Form5AKarnataka] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@UBranch", UCase(cboBranch.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@PTMonth", cboMonths.Text)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read Then
                ' Doubled single quotes in stored names and first address lines are turned back
                ' into one quote.
                txtEmployerName.Text = Replace(IIf(IsDBNull(sqlReaderTPForms("EmployerName")), "", sqlReaderTPForms("EmployerName")), "''", "'")
                txtEmployerAdd1.Text = Replace(IIf(IsDBNull(sqlReaderTPForms("EmployerAdd1")), "", sqlReaderTPForms("EmployerAdd1")), "''", "'")
                txtEmployerAdd2.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerAdd2")), "", sqlReaderTPForms("EmployerAdd2"))
                ' Missing amounts show as 0, not blank, so Val-based totals keep working.
                txtTotAmt.Text = IIf(IsDBNull(sqlReaderTPForms("TotalAmt")), 0, sqlReaderTPForms("TotalAmt"))
                txtInterest.Text = IIf(IsDBNull(sqlReaderTPForms("Interest")), 0, sqlReaderTPForms("Interest"))
                txtChkNo.Text = IIf(IsDBNull(sqlReaderTPForms("ChkNo")), "", sqlReaderTPForms("ChkNo"))
                mskDated.Text = IIf(IsDBNull(sqlReaderTPForms("ChkDated")), "", sqlReaderTPForms("ChkDated"))
                txtBankName.Text = IIf(IsDBNull(sqlReaderTPForms("BankName")), "", sqlReaderTPForms("BankName"))
                txtEmployerName1.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerName1")), "", sqlReaderTPForms("EmployerName1"))
                mskDate.Text = IIf(IsDBNull(sqlReaderTPForms("Date")), "", sqlReaderTPForms("Date"))
                txtPlace.Text = IIf(IsDBNull(sqlReaderTPForms("Place")), "", sqlReaderTPForms("Place"))
                txtStatus.Text = IIf(IsDBNull(sqlReaderTPForms("Status")), "", sqlReaderTPForms("Status"))
            End If
            sqlReaderTPForms.Close()
            ' Detail rows come back in SrNo order, and rows without a SrNo are left out because
            ' they cannot be placed in the grid.
            StrSql = "Select * From [Form5AKarnataka_Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(Branch)=@UBranch And PTMonth=@PTMonth"
            StrSql = StrSql & " And SrNo Is Not Null  Order By SrNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@UBranch", UCase(cboBranch.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@PTMonth", cboMonths.Text)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            Dim iRow As Integer
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read
                    ' SrNo is 1-based and grid rows are 0-based. SrNo 3 goes to row 2.
                    iRow = sqlReaderTPForms("SrNo")
                    iRow = iRow - 1
                    ' A saved row whose SrNo is past the current grid is skipped, for example when
                    ' the month's slab set has fewer rows than the set it was saved with.
                    If iRow <= SprPFTax_Sheet1.RowCount - 1 Then
                        SprPFTax_Sheet1.Cells(iRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("EmpNo")), 0, sqlReaderTPForms("EmpNo"))
                        SprPFTax_Sheet1.Cells(iRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("Cess")), 0, sqlReaderTPForms("Cess"))
                        SprPFTax_Sheet1.Cells(iRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("TaxDeducted")), 0, sqlReaderTPForms("TaxDeducted"))
                    End If
                End While
            Else
                ' Closed before the adapter runs, because the same connection is reused for the
                ' next query.
                sqlReaderTPForms.Close()
                ' With no saved details, counts are derived from payroll only when at least one
                ' salary column is PT-applicable.
                If Not Trim(strPTApplicableAllowance) = "" Then
                    Dim sqlDA_4_11B As New SqlDataAdapter
                    Dim dsPayments As New DataSet
                    Dim strPFApplicable As Object
                    ' Each payroll row for the month gets one PFAllowance value: the sum of the
                    ' PT-applicable columns built in cboFY_SelectedIndexChanged. The month is
                    ' matched case-insensitively.
                    StrSql = "Select " & strPTApplicableAllowance & " As PFAllowance From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(SalMonth)=@USalMonth"
                    ' Index 0 ("ALL") or no selection takes employees of every Karnataka branch,
                    ' using the same office-type choice as the load code. Any other index takes
                    ' only employees of that branch.
                    Select Case cboBranch.SelectedIndex
                        Case -1, 0
                            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                                Case 0
                                    StrSql = StrSql & " And EmployeeID In (Select EmployeeId From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And  Branch In (Select BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(State)='KARNATAKA'))"
                                Case 1
                                    StrSql = StrSql & " And EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And  Branch In (Select BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(State)='KARNATAKA'))"
                            End Select
                        Case Else
                            StrSql = StrSql & " And EmployeeID In (Select EmployeeID From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch)=@UBranch)"
                    End Select

                    ' @UBranch is always added, but only the single-branch filter uses it.
                    Dim sqlDA_15_11 As New SqlDataAdapter(StrSql, cnTpForms)
                    sqlDA_15_11.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
                    sqlDA_15_11.SelectCommand.Parameters.AddWithValue("@USalMonth", UCase(cboMonths.Text))
                    sqlDA_15_11.SelectCommand.Parameters.AddWithValue("@UBranch", UCase(cboBranch.Text))
                    sqlDA_15_11.Fill(dsPayments, "PaymentDetails")

                    ' Each slab row's column 0 Tag holds "From-To", and payroll rows are counted
                    ' against that range.
                    For iRow = 0 To SprPFTax_Sheet1.RowCount - 1
                        ' Split gives an array held in an Object, so the Length check below is
                        ' resolved at run time.
                        strPFApplicable = Split(SprPFTax_Sheet1.Cells(iRow, 0).Tag, "-")
                        ' A non-numeric last part marks an open-ended top slab. Only the lower
                        ' bound is checked, so every payroll row at or above FromRs counts.
                        If IsNumeric(strPFApplicable(strPFApplicable.length - 1)) = False Then
                            ' Closed range: a slab tagged "10000-14999" counts rows with
                            ' PFAllowance from 10000 to 14999 inclusive. Slabs with no matching
                            ' rows keep their cleared cells.
                            If dsPayments.Tables(0).Select("PFAllowance>=" & Val(strPFApplicable(0)).ToString & "").Length > 0 Then
                                SprPFTax_Sheet1.Cells(iRow, 1).Text = dsPayments.Tables(0).Select("PFAllowance>=" & Val(strPFApplicable(0)).ToString & "").Length
                                SprPFTax_Sheet1.Cells(iRow, 4).Text = Val(SprPFTax_Sheet1.Cells(iRow, 1).Text) * Val(SprPFTax_Sheet1.Cells(iRow, 2).Tag)
                                txtTotAmt.Text = Val(txtTotAmt.Text) + Val(SprPFTax_Sheet1.Cells(iRow, 4).Text)
                            End If
                        ElseIf dsPayments.Tables(0).Select("PFAllowance>=" & Val(strPFApplicable(0)).ToString & " And PFAllowance <=" & Val(strPFApplicable(1)).ToString & "").Length > 0 Then
                            ' Count goes to column 1 and tax to column 4, where tax is count times
                            ' the per-employee amount held in column 2's Tag. For example, 3
                            ' employees at 150 gives 450, which is added to txtTotAmt.
                            SprPFTax_Sheet1.Cells(iRow, 1).Text = dsPayments.Tables(0).Select("PFAllowance>=" & Val(strPFApplicable(0)).ToString & " And PFAllowance <=" & Val(strPFApplicable(1)).ToString & "").Length
                            SprPFTax_Sheet1.Cells(iRow, 4).Text = Val(SprPFTax_Sheet1.Cells(iRow, 1).Text) * Val(SprPFTax_Sheet1.Cells(iRow, 2).Tag)
                            txtTotAmt.Text = Val(txtTotAmt.Text) + Val(SprPFTax_Sheet1.Cells(iRow, 4).Text)
                        End If
                    Next iRow
                    ' Marks the grid as computed from payroll rather than loaded from a saved
                    ' return. A save hides it again.
                    labReadOnly.Visible = True
                End If
            End If
            ' Closes whichever reader is still open. Closing an already closed reader does
            ' nothing.
            sqlReaderTPForms.Close()
        Catch ex As Exception
            LogError(ex.Message, "cboBranch_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Resets the figures to blank or 0. The slab text in column 0 and the amounts in column 2
    ''' stay, as do the employer name, address, certificate, circle, place, date and status.
    ''' </summary>
    Private Sub ClearForm()
        txtMonthEnding.Text = ""
        ' Clears only cell values: column 1 (count), then columns 3 and 4 (cess and tax), over the
        ' rows that hold data.
        SprPFTax_Sheet1.ClearRange(0, 1, SprPFTax_Sheet1.NonEmptyRowCount, 1, True)
        SprPFTax_Sheet1.ClearRange(0, 3, SprPFTax_Sheet1.NonEmptyRowCount, 2, True)
        ' Setting 0 fires the total handler, so the grand total goes back to 0 as well.
        txtTotAmt.Text = 0
        txtInterest.Text = 0
        txtChkNo.Text = ""
        mskDated.Text = ""
        txtBankName.Text = ""
        txtEmployerName1.Text = ""
        labReadOnly.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the PT-applicable salary expression for the selected year, then refreshes the
    ''' month, which in turn refreshes the branch.
    ''' </summary>
    Private Sub cboFY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        Try
            If cboFY.SelectedIndex = -1 Then Exit Sub

            'Get Salary Applicable For Professional Tax For The Selected Financial Year
            strPTApplicableAllowance = ""
            ' Only non-empty salary column names marked PT-applicable for this deductor and year
            ' are taken. Distinct stops a column from being added twice.
            StrSql = "Select Distinct SalaryDetails From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorId=" & intDeductorId.ToString & " And FinancialYear=@FY And PTApplicable = 1 And SalaryDetails Is Not Null And SalaryDetails <> ''"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read
                    ' Each name is put in square brackets, with any "]" inside it doubled, so
                    ' names with spaces or brackets can be used as column references. Two rows
                    ' "Basic" and "DA" give "[Basic] + [DA]".
                    If strPTApplicableAllowance = "" Then
                        strPTApplicableAllowance = "[" + Replace(sqlReaderTPForms(0), "]", "]]") + "]"
                    Else
                        strPTApplicableAllowance = strPTApplicableAllowance + " + [" + Replace(sqlReaderTPForms(0), "]", "]]") + "]"
                    End If
                End While
            End If
            sqlReaderTPForms.Close()
            ' Called directly so that changing the year redraws the slab grid and the figures
            ' without the user reselecting the month.
            cboMonths_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "cboFY_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Works out the last day of the selected month within the financial year, lays out the grid
    ''' from the newest Karnataka slab set in force on that day, and then reloads the branch
    ''' figures.
    ''' </summary>
    Private Sub cboMonths_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonths.SelectedIndexChanged
        Dim iRow As Integer
        Try
            Cursor = Cursors.WaitCursor
            If cboMonths.SelectedIndex = -1 Then Exit Sub

            ' Built only so DateValue can turn the month text into a month number. The year part
            ' is thrown away on the next lines.
            dtDueDate = "01/" & cboMonths.Text & "/" & "1999"

            'To Get Month Last Date
            If cboMonths.SelectedIndex <= 8 Then
                ' Month indexes 0 to 8 take the year from the first four characters of the FY
                ' text, and later indexes take the last four. For example, with "2019-2020", month
                ' 2 at a later index gives DaysInMonth(2020, 2) = 29, so the result is
                ' "29/2/2020".
                dtDueDate = System.DateTime.DaysInMonth(Strings.Left(cboFY.Text, 4), Month(DateValue(dtDueDate))).ToString & "/" & (Month(DateValue(dtDueDate))).ToString & "/" & Strings.Left(cboFY.Text, 4)
            Else
                dtDueDate = System.DateTime.DaysInMonth(Strings.Right(cboFY.Text, 4), Month(DateValue(dtDueDate))).ToString & "/" & (Month(DateValue(dtDueDate))).ToString & "/" & Strings.Right(cboFY.Text, 4)
            End If

            'Get Grid Data
            Dim strDate As String = "-1"
            ' Picks slabs effective on or before the month end, the latest first. The date
            ' literal is written as MM/dd/yyyy.
            StrSql = "Select * From [PT Slabs Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And PTWEF <='" & Format(DateValue(dtDueDate), "MM/dd/yyyy") & " 00:00:00' And Upper(State)='KARNATAKA' Order By PTWEF Desc, intRowNO"
            ' Rows arrive newest PTWEF first, and within a date in intRowNo order, so the grid's
            ' row order matches the SrNo numbering used when saving.
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read
                    ' Adds a grid row whenever the write position reaches the last row. The
                    ' RowCount assignment after the loop trims any surplus.
                    If iRow >= SprPFTax_Sheet1.RowCount - 1 Then SprPFTax_Sheet1.RowCount = SprPFTax_Sheet1.RowCount + 1
                    ' "-1" means no row has been read yet. The first row's PTWEF becomes the date
                    ' every later row must match.
                    If strDate = "-1" Then strDate = Format(sqlReaderTPForms("PTWEF"), "dd/MM/yyyy")
                    ' The first row with a different PTWEF belongs to an older slab set, so
                    ' reading stops there. Only one set fills the grid.
                    If strDate <> sqlReaderTPForms("PTWEF") Then Exit While

                    ' Column 0 shows the range as text, for example FromRs 10000 and ToRs 14999
                    ' give "Rs.10000/- to 14999/-". A non-numeric ToRs is shown without the "/-"
                    ' suffix.
                    SprPFTax_Sheet1.Cells(iRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("FromRs")), 0, sqlReaderTPForms("FromRs"))
                    SprPFTax_Sheet1.Cells(iRow, 0).Text = "Rs." & SprPFTax_Sheet1.Cells(iRow, 0).Text & "/-"
                    SprPFTax_Sheet1.Cells(iRow, 0).Text = SprPFTax_Sheet1.Cells(iRow, 0).Text + " to " + _
                        IIf(IsNumeric(IIf(IsDBNull(sqlReaderTPForms("ToRs")), 0, sqlReaderTPForms("ToRs"))), _
                        IIf(IsDBNull(sqlReaderTPForms("ToRs")), 0, sqlReaderTPForms("ToRs")) + "/-", _
                        IIf(IsDBNull(sqlReaderTPForms("ToRs")), 0, sqlReaderTPForms("ToRs")))

                    ' The raw range goes in the Tag as "From-To", for example "10000-14999".
                    ' cboBranch_SelectedIndexChanged splits it on "-" to count payroll rows.
                    SprPFTax_Sheet1.Cells(iRow, 0).Tag = IIf(IsDBNull(sqlReaderTPForms("FromRs")), 0, sqlReaderTPForms("FromRs")) + "-" + IIf(IsDBNull(sqlReaderTPForms("ToRs")), 0, sqlReaderTPForms("ToRs"))
                    ' Column 2 shows the per-employee amount with "Rs." in front, unless the
                    ' amount is NIL.
                    SprPFTax_Sheet1.Cells(iRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("PtPayable")), 0, sqlReaderTPForms("PtPayable"))
                    If UCase(SprPFTax_Sheet1.Cells(iRow, 2).Text) <> "NIL" Then SprPFTax_Sheet1.Cells(iRow, 2).Text = "Rs." & SprPFTax_Sheet1.Cells(iRow, 2).Text
                    ' The Tag keeps the bare amount for multiplication, and NIL becomes 0, so a
                    ' NIL slab always gives 0 tax however many employees it has.
                    SprPFTax_Sheet1.Cells(iRow, 2).Tag = IIf(SprPFTax_Sheet1.Cells(iRow, 2).Text = "NIL", 0, IIf(IsDBNull(sqlReaderTPForms("PtPayable")), 0, sqlReaderTPForms("PtPayable")))
                    strDate = Format(sqlReaderTPForms("PTWEF"), "dd/MM/yyyy")
                    iRow += 1
                End While
            End If
            ' Setting RowCount to the number of rows filled removes rows left over from a longer
            ' slab set, and leaves no rows when no slab applies.
            SprPFTax_Sheet1.RowCount = iRow
            sqlReaderTPForms.Close()
            ' The grid layout has just been rebuilt, so the saved or computed figures are reloaded
            ' into it.
            cboBranch_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "cboMonths_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Hover and leave handlers only change button appearance, and only when the colour theme is
    ''' on.
    ''' </summary>
    Private Sub btnSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
        End If
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
        End If

    End Sub

    ''' <summary>
    ''' Closes the form; nothing is saved automatically.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnClose)
        End If
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnClose)
        End If
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnDelete)
        End If
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnDelete)
        End If
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnPreview)
        End If
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnPreview)
        End If
    End Sub

    ''' <summary>
    ''' Prepares the report the same way as the preview, without margins, and hands it to the shared
    ''' print form.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Cursor = Cursors.WaitCursor

            ' Same expiry check as the preview.
            If blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired Then
                MsgBox("Trail Version Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' A new report object for every print, for the same reason as in the preview.
            crKtkPTForm = Nothing
            crKtkPTForm = New Form5AKarnataka

            Call PopulateForm5A()

            ' bytePrintForm tells frmPrint which form is being printed, so it must be set before
            ' frmPrint.Show.
            bytePrintForm = Print_Forms.PT_Karnataka
            frmPrint.Show()

        Catch ex As Exception
            LogError(ex.Message, "btnPrint_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnPrint)
        End If
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnPrint)
        End If
    End Sub

    ''' <summary>
    ''' Editing a count in column 1 recalculates that row's tax as count times the amount in column
    ''' 2's Tag. Any edit then adds up column 4 again into txtTotAmt, which updates the grand total.
    ''' </summary>
    Private Sub SprPFTax_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles SprPFTax.EditChange
        On Error Resume Next
        Dim iRow As Integer
        With SprPFTax.ActiveSheet
            Select Case e.Column
                Case 1
                    ' Val turns a partly typed or blank count into 0, so the row's tax becomes 0
                    ' instead of raising an error.
                    SprPFTax_Sheet1.Cells(e.Row, 4).Text = Val(SprPFTax_Sheet1.Cells(e.Row, 1).Text) * Val(SprPFTax_Sheet1.Cells(e.Row, 2).Tag)
            End Select
            ' The total is rebuilt from scratch rather than adjusted, so it always equals the sum
            ' of column 4.
            txtTotAmt.Text = 0
            For iRow = 0 To SprPFTax_Sheet1.RowCount - 1
                txtTotAmt.Text = Val(txtTotAmt.Text) + Val(SprPFTax_Sheet1.Cells(iRow, 4).Text)

            Next iRow
        End With
    End Sub

    ''' <summary>
    ''' Enter moves one cell to the right. From the tax column it goes to the next row's count
    ''' column, or to the interest box after the last row. Escape and Delete clear the active cell
    ''' unless it is locked.
    ''' </summary>
    Private Sub SprPFTax_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SprPFTax.KeyDown
        On Error Resume Next
        Dim iRow As Integer = SprPFTax_Sheet1.ActiveRowIndex
        Dim iCol As Integer = SprPFTax_Sheet1.ActiveColumnIndex
        Select Case e.KeyCode
            Case Keys.Enter
                If iCol = 4 Then
                    If iRow = SprPFTax_Sheet1.RowCount - 1 Then
                        txtInterest.Focus()
                    Else
                        SprPFTax_Sheet1.SetActiveCell(iRow + 1, 1)

                    End If
                Else
                    SprPFTax_Sheet1.SetActiveCell(iRow, iCol + 1)
                End If
            Case Keys.Escape, Keys.Delete
                If Not SprPFTax_Sheet1.Cells(iRow, iCol).Locked Then
                    SprPFTax_Sheet1.Cells(iRow, iCol).ResetText()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Ctrl+F starts a case-insensitive search across all columns of the advance-payment sheet, and
    ''' Ctrl+N repeats it for the next match.
    ''' </summary>
    Private Sub SprAdvancePayment_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SprAdvancePayment.KeyDown
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                Call SearchInSpreadSheet(SprAdvancePayment, SearchFlags.NoCaseSensitive Or SearchFlags.AllColumns)
            End If
        End If

        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.N Then
            Call SearchInSpreadSheet(SprAdvancePayment, SearchFlags.NoCaseSensitive Or SearchFlags.AllColumns Or SearchFlags.Next)
        End If
    End Sub

End Class
